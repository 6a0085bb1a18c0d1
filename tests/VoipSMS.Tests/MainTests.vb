''' <summary>
''' Checks the main window through its menus. Sending queues one message per recipient for the
''' chosen account, and sending is refused with a message when an account or a valid recipient is
''' missing. The Favorites menu follows its setting, and the To field is completed from the phone's
''' contacts after the set delay. SaveAccount stores accounts through modMain.Accounts before Start,
''' and is Friend so other test classes can seed accounts the same way.
''' </summary>
Public Class MainTests
    Friend Shared Sub SaveAccount(ByVal name As String, ByVal password As String)
        Dim accAccount As New Account
        accAccount.Name = name
        accAccount.Link = "http://127.0.0.1:8931/clx/sendsms.php"
        accAccount.Username = "ann"
        accAccount.Password = password
        accAccount.Sender = "+31600000000"
        modMain.Accounts.AccountList.Add(accAccount)
        modMain.Accounts.Save()
    End Sub

    <Fact>
    Public Sub SendQueuesAMessageForEachRecipientWithTheChosenAccount()
        Fresh()
        SaveAccount("Work", "pw")
        SaveAccount("Home", "pw")
        ' Home, saved second, is picked as default, as the account box shows.
        Settings.setSetting("defaultaccount", "Home")
        Settings.setSetting("defaultcountrycode", "+31")
        Settings.setSetting("favorites", "1")
        modMain.Favorites.FavoriteList.Add("Bob (+32499112233)")
        modMain.Favorites.Save()
        Dim frm As frmMain = Start()
        Assert.Equal("Home", frm.cboAccount.Text)
        ' Two recipients: a named number with a leading 0 and an international 00 number without a
        ' name.
        frm.txtTo.Text = "Ann Smith (0612345678);0031687654321"
        ' The first favorite is added to the recipients.
        frm.mnuFavorites.MenuItems(0).PerformClick()
        frm.txtMessage.Text = "Hi"
        Dim lstQueue As List(Of Message) = Nothing
        Dim accUsed As Account = Nothing
        OnForm(Of frmSendMessage)(Sub(f)
                                      lstQueue = f.MessageQueue
                                      accUsed = f.Account
                                      f.mnuClose.PerformClick()
                                  End Sub, Function(f) f.txtResponse.Text.Contains(getString("sendmessage_erroroccured")))
        frm.mnuSend.PerformClick()
        PumpAnswers()
        Assert.Equal("Home", accUsed.Name)
        ' With default country code +31, 0612345678 becomes +31612345678. The 00 number is kept as
        ' typed with an empty name, and the favorite comes last.
        Assert.Equal({"Ann Smith|+31612345678|Hi", "|0031687654321|Hi", "Bob|+32499112233|Hi"}, lstQueue.Select(Function(m) m.RecipientName & "|" & m.RecipientNr & "|" & m.Body))
        Assert.Equal("Hi", frm.txtMessage.Text)
    End Sub

    <Fact>
    Public Sub SendRefusesWithoutAnAccountOrAValidRecipient()
        Fresh()
        Dim frm As frmMain = Start()
        frm.txtTo.Text = "0612345678"
        OnMessageBox("OK")
        ' Without any saved account, the first Send reports error_noaccounts.
        frm.mnuSend.PerformClick()

        SaveAccount("Home", "pw")
        ' A new start after saving an account still has none selected, hence
        ' error_noaccountspecified.
        frm = Start()
        frm.txtTo.Text = "0612345678"
        OnMessageBox("OK")
        frm.mnuSend.PerformClick()

        frm.cboAccount.SelectedIndex = 0
        ' An empty To, a list whose second entry has a bad number, and a number with spaces are
        ' each refused. The message names the bad entry.
        For Each strTo As String In {"", "0612345678; Ann (06-12)", "+31 6 12"}
            frm.txtTo.Text = strTo
            OnMessageBox("OK")
            frm.mnuSend.PerformClick()
        Next
        PumpAnswers()
        Assert.Equal({getString("error_noaccounts"), getString("error_noaccountspecified"),
                      String.Format(getString("error_invalidrecipient_message"), ""),
                      String.Format(getString("error_invalidrecipient_message"), "Ann (06-12)"),
                      String.Format(getString("error_invalidrecipient_message"), "+31 6 12")}, Shown)
    End Sub

    <Fact>
    Public Sub FavoritesMenuFollowsTheSetting()
        Fresh()
        modMain.Favorites.FavoriteList.Add("Bob (+32499112233)")
        modMain.Favorites.Save()
        Dim frm As frmMain = Start()
        ' The favorites list is saved but the setting is off, so the menu stays hidden.
        Assert.False(frm.mnuFavorites.Visible)
        OnForm(Of frmOptions)(Sub(f)
                                  f.chkFavorites.CheckState = CheckState.Checked
                                  f.mnuSave.PerformClick()
                              End Sub)
        frm.mnuOptions.PerformClick()
        PumpAnswers()
        Assert.True(frm.mnuFavorites.Visible)
        Assert.Equal("Bob (+32499112233)", frm.mnuFavorites.MenuItems(0).Text)
    End Sub

    <Fact>
    Public Sub ToIsCompletedFromTheContactsAfterTheDelay()
        Fresh()
        ' Contacts are name;number lines, and Bob has no number.
        File.WriteAllLines(Path.Combine(Phone.Folder, "contacts.txt"), {"Bob Jones;", "Ann Smith;0612345678"})
        Settings.setSetting("autocompletedelay", "200")
        Dim frm As frmMain = Start()
        frm.txtTo.Text = "0611111111; an"
        Dim dtTyped As DateTime = DateTime.Now
        PumpUntil(Function() frm.txtTo.Text = "0611111111; Ann Smith (0612345678)")
        ' Allows 10 ms of timer slack against the 200 ms delay.
        Assert.True(DateTime.Now >= dtTyped.AddMilliseconds(190))
        ' "bo" matches only Bob, who has no number, so nothing is completed even after the delay.
        frm.txtTo.Text = "bo"
        Threading.Thread.Sleep(300)
        Application.DoEvents()
        Assert.Equal("bo", frm.txtTo.Text)
    End Sub
End Class
