Imports System.Runtime.InteropServices
Imports Microsoft.WindowsMobile
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.PocketOutlook.MessageInterception

Public Class IncomingTests
    ''' <summary>
    ''' Every received SMS carries this time. The View Message date label is checked against its
    ''' long date and short time.
    ''' </summary>
    Private Shared ReadOnly dtReceived As New DateTime(2026, 12, 1, 9, 30, 0)

    ''' <summary>
    ''' The stand-in phone receives an SMS for the program, as it does once Options registered it.
    ''' </summary>
    Private Shared Sub Receive(ByVal nr As String, ByVal name As String, ByVal text As String)
        ' Holds the SMS for the program under strApplicationKey. The tests that receive start the
        ' program with "-received".
        Phone.Hold(strApplicationKey, New SmsMessage With {.From = New PocketOutlook.Recipient With {.Address = nr, .Name = name}, .Body = text, .Received = dtReceived})
    End Sub

    Private Shared Function Inbox() As String()
        ' Inbox bodies, each with "*" when unread.
        Return StoreProvider.getProvider(StoreProvider.Folder.Inbox).Load.Select(Function(m) m.Body & If(m.Read, "", "*")).ToArray
    End Function

    <Fact>
    Public Sub IncomingChoiceInOptionsRegistersTheLauncherAndNoneRemovesIt()
        Fresh()
        Dim frm As frmMain = Start()
        Dim lstLaunchers As New List(Of String)
        ' Choices 2, 0, 1, 2: the launcher is registered, removed, registered with another action,
        ' and registered again after the removal.
        For Each intChoice As Integer In {2, 0, 1, 2}
            OnForm(Of frmOptions)(Sub(f)
                                      f.cboInterceptSMS.SelectedIndex = intChoice
                                      f.mnuSave.PerformClick()
                                  End Sub)
            frm.mnuOptions.PerformClick()
            PumpAnswers()
            ' Each launcher as key|program|arguments|action, joined by commas. No launcher gives
            ' an empty string.
            lstLaunchers.Add(String.Join(",", Phone.ReadLaunchers.Select(Function(l) String.Join("|", l.Key, l.Program, l.Arguments, l.Action))))
        Next
        Dim strProgram As String = Path.Combine(ApplicationPath, "VoipSMS.exe")
        ' The arguments carry a leading space before -received.
        Assert.Equal({"VoipSMS|" & strProgram & "| -received|NotifyAndDelete", "", "VoipSMS|" & strProgram & "| -received|Notify", "VoipSMS|" & strProgram & "| -received|NotifyAndDelete"}, lstLaunchers)
    End Sub

    <Fact>
    Public Sub ReceivedMessageShownInViewMessageReachesInboxAndMainWindow()
        Fresh()
        ' Display setting 1 opens View Message for each received SMS.
        Settings.setSetting("incoming_display", "1")
        Dim frm As frmMain = Start("-received")
        Dim strShown As String = Nothing
        Receive("0611111111", "Ann", "one")
        OnForm(Of frmViewMessage)(Sub(f)
                                      ' Records the sender line, the date label and the body
                                      ' shown.
                                      strShown = f.txtFrom.Text & "|" & f.lblDate2.Text & "|" & f.txtMessage.Text
                                      f.mnuCancel.PerformClick()
                                  End Sub)
        PumpAnswers()
        Assert.Equal("Ann (0611111111)|" & dtReceived.ToLongDateString & " " & dtReceived.ToShortTimeString & "|one", strShown)
        ' The viewed message is stored with no unread mark.
        Assert.Equal({"one"}, Inbox)
        Receive("0622222222", "", "two")
        OnForm(Of frmViewMessage)(Sub(f) f.mnuReply.PerformClick())
        PumpAnswers()
        ' With no name, Reply fills To with the bare number.
        Assert.Equal("0622222222", frm.txtTo.Text)
        Receive("0633333333", "Cid", "three")
        OnForm(Of frmViewMessage)(Sub(f) f.mnuForward.PerformClick())
        PumpAnswers()
        Assert.Equal("three", frm.txtMessage.Text)
        ' All three messages are stored read.
        Assert.Equal({"one", "two", "three"}, Inbox)
    End Sub

    <Fact>
    Public Sub ReceivedMessageIsStoredOrNotifiedAsTheSettingSays()
        Fresh()
        Dim frm As frmMain = Start("-received")
        ' With the display setting still at its default, the message is stored unread, so the wait
        ' is on the Inbox alone.
        Receive("0611111111", "Ann", "none")
        PumpUntil(Function() Inbox.Length = 1)
        ' Setting 2 shows a notification instead, a form found by its title.
        Settings.setSetting("incoming_display", "2")
        Dim lstTexts As New List(Of String)
        ' The View message choice, last in the loop, opens View Message, and this handler closes
        ' it.
        OnForm(Of frmViewMessage)(Sub(f) f.mnuCancel.PerformClick())
        Dim arrChoices() As String = {"notification_dismiss", "notification_delete", "notification_viewmessage"}
        For Each strChoice As String In arrChoices
            ' The delete round uses a body with <, > and & to check they appear in the label
            ' unchanged.
            Receive("0611111111", "Ann", If(strChoice = "notification_delete", "Prices: 3<5 and 7>6 & more", strChoice))
            OnForm(Of Form)(Sub(f)
                                lstTexts.Add(f.Controls.OfType(Of Label).Single.Text)
                                ' Clicks the button whose caption is the text for this round's
                                ' choice.
                                f.Controls.OfType(Of FlowLayoutPanel).Single.Controls.OfType(Of Button).Single(Function(b) b.Text = getString(strChoice)).PerformClick()
                            End Sub, Function(f) f.Text = getString("notification_newmessage_title"))
            ' Waits until this round's label is recorded before the next SMS arrives.
            PumpUntil(Function() lstTexts.Count = Array.IndexOf(arrChoices, strChoice) + 1)
        Next
        PumpAnswers()
        ' Each label is compared only up to its first blank line. It is checked against the
        ' description text with sender and body, with "<br>" turned into line breaks.
        Assert.Equal({"notification_dismiss", "Prices: 3<5 and 7>6 & more", "notification_viewmessage"}.Select(Function(b) String.Format(getString("notification_newmessage_descr"), "Ann (0611111111)", b).Replace("<br>", vbCrLf)), lstTexts.Select(Function(t) t.Remove(t.IndexOf(vbCrLf & vbCrLf))))
        ' Dismiss keeps the message unread, Delete stores nothing, and View message stores it
        ' read.
        Assert.Equal({"none*", "notification_dismiss*", "notification_viewmessage"}, Inbox)
    End Sub

    ''' <summary>
    ''' POSIX dup, used with dup2 to send file descriptor 2, standard error, to a file while the
    ''' program runs.
    ''' </summary>
    <DllImport("libc")>
    Private Shared Function dup(ByVal fd As Integer) As Integer
    End Function

    <DllImport("libc")>
    Private Shared Function dup2(ByVal oldfd As Integer, ByVal newfd As Integer) As Integer
    End Function

    <Fact>
    Public Sub PlayInOptionsAndTheIncomingSoundReachTheSoundLibrary()
        Fresh()
        Dim strSound As String = Path.Combine(ApplicationPath, "ring.wav")
        ' The content is a bare "RIFF" marker, since the check below looks only at the path
        ' played.
        File.WriteAllText(strSound, "RIFF")
        Settings.setSetting("incoming_intercept", "1")
        Settings.setSetting("incoming_notify", "1")
        Settings.setSetting("incoming_sound", strSound)
        Dim strStderr As String = Path.Combine(ApplicationPath, "stderr.txt")
        Using fsStderr As New FileStream(strStderr, FileMode.Create)
            ' Keeps a copy of the original standard error so Finally can restore it even when the
            ' test fails.
            Dim intSaved As Integer = dup(2)
            ' Standard error now writes into stderr.txt, where the sound library's lines are
            ' collected.
            dup2(fsStderr.SafeFileHandle.DangerousGetHandle.ToInt32, 2)
            Try
                Dim frm As frmMain = Start("-received")
                OnForm(Of frmOptions)(Sub(f)
                                          f.tcSettings.SelectedTab = f.tbpIncoming
                                          ' Play on the Incoming tab gives the first of the two
                                          ' expected lines.
                                          f.btnPlaySound.PerformClick()
                                          f.mnuCancel.PerformClick()
                                      End Sub)
                frm.mnuOptions.PerformClick()
                ' Receiving with incoming_notify and incoming_sound set plays the sound a second
                ' time.
                Receive("0611111111", "Ann", "ring")
                PumpUntil(Function() Inbox.Length = 1)
            Finally
                dup2(intSaved, 2)
            End Try
        End Using
        ' Only lines from the aygshell library are compared: one for Play and one for the received
        ' SMS.
        Assert.Equal({"aygshell: playing " & strSound, "aygshell: playing " & strSound}, File.ReadAllLines(strStderr).Where(Function(l) l.StartsWith("aygshell")))
    End Sub
End Class
