Imports System.Diagnostics
Imports System.Net.Sockets

''' <summary>
''' Each test begins with Fresh, so settings, stored messages and open windows from an earlier test
''' don't leak in, and each test starts the gateway process inside a Using block so it is stopped
''' even when an assertion fails.
''' </summary>
Public Class SendTests
    ''' <summary>
    ''' The stand-in gateway and update server on the port that http_proxy names, account ann/pw.
    ''' </summary>
    Private Class Gateway
        Implements IDisposable
        ''' <summary>
        ''' The handle is kept so Dispose can kill this exact process.
        ''' </summary>
        Private ReadOnly prcGateway As Process

        Public Sub New()
            ' Dispose removes any folder at this path, so this delete meets at most a leftover
            ' file and the outbox then holds only this test's lines.
            File.Delete(Outbox)
            prcGateway = Process.Start(New ProcessStartInfo("mono", String.Join(" ", "SmsGateway.exe 8931 ann pw", Outbox, Path.Combine(ApplicationPath, "files"))) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = ApplicationPath})
            ' Blocks until the process writes its first output line, so nothing is sent to port
            ' 8931 before that.
            prcGateway.StandardOutput.ReadLine()
        End Sub

        Public Shared ReadOnly Property Outbox As String
            Get
                Return Path.Combine(ApplicationPath, "outbox.txt")
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Only the refusal test puts a folder here, so only then is there a folder to remove.
            If Directory.Exists(Outbox) Then Directory.Delete(Outbox)
            prcGateway.Kill()
            ' Waiting for exit means the next test's process does not start while this one still
            ' exists.
            prcGateway.WaitForExit()
        End Sub
    End Class

    <Fact>
    Public Sub SendingTwoMessagesReachesTheGatewayAndSentItems()
        Fresh()
        Settings.setSetting("store", "1")
        Settings.setSetting("store_location", "1")
        Settings.setSetting("defaultaccount", "Home")
        MainTests.SaveAccount("Home", "pw")
        Using New Gateway
            Dim frm As frmMain = Start()
            ' Two recipients separated by "; ", the second written as a name with the number in
            ' brackets, so both forms must split into separate sends.
            frm.txtTo.Text = "0611111111; Bob (0622222222)"
            frm.txtMessage.Text = "Hi there"
            frm.mnuSend.PerformClick()
            ' Concatenating both boxes checks in one assertion that a full success clears the
            ' number and the text.
            Assert.Equal("", frm.txtTo.Text & frm.txtMessage.Text)
        End Using
        ' Only the first three tab-separated fields of each outbox line are compared, so extra
        ' fields may vary.
        Assert.Equal({"+31600000000 0611111111 Hi there", "+31600000000 0622222222 Hi there"}, File.ReadAllLines(Gateway.Outbox).Select(Function(l) String.Join(" ", l.Split(ControlChars.Tab).Take(3))))
        ' Trim drops the leading space when there is no name, e.g. "" & " " & "0611111111" & " " &
        ' "True" becomes "0611111111 True".
        Assert.Equal({"0611111111 True", "Bob 0622222222 True"}, StoreProvider.getProvider(StoreProvider.Folder.SentItems).Load.Select(Function(m) Trim(m.RecipientName & " " & m.RecipientNr & " " & m.Sent)))
    End Sub

    <Theory, InlineData("wrong", "Wrong username or password"), InlineData("pw", "error")>
    Public Sub RefusedSendShowsWhyAndStopsThere(ByVal password As String, ByVal description As String)
        Fresh()
        Settings.setSetting("store", "1")
        Settings.setSetting("defaultaccount", "Home")
        MainTests.SaveAccount("Home", password)
        Dim strResponse As String = Nothing
        Using New Gateway
            ' The stand-in answers just "error" when it can't write its outbox, here a folder.
            If description = "error" Then Directory.CreateDirectory(Gateway.Outbox)
            Dim frm As frmMain = Start()
            frm.txtTo.Text = "0611111111; 0622222222"
            frm.txtMessage.Text = "Hi"
            ' Registered before the click, because sending opens this window and the answer's
            ' timer then waits until the progress bar reaches 100.
            OnForm(Of frmSendMessage)(Sub(f)
                                          strResponse = f.txtResponse.Text
                                          Assert.Same(f.ctmEdit, f.txtResponse.ContextMenu)
                                          f.mnuClose.PerformClick()
                                      End Sub, Function(f) f.prbProgress.Value = 100)
            frm.mnuSend.PerformClick()
            ' Returns once the answer above has run and closed the window.
            PumpAnswers()
            Assert.Equal("0611111111; 0622222222", frm.txtTo.Text)
        End Using
        Assert.Contains(getString("sendmessage_error") & description, strResponse)
        ' Only the first message's request appears, with the password masked.
        Assert.Contains(getString("sendmessage_details") & "http://127.0.0.1:8931/clx/sendsms.php?username=ann&password=********&from=%2B31600000000&to=0611111111&text=Hi", strResponse)
        Assert.DoesNotContain(password, strResponse)
        ' No "message 2 of 2" text shows the refused first send stopped the rest.
        Assert.DoesNotContain(String.Format(getString("sendmessage_message_of"), 2, 2), strResponse)
        Assert.False(File.Exists(Gateway.Outbox))
        Assert.Empty(StoreProvider.getProvider(StoreProvider.Folder.SentItems).Load)
    End Sub

    <Fact>
    Public Sub CheckForUpdateTellsWhetherTheServedVersionIsNewer()
        Fresh()
        Directory.CreateDirectory(Path.Combine(ApplicationPath, "files"))
        ' xdg-open, with no desktop, hands the page to the command that BROWSER names: a recorder.
        Dim strOpened As String = Path.Combine(ApplicationPath, "opened.txt")
        File.Delete(strOpened)
        File.WriteAllText(Path.Combine(ApplicationPath, "browser.sh"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & strOpened & """" & vbLf)
        ' The relative path works because Fresh made ApplicationPath the current directory.
        Process.Start("chmod", "+x browser.sh").WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", Path.Combine(ApplicationPath, "browser.sh"))
        Dim frm As frmMain = Start()
        Using New Gateway
            For Each strVersion As String In {"2.5.0", "2.4.0"}
                File.WriteAllText(Path.Combine(ApplicationPath, "files", "VoipSMS.xml"), "<applications><application name=""VoipSMS""><version nr=""" & strVersion & """ date=""2026-12-01"" /><url>http://updates.example/VoipSMS.cab</url></application></applications>")
                ' The newer version's prompt is answered "Yes", which leads to the download
                ' address being opened; the older one only needs "OK".
                CheckForUpdate(frm, If(strVersion = "2.5.0", "Yes", "OK"))
            Next
        End Using
        ' With the gateway stopped, the check cannot reach the server and ends in the "failed"
        ' message.
        CheckForUpdate(frm, "OK")
        ' The script runs in its own process, so the test waits until the file has content.
        PumpUntil(Function() File.Exists(strOpened) AndAlso File.ReadAllText(strOpened) <> "")
        Assert.Equal("http://updates.example/VoipSMS.cab" & vbLf, File.ReadAllText(strOpened))
        Assert.Equal({String.Format(getString("update_newversionavailable"), "2.5.0", "2026-12-01"), getString("update_nonewversionavailable"), getString("failed")}, Shown)
    End Sub

    Private Shared Sub CheckForUpdate(ByVal frm As frmMain, ByVal button As String)
        ' The count before this check lets the helper wait for exactly one new message box.
        Dim intShown As Integer = Shown.Count
        OnForm(Of frmUpdate)(Sub(f)
                                 ' The message box answer is armed before the click that raises
                                 ' the box.
                                 OnMessageBox(button)
                                 f.mnuCheck.PerformClick()
                                 f.mnuCheck.PerformClick()
                                 PumpUntil(Function() Shown.Count > intShown)
                                 f.mnuClose.PerformClick()
                             End Sub)
        frm.mnuUpdate.PerformClick()
        PumpAnswers()
    End Sub
End Class
