' The stand-in phone receiving an SMS, as the phone does:
'   mono ReceiveSms.exe <number> <name> <text>
' When a program is registered for incoming SMS (launchers.txt in the phone's folder), the phone
' holds the SMS for its key and starts it with its arguments; it keeps a copy itself when the action
' is Notify. When none is registered, the phone keeps the SMS in its own inbox.
Imports System.Diagnostics
Imports System.IO
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.PocketOutlook.MessageInterception

Module ReceiveSms
    Sub Main(ByVal args() As String)
        Dim smsReceived As New SmsMessage With {.From = New Recipient With {.Address = args(0), .Name = args(1)}, .Body = args(2), .Received = DateTime.Now}
        Dim lstLaunchers As List(Of Launcher) = Phone.ReadLaunchers()
        If lstLaunchers.Count = 0 OrElse lstLaunchers.Exists(Function(l) l.Action = InterceptionAction.Notify) Then
            Phone.Hold(Nothing, smsReceived)
            Console.WriteLine("The phone kept the SMS in " & Path.Combine(Phone.Folder, "inbox.txt"))
        End If
        For Each lnLauncher As Launcher In lstLaunchers
            Phone.Hold(lnLauncher.Key, smsReceived)
            Process.Start(New ProcessStartInfo(lnLauncher.Program, lnLauncher.Arguments) With {.UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(lnLauncher.Program)})
            Console.WriteLine("Handed the SMS to " & lnLauncher.Key & " and started " & lnLauncher.Program & lnLauncher.Arguments)
        Next
    End Sub
End Module
