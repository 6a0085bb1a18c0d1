' Stand-in for the phone's soft keyboard, Microsoft.WindowsCE.Forms.InputPanel: there is no
' soft keyboard here, so it only keeps whether it is shown.
Imports System.ComponentModel

Namespace Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Enabled As Boolean
    End Class
End Namespace
