''' <summary>
''' Drives the Folders window through clicks to check listing, deleting, emptying, marking, reply
''' and forward, the folder password, and import and export, mostly once for each store_location
''' value. FillFolders seeds both folders through StoreProvider before Start opens the main window.
''' Each test then sets up handlers with OnForm and OnMessageBox before the click that opens the
''' form or raises the prompt, and most end with PumpAnswers. Wait conditions such as Loaded hold
''' each handler back until the folder has been read. Results are checked both in the window and in
''' what StoreProvider loads afterwards.
''' </summary>
Public Class FoldersTests
    ''' <summary>
    ''' Fixed base time. Formatted as "ddMMyyyy HHmm" it reads "05032026 1407", and FillFolders adds
    ''' one and two days to it for "06032026" and "07032026".
    ''' </summary>
    Private Shared ReadOnly dtBase As New DateTime(2026, 3, 5, 14, 7, 0)

    ''' <summary>
    ''' Inbox: Ann (oldest, read), Bob, Cid (newest); Sent Items: Dan.
    ''' </summary>
    Private Shared Sub FillFolders(ByVal store As String)
        ' Fresh runs before the store location is set, and the location is set before any Add, so
        ' each message goes to the chosen store.
        Fresh()
        Settings.setSetting("store_location", store)
        Dim msgAnn As Message = NewMessage("0611111111", "Ann", "first", dtBase)
        ' Marked read before it is added, so Ann is the one row listed without the unread "*".
        msgAnn.Read = True
        StoreProvider.getProvider(StoreProvider.Folder.Inbox).Add(msgAnn)
        StoreProvider.getProvider(StoreProvider.Folder.Inbox).Add(NewMessage("0622222222", "Bob", "second", dtBase.AddDays(1)))
        ' The newest inbox message has an empty name, so the list shows it by number alone, as
        ' "0633333333*".
        StoreProvider.getProvider(StoreProvider.Folder.Inbox).Add(NewMessage("0633333333", "", "third", dtBase.AddDays(2)))
        ' Dan's message shares the base time with Ann's but goes to Sent Items, which gives that
        ' folder exactly one message.
        StoreProvider.getProvider(StoreProvider.Folder.SentItems).Add(NewMessage("0644444444", "Dan", "sent", dtBase))
    End Sub

    Private Shared Function Listed(ByVal f As frmFolders) As String()
        ' Each row becomes its second column plus "*" when its image index isn't 0. With Ann read
        ' and Bob unread this gives "Ann (0611111111)" and "Bob (0622222222)*".
        Return f.lvwMessages.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & If(i.ImageIndex = 0, "", "*")).ToArray
    End Function

    ''' <summary>
    ''' The one message stored in that folder: name, number, body, date and time.
    ''' </summary>
    Private Shared Function StoredMessage(ByVal folder As StoreProvider.Folder) As String
        ' Single fails unless the folder holds exactly one message. For the text import below the
        ' result is "Eve 0655555555 from text 05032024 1407".
        Return StoreProvider.getProvider(folder).Load.Select(Function(m) String.Join(" ", m.RecipientName, m.RecipientNr, m.Body, m.DateTime.ToString("ddMMyyyy HHmm"))).Single
    End Function

    Private Shared Function Loaded(ByVal f As frmFolders, ByVal count As Integer) As Boolean
        ' Both parts are needed: the tests clear sbStatus before a reload, so a row count left
        ' over from the previous load doesn't end a wait until the status is written again.
        Return f.lvwMessages.Items.Count = count AndAlso f.sbStatus.Text <> ""
    End Function

    ''' <summary>
    ''' Runs the whole scenario once for store_location "1" and once for "2".
    ''' </summary>
    <Theory, InlineData("1"), InlineData("2")>
    Public Sub FoldersListDeleteSwitchAndEmpty(ByVal store As String)
        FillFolders(store)
        Dim frm As frmMain = Start()
        ' The handler is given before the menu click at the end, and runs only once Loaded reports
        ' three rows.
        OnForm(Of frmFolders)(Sub(f)
                                  ' Newest first: Cid shown by number, then Bob, then Ann, the
                                  ' only read one.
                                  Assert.Equal({"0633333333*", "Bob (0622222222)*", "Ann (0611111111)"}, Listed(f))
                                  Assert.Equal(String.Format(getString("folders_inbox_messages"), 3), f.sbStatus.Text)
                                  ' With nothing tapped yet, the message pane shows the newest
                                  ' body, "third".
                                  Assert.Equal("third", f.txtMessage.Text)
                                  Assert.Same(f.ctmItem, f.lvwMessages.ContextMenu)
                                  ' Tapping row 1 selects Bob. The "Yes" is queued before the
                                  ' delete so it answers the confirmation that click raises.
                                  Tap(f.lvwMessages, 1)
                                  OnMessageBox("Yes")
                                  f.mnuDeleteItem2.PerformClick()
                                  Assert.Equal({"0633333333*", "Ann (0611111111)"}, Listed(f))
                                  ' Import/Export, even closed at once, reloads the folder.
                                  OnForm(Of frmImportExport)(Sub(x) x.mnuClose.PerformClick())
                                  ' Cleared so the wait below ends only once the reload has
                                  ' written the status again.
                                  f.sbStatus.Text = ""
                                  f.mnuImportExport.PerformClick()
                                  PumpUntil(Function() f.sbStatus.Text <> "")
                                  Assert.Equal({"0633333333*", "Ann (0611111111)"}, Listed(f))
                                  f.sbStatus.Text = ""
                                  f.mnuGoToSentItems.PerformClick()
                                  ' Sent Items holds only Dan's message.
                                  PumpUntil(Function() Loaded(f, 1))
                                  Assert.Equal(String.Format(getString("folders_sentitems_messages"), 1), f.sbStatus.Text)
                                  ' Answers the confirmation raised by emptying Sent Items.
                                  OnMessageBox("Yes")
                                  f.sbStatus.Text = ""
                                  f.mnuEmptySentItems.PerformClick()
                                  PumpUntil(Function() Loaded(f, 0))
                                  f.sbStatus.Text = ""
                                  f.mnuGoToInbox.PerformClick()
                                  ' Back in the Inbox, two messages remain after the delete.
                                  PumpUntil(Function() Loaded(f, 2))
                                  ' A switch back before the folder has loaded.
                                  f.mnuGoToSentItems.PerformClick()
                                  f.mnuGoToInbox.PerformClick()
                                  ' sbStatus isn't cleared here, so this wait rests on the row
                                  ' count of two.
                                  PumpUntil(Function() Loaded(f, 2))
                                  ' The title confirms that the Inbox, the last folder chosen, is
                                  ' the one left showing.
                                  Assert.Equal(getString("folders_inbox"), f.Text)
                                  f.mnuClose.PerformClick()
                              End Sub, Function(f) Loaded(f, 3))
        frm.mnuFolders.PerformClick()
        PumpAnswers()
        ' The delete reached the store: Inbox keeps the newest and oldest bodies, and Sent Items
        ' has been emptied.
        Assert.Equal({"third", "first"}, StoreProvider.getProvider(StoreProvider.Folder.Inbox).Load.Select(Function(m) m.Body))
        Assert.Empty(StoreProvider.getProvider(StoreProvider.Folder.SentItems).Load)
    End Sub

    <Theory, InlineData("1"), InlineData("2")>
    Public Sub ReadAndUnreadMarksLastWhenFoldersOpensAgain(ByVal store As String)
        FillFolders(store)
        Dim frm As frmMain = Start()
        OnForm(Of frmFolders)(Sub(f)
                                  ' With nothing tapped, Mark Read applies to the newest message,
                                  ' the one selected on opening, as the second listing below
                                  ' shows.
                                  f.mnuMarkRead1.PerformClick()
                                  ' Row 2 is Ann, the one read message, which is then marked
                                  ' unread.
                                  Tap(f.lvwMessages, 2)
                                  f.mnuMarkUnread1.PerformClick()
                                  f.mnuClose.PerformClick()
                              End Sub, Function(f) Loaded(f, 3))
        frm.mnuFolders.PerformClick()
        OnForm(Of frmFolders)(Sub(f)
                                  ' On reopening the marks have been kept: Cid no longer has "*"
                                  ' and Ann now has one.
                                  Assert.Equal({"0633333333", "Bob (0622222222)*", "Ann (0611111111)*"}, Listed(f))
                                  f.mnuClose.PerformClick()
                              End Sub, Function(f) Loaded(f, 3))
        frm.mnuFolders.PerformClick()
        PumpAnswers()
    End Sub

    <Theory, InlineData("1"), InlineData("2")>
    Public Sub ReplyAndForwardFromFoldersFillTheMainWindow(ByVal store As String)
        FillFolders(store)
        Dim frm As frmMain = Start()
        OnForm(Of frmFolders)(Sub(f)
                                  ' Row 1 is Bob, so the reply addresses "Bob (0622222222)".
                                  Tap(f.lvwMessages, 1)
                                  f.mnuReply2.PerformClick()
                              End Sub, Function(f) Loaded(f, 3))
        frm.mnuFolders.PerformClick()
        PumpAnswers()
        Assert.Equal("Bob (0622222222)", frm.txtTo.Text)
        ' Forward with nothing tapped uses the newest message, so its body "third" fills the
        ' message field.
        OnForm(Of frmFolders)(Sub(f) f.mnuForward1.PerformClick(), Function(f) Loaded(f, 3))
        frm.mnuFolders.PerformClick()
        PumpAnswers()
        Assert.Equal("third", frm.txtMessage.Text)
    End Sub

    <Fact>
    Public Sub FoldersOpenOnlyWithTheirPassword()
        FillFolders("1")
        ' Set after FillFolders so the Folders menu asks for this password first.
        Settings.setSetting("store_password", "secret")
        Dim frm As frmMain = Start()
        Dim intOpened As Integer = 0
        OnForm(Of frmPassword)(Sub(f)
                                   ' Differs only in case and is refused: the error box is
                                   ' answered and the password form stays open until Cancel.
                                   f.txtPassword.Text = "Secret"
                                   OnMessageBox("OK")
                                   f.mnuOk.PerformClick()
                                   Assert.True(f.Visible)
                                   f.mnuCancel.PerformClick()
                               End Sub)
        frm.mnuFolders.PerformClick()
        PumpAnswers()
        OnForm(Of frmPassword)(Sub(f)
                                   ' The exact password opens Folders, which is counted once in
                                   ' intOpened.
                                   f.txtPassword.Text = "secret"
                                   f.mnuOk.PerformClick()
                               End Sub)
        OnForm(Of frmFolders)(Sub(f)
                                  intOpened += 1
                                  f.mnuClose.PerformClick()
                              End Sub)
        frm.mnuFolders.PerformClick()
        PumpAnswers()
        ' Only one error was shown, for the wrong-case attempt.
        Assert.Equal({getString("folders_passwordinvalid")}, Shown)
        Assert.Equal(1, intOpened)
    End Sub

    <Theory, InlineData("1"), InlineData("2")>
    Public Sub ExportWritesEachFolderAsTextAndAsXml(ByVal store As String)
        FillFolders(store)
        ' Exports are written beside the program under today's year, month and day joined by "-"
        ' without leading zeros, plus .txt or .xml.
        Dim strDated As String = Path.Combine(ApplicationPath, DateTime.Now.Year & "-" & DateTime.Now.Month & "-" & DateTime.Now.Day)
        Dim lstExported As New List(Of String)
        Dim frm As frmMain = Start()
        OnForm(Of frmFolders)(Sub(f)
                                  ' Folder 0 is the Inbox and 1 Sent Items, type 0 is text and 1
                                  ' XML, matching the expected results. The four rounds are
                                  ' compared in this order.
                                  For Each intFolder As Integer In {0, 1}
                                      For Each intType As Integer In {0, 1}
                                          OnForm(Of frmImportExport)(Sub(x)
                                                                         ' Tab 1 holds the export controls.
                                                                         x.tbcImportExport.SelectedIndex = 1
                                                                         x.cboExportFolder.SelectedIndex = intFolder
                                                                         x.cboExportType.SelectedIndex = intType
                                                                         ' Answers the success box that the export shows.
                                                                         OnMessageBox("OK")
                                                                         x.mnuImportExport.PerformClick()
                                                                     End Sub)
                                          f.mnuImportExport.PerformClick()
                                          Dim strFile As String = strDated & If(intType = 0, ".txt", ".xml")
                                          If intType = 0 Then
                                              ' Each text line begins with its own separator, so
                                              ' splitting on the first character leaves an empty
                                              ' field 0, the date at 1 and the body at 5. For
                                              ' example "^05032026^1407^0611111111^Ann^first^0^1"
                                              ' gives "first 05032026". Sorting makes the check
                                              ' independent of the order in the file.
                                              lstExported.Add(String.Join(",", File.ReadAllLines(strFile).Select(Function(l) l.Split(l(0))(5) & " " & l.Split(l(0))(1)).OrderBy(Function(t) t)))
                                          Else
                                              Dim xdExport As New Xml.XmlDocument
                                              xdExport.Load(strFile)
                                              ' Reads the body element and date attribute of each
                                              ' message, so both formats must give the same
                                              ' string.
                                              lstExported.Add(String.Join(",", xdExport.SelectNodes("/messages/message").Cast(Of Xml.XmlNode).Select(Function(n) n("body").InnerText & " " & n.Attributes("date").Value).OrderBy(Function(t) t)))
                                          End If
                                          ' Deleted so the next round with the same type reads
                                          ' only its own export.
                                          File.Delete(strFile)
                                      Next
                                  Next
                                  f.mnuClose.PerformClick()
                              End Sub, Function(f) Loaded(f, 3))
        frm.mnuFolders.PerformClick()
        PumpAnswers()
        Assert.Equal({getString("export_succesfully"), getString("export_succesfully"), getString("export_succesfully"), getString("export_succesfully")}, Shown)
        ' Inbox dates come from dtBase plus 0, 1 and 2 days. Sent Items holds Dan's message at the
        ' base date.
        Dim strInbox As String = "first 05032026,second 06032026,third 07032026"
        Assert.Equal({strInbox, strInbox, "sent 05032026", "sent 05032026"}, lstExported)
    End Sub

    Private Shared Sub Choose(ByVal b As frmBrowseDialog, ByVal name As String)
        ' First fails unless a row with exactly this text is listed. The row is tapped and
        ' confirmed with OK.
        Tap(b.lvwFiles, b.lvwFiles.Items.Cast(Of ListViewItem).First(Function(i) i.Text = name).Index)
        b.mnuOk.PerformClick()
    End Sub

    ''' <summary>
    ''' Imports a file chosen in the folder import beside the program into that folder.
    ''' </summary>
    Private Shared Sub ImportFile(ByVal f As frmFolders, ByVal name As String, ByVal folder As Integer)
        ' The browse handler is nested in the Import/Export handler because the Open File button
        ' there opens it.
        OnForm(Of frmImportExport)(Sub(x)
                                       OnForm(Of frmBrowseDialog)(Sub(b)
                                                                      ' The dialog starts in the program's folder.
                                                                      Assert.Equal(ApplicationPath, b.lblFolder.Text)
                                                                      Choose(b, "import\")
                                                                      ' Inside import only "..", the .txt file and the
                                                                      ' .xml file are listed, so skip.wav is left out.
                                                                      Assert.Equal({"..", "old.txt", "old.xml"}, b.lvwFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                                                                      ' Going up and back in checks that ".." returns to
                                                                      ' the parent folder.
                                                                      Choose(b, "..")
                                                                      Choose(b, "import\")
                                                                      Choose(b, name)
                                                                  End Sub)
                                       x.btnOpenFile.PerformClick()
                                       ' Folder 0 imports into the Inbox, 1 into Sent Items.
                                       x.cboImportFolder.SelectedIndex = folder
                                       OnMessageBox("OK")
                                       x.mnuImportExport.PerformClick()
                                   End Sub)
        f.mnuImportExport.PerformClick()
    End Sub

    <Theory, InlineData("1"), InlineData("2")>
    Public Sub ImportTakesTheFileChosenThroughTheBrowseDialog(ByVal store As String)
        Fresh()
        Settings.setSetting("store_location", store)
        Dim strImport As String = Path.Combine(ApplicationPath, "import")
        ' Removed first so the import folder holds only the three files written here, as the
        ' browse listing expects.
        If Directory.Exists(strImport) Then Directory.Delete(strImport, True)
        Directory.CreateDirectory(strImport)
        ' A separator-first line with date, time, number, name, body and two flag fields, read
        ' back as Eve's message in the Inbox.
        File.WriteAllText(Path.Combine(strImport, "old.txt"), "^05032024^1407^0655555555^Eve^from text^0^1" & vbLf)
        File.WriteAllText(Path.Combine(strImport, "old.xml"), "<messages><message date=""06032024"" time=""0815"" sent=""1"" read=""1""><recipient name=""Fay"" nr=""0666666666"" /><body>from xml</body></message></messages>")
        ' A file of another type, which the browse listing must leave out.
        File.WriteAllText(Path.Combine(strImport, "skip.wav"), "")
        Dim frm As frmMain = Start()
        OnForm(Of frmFolders)(Sub(f)
                                  OnForm(Of frmImportExport)(Sub(x)
                                                                 ' Cancelling the browse dialog leaves no file, so
                                                                 ' the first Import reports error_nofilespecified.
                                                                 OnForm(Of frmBrowseDialog)(Sub(b) b.mnuCancel.PerformClick())
                                                                 x.btnOpenFile.PerformClick()
                                                                 OnMessageBox("OK")
                                                                 x.mnuImportExport.PerformClick()
                                                                 x.mnuClose.PerformClick()
                                                             End Sub)
                                  f.mnuImportExport.PerformClick()
                                  ImportFile(f, "old.txt", 0)
                                  ImportFile(f, "old.xml", 1)
                                  f.mnuClose.PerformClick()
                              End Sub, Function(f) Loaded(f, 0))
        frm.mnuFolders.PerformClick()
        PumpAnswers()
        Assert.Equal({getString("error_nofilespecified"), getString("import_succesfully"), getString("import_succesfully")}, Shown)
        Assert.Equal("Eve 0655555555 from text 05032024 1407", StoredMessage(StoreProvider.Folder.Inbox))
        ' The XML import keeps its own date and time, 06032024 0815.
        Assert.Equal("Fay 0666666666 from xml 06032024 0815", StoredMessage(StoreProvider.Folder.SentItems))
    End Sub

    <Fact>
    Public Sub ExportOfATextFolderThatCannotBeReadFails()
        Fresh()
        ' A message line followed by an empty line. The asserted errors show the folder fails to
        ' load both on opening and on the reload.
        File.WriteAllText(Path.Combine(ApplicationPath, "inbox.txt"), "^05032026^1407^0611111111^Ann^first^0^1" & vbLf & vbLf)
        Dim strDated As String = Path.Combine(ApplicationPath, DateTime.Now.Year & "-" & DateTime.Now.Month & "-" & DateTime.Now.Day & ".txt")
        ' Removed first so the check at the end proves the failed export wrote no file.
        File.Delete(strDated)
        Dim frm As frmMain = Start()
        ' Answers the load error raised when Folders first opens.
        OnMessageBox("OK")
        OnForm(Of frmFolders)(Sub(f)
                                  OnForm(Of frmImportExport)(Sub(x)
                                                                 ' Exports with the default folder and type, which
                                                                 ' fails because the inbox can't be read.
                                                                 x.tbcImportExport.SelectedIndex = 1
                                                                 OnMessageBox("OK")
                                                                 x.mnuImportExport.PerformClick()
                                                                 x.mnuClose.PerformClick()
                                                             End Sub)
                                  ' The folder is read again after Import/Export closes.
                                  OnMessageBox("OK")
                                  f.mnuImportExport.PerformClick()
                                  PumpAnswers()
                                  f.mnuClose.PerformClick()
                              End Sub, Function(f) f.sbStatus.Text <> "")
        frm.mnuFolders.PerformClick()
        PumpAnswers()
        Assert.Equal({getString("error_couldnotloadmessages"), getString("export_failed"), getString("error_couldnotloadmessages")}, Shown)
        Assert.False(File.Exists(strDated))
    End Sub

    <Fact>
    Public Sub TextStoreKeepsABodyThatHoldsTheSeparator()
        Fresh()
        StoreProvider.getProvider(StoreProvider.Folder.Inbox).Add(NewMessage("0611111111", "Ann", "a^b|c", dtBase))
        ' The body holding "^" and "|" comes back unchanged.
        Assert.Equal("Ann 0611111111 a^b|c 05032026 1407", StoredMessage(StoreProvider.Folder.Inbox))
    End Sub
End Class
