Imports Microsoft.WindowsMobile.PocketOutlook

Public Class OptionsTests
    ''' <summary>
    ''' A new start of the program, in an application domain of its own, reporting what it loaded.
    ''' </summary>
    Private Shared Function NextStart() As AppDomain
        ' A fresh domain with the current setup has its own shared state, so modMain and Settings
        ' hold only what they load from earlier saves.
        Dim adNext As AppDomain = AppDomain.CreateDomain("next start", Nothing, AppDomain.CurrentDomain.SetupInformation)
        ' ReportStart runs inside that domain, and its results come back as strings through domain
        ' data.
        adNext.DoCallBack(AddressOf ReportStart)
        Return adNext
    End Function

    Private Shared Sub ReportStart()
        ' Starts the program with no arguments.
        Dim frm As frmMain = modMain.Start(New String() {})
        Dim lstAccounts As New List(Of String)
        For Each accAccount As Account In modMain.Accounts.AccountList
            ' Each account as Name|Link|Username|Password|Sender, with accounts joined by ";".
            lstAccounts.Add(String.Join("|", accAccount.Name, accAccount.Link, accAccount.Username, accAccount.Password, accAccount.Sender))
        Next
        AppDomain.CurrentDomain.SetData("accounts", String.Join(";", lstAccounts))
        AppDomain.CurrentDomain.SetData("favorites", String.Join(";", modMain.Favorites.FavoriteList))
        ' Settings in this fixed order: defaultcountrycode, autocompletedelay, displaysip, store,
        ' store_location, store_password, favorites, defaultaccount. The tests pick fields by
        ' position.
        AppDomain.CurrentDomain.SetData("settings", String.Join("|", {"defaultcountrycode", "autocompletedelay", "displaysip", "store", "store_location", "store_password", "favorites", "defaultaccount"}.Select(Function(n) Settings.getSetting(n))))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub OptionsSavesSettingsThatTheNextStartReads()
        Fresh()
        Dim frm As frmMain = Start()
        OnForm(Of frmOptions)(Sub(f)
                                  f.txtDefaultCountryCode.Text = "+32"
                                  f.nudAutoCompleteDelay.Value = 300
                                  f.chkDisplaySip.Checked = True
                                  f.cboStoreMessages.SelectedIndex = 1
                                  ' Queued for the warning about disabling stored messages that
                                  ' these choices raise. The final index 2 is saved as store "1"
                                  ' and store_location "2".
                                  OnMessageBox("OK")
                                  f.cboStoreMessages.SelectedIndex = 0
                                  f.cboStoreMessages.SelectedIndex = 2
                                  ' Only the first password box is filled, so the two differ and
                                  ' the first Save is refused with folders_passwordinvalid.
                                  f.txtFoldersPassword1.Text = "secret"
                                  OnMessageBox("OK")
                                  f.mnuSave.PerformClick()
                                  f.txtFoldersPassword2.Text = "secret"
                                  f.mnuSave.PerformClick()
                              End Sub)
        frm.mnuOptions.PerformClick()
        PumpAnswers()
        Assert.Equal({getString("warning_disablestoremessages"), getString("folders_passwordinvalid")}, Shown)
        ' displaysip turns on the input panel in the main window.
        Assert.True(frm.ipKeyboard.Enabled)
        Assert.Equal(300, frm.tmrAutoComplete.Interval)
        ' favorites is "0" and defaultaccount is empty, since no account exists.
        Assert.Equal("+32|300|1|1|2|secret|0|", NextStart().GetData("settings"))
    End Sub

    <Fact>
    Public Sub AccountAddedInOptionsIsSavedAndLoadedAtTheNextStart()
        Fresh()
        Dim frm As frmMain = Start()
        OnForm(Of frmOptions)(Sub(f)
                                  ' Add Account opens the account form handled below.
                                  f.mnuAddAccount.PerformClick()
                                  f.mnuSave.PerformClick()
                              End Sub)
        OnForm(Of frmAccount)(Sub(f)
                                  OnMessageBox("OK")
                                  ' Saving with empty fields is refused with
                                  ' validate_fillallfields.
                                  f.mnuSave.PerformClick()
                                  f.txtAccountName.Text = "Home"
                                  f.txtAccountLink.Text = "http://127.0.0.1:8931/clx/sendsms.php"
                                  f.txtAccountUsername.Text = "ann"
                                  f.txtAccountPassword.Text = "pw"
                                  f.txtAccountSender.Text = "+31611111111"
                                  f.mnuSave.PerformClick()
                              End Sub)
        frm.mnuOptions.PerformClick()
        PumpAnswers()
        Assert.Equal({getString("validate_fillallfields")}, Shown)
        ' The new account is selected in the main window.
        Assert.Equal("Home", frm.cboAccount.Text)
        ' A delete that Cancel undoes, then the default account renamed.
        OnForm(Of frmOptions)(Sub(f)
                                  f.tcSettings.SelectedTab = f.tbpVoipAccounts
                                  Tap(f.lvwAccounts, 0)
                                  OnMessageBox("Yes")
                                  f.mnuDeleteAccount.PerformClick()
                                  ' Leaving with Cancel undoes the confirmed delete, so the
                                  ' account survives.
                                  f.mnuCancel.PerformClick()
                              End Sub)
        frm.mnuOptions.PerformClick()
        PumpAnswers()
        OnForm(Of frmOptions)(Sub(f)
                                  f.tcSettings.SelectedTab = f.tbpVoipAccounts
                                  Tap(f.lvwAccounts, 0)
                                  OnForm(Of frmAccount)(Sub(a)
                                                            ' Renames the default account.
                                                            a.txtAccountName.Text = "Work"
                                                            a.mnuSave.PerformClick()
                                                        End Sub)
                                  f.mnuEditAccount.PerformClick()
                                  f.mnuSave.PerformClick()
                              End Sub)
        frm.mnuOptions.PerformClick()
        PumpAnswers()
        Dim adNext As AppDomain = NextStart()
        ' Only one account is stored, now renamed.
        Assert.Equal("Work|http://127.0.0.1:8931/clx/sendsms.php|ann|pw|+31611111111", adNext.GetData("accounts"))
        ' defaultaccount, the last setting, follows the rename.
        Assert.EndsWith("|Work", CStr(adNext.GetData("settings")))
    End Sub

    <Fact>
    Public Sub FavoriteAddedFromAContactIsSavedAndLoadedAtTheNextStart()
        Fresh()
        File.WriteAllLines(Path.Combine(Phone.Folder, "contacts.txt"), {"Ann Smith;0612345678", "Bob Jones;"})
        Dim frm As frmMain = Start()
        OnForm(Of frmOptions)(Sub(f)
                                  ' Only contacts with a number are offered, so Bob Jones is
                                  ' missing.
                                  Assert.Equal({"Ann Smith (0612345678)"}, f.cboFavoriteContacts.Items.Cast(Of String))
                                  f.chkFavorites.CheckState = CheckState.Checked
                                  f.tcSettings.SelectedTab = f.tbpFavorites
                                  ' Adds the selected contact, the only one offered.
                                  f.btnAddFavorite.PerformClick()
                                  f.mnuSave.PerformClick()
                              End Sub)
        frm.mnuOptions.PerformClick()
        PumpAnswers()
        Dim blnEnabled As Boolean
        OnForm(Of frmOptions)(Sub(f)
                                  ' After reopening with favorites on, the favorites controls are
                                  ' enabled.
                                  blnEnabled = f.lvwFavorites.Enabled AndAlso f.cboFavoriteContacts.Enabled AndAlso f.btnAddFavorite.Enabled
                                  f.mnuCancel.PerformClick()
                              End Sub)
        frm.mnuOptions.PerformClick()
        PumpAnswers()
        Assert.True(blnEnabled)
        Dim adNext As AppDomain = NextStart()
        Assert.Equal("Ann Smith (0612345678)", adNext.GetData("favorites"))
        ' Field 6 of the settings string is favorites.
        Assert.Equal("1", CStr(adNext.GetData("settings")).Split("|"c)(6))
    End Sub
End Class
