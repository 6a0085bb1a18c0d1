' Stand-in for the phone's notification bubble, Microsoft.WindowsCE.Forms.Notification: while
' Visible it shows Caption and Text (HTML, whose <br> break lines and whose entities are decoded)
' in a small window, with a button for each <a href="response">choice</a> in Text; a click raises
' ResponseSubmitted with that response.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace Microsoft.WindowsCE.Forms
    Public Class ResponseSubmittedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal response As String)
            Me.Response = response
        End Sub

        Public ReadOnly Property Response As String
    End Class

    Public Delegate Sub ResponseSubmittedEventHandler(ByVal sender As Object, ByVal e As ResponseSubmittedEventArgs)

    Public Class Notification
        Inherits Component

        Private frmBubble As Form

        Public Property Caption As String = ""
        Public Property Text As String = ""
        Public Event ResponseSubmitted As ResponseSubmittedEventHandler

        Public Property Visible As Boolean
            Get
                Return frmBubble IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                If frmBubble IsNot Nothing Then
                    frmBubble.Close()
                    frmBubble = Nothing
                End If
                If value Then ShowBubble()
            End Set
        End Property

        ''' <summary>
        ''' Unlike the phone's bubble, which renders Text as HTML, this stub shows it as plain text
        ''' in an ordinary window, with each link turned into a button and every other tag dropped.
        ''' </summary>
        Private Sub ShowBubble()
            Dim pnlChoices As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
            For Each mtChoice As Match In Regex.Matches(Text, "<a\s+href=""([^""]*)""\s*>(.*?)</a>", RegexOptions.IgnoreCase)
                Dim strResponse As String = mtChoice.Groups(1).Value
                Dim btnChoice As New Button With {.Text = mtChoice.Groups(2).Value, .AutoSize = True}
                AddHandler btnChoice.Click, Sub() RaiseEvent ResponseSubmitted(Me, New ResponseSubmittedEventArgs(strResponse))
                pnlChoices.Controls.Add(btnChoice)
            Next
            Dim strPlain As String = Regex.Replace(Text, "<br\s*/?>", vbCrLf, RegexOptions.IgnoreCase)
            Dim lblText As New Label With {.Dock = DockStyle.Fill, .UseMnemonic = False, .Text = Net.WebUtility.HtmlDecode(Regex.Replace(strPlain, "<a\s.*?</a>|<[^>]*>", "", RegexOptions.IgnoreCase))}
            frmBubble = New Form With {.Text = Caption, .ClientSize = New Drawing.Size(240, 120), .ControlBox = False}
            frmBubble.Controls.Add(lblText)
            frmBubble.Controls.Add(pnlChoices)
            frmBubble.Show()
        End Sub
    End Class
End Namespace
