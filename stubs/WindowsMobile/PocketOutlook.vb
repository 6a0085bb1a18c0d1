' Stand-in for the phone's Microsoft.WindowsMobile.PocketOutlook: its contacts, an SMS and who
' sent it, and the message interceptor, all kept by the stand-in phone (Phone.vb).
Imports System.Collections.Generic
Imports System.Windows.Forms

Namespace Microsoft.WindowsMobile.PocketOutlook
    Public Class Contact
        Public Property FileAs As String = ""
        Public Property MobileTelephoneNumber As String = ""

        ''' <summary>
        ''' The contacts the phone holds.
        ''' </summary>
        Public Shared Function GetContacts() As List(Of Contact)
            Return Phone.ReadContacts()
        End Function
    End Class

    Public Class Recipient
        Public Property Name As String = ""
        Public Property Address As String = ""
    End Class

    Public Class SmsMessage
        Public Property Body As String = ""
        Public Property From As New Recipient
        Public Property Received As DateTime
    End Class
End Namespace

Namespace Microsoft.WindowsMobile.PocketOutlook.MessageInterception
    ''' <summary>
    ''' Notify: the phone keeps the SMS too; NotifyAndDelete: only the program gets it.
    ''' </summary>
    Public Enum InterceptionAction
        Notify
        NotifyAndDelete
    End Enum

    Public Class MessageInterceptorEventArgs
        Inherits EventArgs

        Public Sub New(ByVal message As SmsMessage)
            Me.Message = message
        End Sub

        Public ReadOnly Property Message As SmsMessage
    End Class

    Public Delegate Sub MessageInterceptorEventHandler(ByVal sender As Object, ByVal e As MessageInterceptorEventArgs)

    Public Class MessageInterceptor
        Private strKey As String
        Private WithEvents tmrHeld As Timer

        Public Property InterceptionAction As InterceptionAction = InterceptionAction.Notify
        Public Event MessageReceived As MessageInterceptorEventHandler

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Raises MessageReceived for each SMS the phone holds for that launcher key, from a timer
        ''' on the thread that makes it, so it is always the form thread here.
        ''' </summary>
        Public Sub New(ByVal applicationLauncherId As String, ByVal useFormThread As Boolean)
            strKey = applicationLauncherId
            tmrHeld = New Timer With {.Interval = 100, .Enabled = True}
        End Sub

        ''' <summary>
        ''' While nothing handles MessageReceived, the phone keeps holding the SMS.
        ''' </summary>
        Private Sub tmrHeld_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrHeld.Tick
            If MessageReceivedEvent Is Nothing Then Exit Sub
            tmrHeld.Stop()
            For Each smsHeld As SmsMessage In Phone.TakeHeld(strKey)
                RaiseEvent MessageReceived(Me, New MessageInterceptorEventArgs(smsHeld))
            Next
            tmrHeld.Start()
        End Sub

        Public Function IsApplicationLauncherEnabled(ByVal applicationLauncherId As String) As Boolean
            Return Phone.ReadLaunchers().Exists(Function(l) l.Key = applicationLauncherId)
        End Function

        ''' <summary>
        ''' The phone starts program with arguments for each SMS, which it then holds for this key.
        ''' </summary>
        Public Sub EnableApplicationLauncher(ByVal applicationLauncherId As String, ByVal program As String, ByVal arguments As String)
            strKey = applicationLauncherId
            Phone.SetLauncher(strKey, program, arguments, InterceptionAction)
        End Sub

        ''' <summary>
        ''' Removes the launcher of this interceptor's key, which it was made for or enabled with;
        ''' without one, the launchers that start the running program.
        ''' </summary>
        Public Sub DisableApplicationLauncher()
            Dim strProgram As String = System.Reflection.Assembly.GetEntryAssembly()?.Location
            For Each lnLauncher As Launcher In Phone.ReadLaunchers()
                If lnLauncher.Key = strKey OrElse (strKey Is Nothing AndAlso lnLauncher.Program = strProgram) Then Phone.SetLauncher(lnLauncher.Key, Nothing, Nothing, InterceptionAction)
            Next
        End Sub
    End Class
End Namespace
