' Shows the application's options as a dialog. On Load it reads stored setting strings into the
' controls, and on Save it writes them back. The three combo boxes map their SelectedIndex to the
' stored values "0", "1" and "2", so the order of their items defines what is saved. The account
' and favorite list views are working copies: modMain.Accounts and modMain.Favorites are rebuilt
' from their rows only in mnuSave_Click, so Cancel drops every edit. blInitialized keeps the
' store-messages warning from firing while Load fills the controls. Save also turns the
' incoming-message launcher on or off.
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.PocketOutlook.MessageInterception
Imports System.IO

Public Class frmOptions
    ''' <summary>
    ''' During Save this holds each row's Account in turn; the instance created here is replaced
    ''' before it is read.
    ''' </summary>
    Private MyAccount As Account = New Account()
    ''' <summary>
    ''' Used only by btnPlaySound_Click to preview the chosen notification sound.
    ''' </summary>
    Private spPlayer As SoundPlayer = New SoundPlayer()
    ''' <summary>
    ''' Stays False until the end of frmOptions_Load, so index changes made while loading do not
    ''' show the store-messages warning.
    ''' </summary>
    Private blInitialized As Boolean = False
    ''' <summary>
    ''' The last accepted index of cboStoreMessages, restored when the user cancels the warning
    ''' about turning storage off.
    ''' </summary>
    Private intStoreMessages As Integer

    ''' <summary>
    ''' The items must be added before any SelectedIndex is set, because the stored "0"/"1"/"2"
    ''' values are used directly as indexes into them.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ipKeyboard.Enabled = False

        ' Index 0 means no storage, 1 text and 2 xml; Save writes this index as store_location.
        cboStoreMessages.Items.Clear()
        cboStoreMessages.Items.Add(getString("none"))
        cboStoreMessages.Items.Add(getString("text"))
        cboStoreMessages.Items.Add(getString("xml"))

        ' Save compares this index with InterceptOptionEnum members and with the stored "1" and
        ' "2", so this item order must stay in step with them.
        cboInterceptSMS.Items.Clear()
        cboInterceptSMS.Items.Add(getString("none"))
        cboInterceptSMS.Items.Add(getString("intercept_savecopy"))
        cboInterceptSMS.Items.Add(getString("intercept_intercept"))

        cboDisplayIncoming.Items.Clear()
        cboDisplayIncoming.Items.Add(getString("none"))
        cboDisplayIncoming.Items.Add(getString("message"))
        cboDisplayIncoming.Items.Add(getString("notification"))

        ' An empty stored language leaves the first entry selected.
        cboLanguage.SelectedIndex = 0
        If Not Settings.getSetting("language") = "" Then
            cboLanguage.Text = Settings.getSetting("language")
        End If
        If Not Settings.getSetting("autocompletedelay") = "" Then
            ' The stored text must convert to a Decimal within the control's Minimum and Maximum;
            ' an empty setting gives 0.
            nudAutoCompleteDelay.Value = CDec(Settings.getSetting("autocompletedelay"))
        Else
            nudAutoCompleteDelay.Value = 0
        End If
        txtDefaultCountryCode.Text = Settings.getSetting("defaultcountrycode")
        ' Only the exact string "1" checks the box; any other stored value leaves it unchecked.
        chkDisplaySip.Checked = Settings.getSetting("displaysip").Equals("1")

        ' Each index set here runs cboStoreMessages_SelectedIndexChanged, which records it in
        ' intStoreMessages without a prompt because blInitialized is still False. For example, a
        ' stored "2" leaves index 2 and intStoreMessages = 2.
        cboStoreMessages.SelectedIndex = 0
        If Settings.getSetting("store_location").Equals("0") Then
            cboStoreMessages.SelectedIndex = 0
        ElseIf Settings.getSetting("store_location").Equals("1") Then
            cboStoreMessages.SelectedIndex = 1
        ElseIf Settings.getSetting("store_location").Equals("2") Then
            cboStoreMessages.SelectedIndex = 2
        Else
            cboStoreMessages.SelectedIndex = 0
        End If

        ' Both boxes get the stored password, so Save's match check passes when neither is edited.
        txtFoldersPassword1.Text = Settings.getSetting("store_password")
        txtFoldersPassword2.Text = Settings.getSetting("store_password")

        If Settings.getSetting("incoming_display").Equals("0") Then
            cboDisplayIncoming.SelectedIndex = 0
        ElseIf Settings.getSetting("incoming_display").Equals("1") Then
            cboDisplayIncoming.SelectedIndex = 1
        ElseIf Settings.getSetting("incoming_display").Equals("2") Then
            cboDisplayIncoming.SelectedIndex = 2
        Else
            cboDisplayIncoming.SelectedIndex = 0
        End If

        ' Setting this index runs cboInterceptSMS_SelectedIndexChanged, which enables or disables
        ' the notification controls below.
        If Settings.getSetting("incoming_intercept").Equals("0") Then
            cboInterceptSMS.SelectedIndex = 0
        ElseIf Settings.getSetting("incoming_intercept").Equals("1") Then
            cboInterceptSMS.SelectedIndex = 1
        ElseIf Settings.getSetting("incoming_intercept").Equals("2") Then
            cboInterceptSMS.SelectedIndex = 2
        Else
            cboInterceptSMS.SelectedIndex = 0
        End If
        chkPlaySound.Checked = Settings.getSetting("incoming_notify").Equals("1")
        ' Setting the text runs txtSound_TextChanged, which enables the play button only when the
        ' file exists.
        txtSound.Text = Settings.getSetting("incoming_sound")

        ' Each row holds the account name as Text, the localized "yes" in subitem 1 for the
        ' default account, and the Account object in Tag. Save reads all three back from here.
        lvwAccounts.Items.Clear()
        Dim item As ListViewItem
        Dim strDefaultAccount As String = Settings.getSetting("defaultaccount")
        For Each Account As Account In modMain.Accounts.AccountList
            item = New ListViewItem
            item.Text = Account.Name
            ' The match is by name, so every account whose name equals the stored default gets
            ' marked.
            If strDefaultAccount.Equals(Account.Name) Then
                item.SubItems.Add(getString("yes"))
            Else
                item.SubItems.Add("")
            End If
            item.Tag = Account
            lvwAccounts.Items.Add(item)
        Next

        chkFavorites.Checked = Settings.getSetting("favorites").Equals("1")
        cboFavoriteContacts.Items.Clear()
        ' Only contacts with a mobile number are offered. Each entry reads "FileAs
        ' (MobileTelephoneNumber)", and that display text is what becomes a favorite.
        For Each con As Contact In OutlookContacts
            If Not con.MobileTelephoneNumber = "" Then
                cboFavoriteContacts.Items.Add(con.FileAs & " (" & con.MobileTelephoneNumber & ")")
            End If
        Next
        Dim strFavorite As String

        For Each strFavorite In modMain.Favorites.FavoriteList
            item = New ListViewItem
            item.Text = strFavorite
            lvwFavorites.Items.Add(item)
        Next

        If Not cboFavoriteContacts.Items.Count = 0 Then
            cboFavoriteContacts.SelectedIndex = 0
        End If
        ' With no contact that has a mobile number, there is nothing to add.
        btnAddFavorite.Enabled = Not cboFavoriteContacts.Items.Count = 0

        If Not lvwFavorites.Items.Count = 0 Then
            ' A width of -1 sizes the column to its longest item; an empty list gets a fixed 200
            ' so the column stays visible.
            lvwFavorites.Columns(0).Width = -1
        Else
            lvwFavorites.Columns(0).Width = 200
        End If

        If Not lvwAccounts.Items.Count = 0 Then
            lvwAccounts.Columns(0).Width = -1
        Else
            lvwAccounts.Columns(0).Width = 200
        End If

        ' Set last, so only changes the user makes afterwards can bring up the warning.
        blInitialized = True
    End Sub

    ''' <summary>
    ''' The Settings values are only changed in memory until SaveSettings at the end. For this
    ''' reason defaultaccount and favorites are set before that call. Setting DialogResult then
    ''' closes the modal dialog.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' Nothing is saved until the folders password and its confirmation are the same.
        If Not txtFoldersPassword1.Text.Equals(txtFoldersPassword2.Text) Then
            MessageBox.Show(getString("folders_passwordinvalid"), strApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        With Settings
            .setSetting("displaysip", CStr(IIf(chkDisplaySip.Checked, "1", "0")))
            ' "store" is a flag derived from the same combo. For example, xml (index 2) gives
            ' store = "1" and store_location = "2".
            .setSetting("store", CStr(IIf(cboStoreMessages.SelectedIndex > 0, "1", "0")))
            .setSetting("language", cboLanguage.Text)
            .setSetting("defaultcountrycode", txtDefaultCountryCode.Text)
            .setSetting("autocompletedelay", nudAutoCompleteDelay.Value.ToString)
            .setSetting("store_password", txtFoldersPassword1.Text)
            ' A SelectedIndex of -1 (nothing selected) also stores "0".
            If cboStoreMessages.SelectedIndex > 0 Then
                .setSetting("store_location", cboStoreMessages.SelectedIndex.ToString)
            Else
                .setSetting("store_location", "0")
            End If
            ' A launcher already registered under strApplicationKey is left unchanged while the
            ' saved choice stays the same; a new choice registers it again with its
            ' InterceptionAction. On an incoming message the launcher starts VoipSMS.exe with the
            ' -received argument.
            If cboInterceptSMS.SelectedIndex = InterceptOptionEnum.SaveCopy Then
                ' getSetting still returns the previously saved choice here, because
                ' incoming_intercept is only overwritten after this block.
                If Not MessageInterceptor.IsApplicationLauncherEnabled(strApplicationKey) OrElse Not .getSetting("incoming_intercept").Equals("1") Then
                    MessageInterceptor.InterceptionAction = InterceptionAction.Notify
                    MessageInterceptor.EnableApplicationLauncher(strApplicationKey, Path.Combine(ApplicationPath, "VoipSMS.exe"), " -received")
                End If
            ElseIf cboInterceptSMS.SelectedIndex = InterceptOptionEnum.Intercept Then
                If Not MessageInterceptor.IsApplicationLauncherEnabled(strApplicationKey) OrElse Not .getSetting("incoming_intercept").Equals("2") Then
                    MessageInterceptor.InterceptionAction = InterceptionAction.NotifyAndDelete
                    MessageInterceptor.EnableApplicationLauncher(strApplicationKey, Path.Combine(ApplicationPath, "VoipSMS.exe"), " -received")
                End If
            Else
                ' "None" turns the launcher off whatever was saved before.
                MessageInterceptor.DisableApplicationLauncher()
            End If
            .setSetting("incoming_intercept", cboInterceptSMS.SelectedIndex.ToString)
            .setSetting("incoming_notify", CStr(IIf(chkPlaySound.Checked, "1", "0")))
            .setSetting("incoming_display", cboDisplayIncoming.SelectedIndex.ToString)
            .setSetting("incoming_sound", txtSound.Text)
        End With

        Dim i As Integer
        ' The list is rebuilt in row order, so moving rows up or down changes the stored order.
        modMain.Favorites.FavoriteList.Clear()
        For i = 0 To lvwFavorites.Items.Count - 1
            modMain.Favorites.FavoriteList.Add(lvwFavorites.Items(i).Text)
        Next
        modMain.Favorites.Save()
        ' The favorites list is saved even when the feature is switched off; only this flag
        ' records the checkbox.
        Settings.setSetting("favorites", CStr(IIf(chkFavorites.Checked, "1", "0")))

        Dim N As Integer
        ' Rows deleted in the dialog are absent here, so they drop out of AccountList. Rows whose
        ' Tag is not an Account are skipped.
        modMain.Accounts.AccountList.Clear()
        For N = 0 To lvwAccounts.Items.Count - 1
            If TypeOf lvwAccounts.Items(N).Tag Is Account Then
                MyAccount = CType(lvwAccounts.Items(N).Tag, Account)
                ' The default is the account of the row marked in the second column, by the name it
                ' has now. If no row is marked, defaultaccount keeps its earlier value.
                If Not lvwAccounts.Items(N).SubItems(1).Text = "" Then
                    Settings.setSetting("defaultaccount", MyAccount.Name)
                End If
                modMain.Accounts.AccountList.Add(MyAccount)
            End If
        Next
        ' Persists the rebuilt account list before the settings are written.
        modMain.Accounts.Save()
        Settings.SaveSettings()

        DialogResult = DialogResult.OK
    End Sub

    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        ' Nothing is written; the edited list views are thrown away with the form.
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex on Cancel runs this handler again. That nested call sees the old
    ''' choice, which is not "none", so it only records that index. For example, from xml (2) the
    ''' user picks none and presses Cancel: the index returns to 2 and intStoreMessages stays 2.
    ''' </summary>
    Private Sub cboStoreMessages_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStoreMessages.SelectedIndexChanged
        If blInitialized Then
            If cboStoreMessages.Text = getString("none") Then
                Dim res As DialogResult
                res = MessageBox.Show(getString("warning_disablestoremessages"), strApplicationName, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                ' Cancel goes back to the choice made before.
                If res = DialogResult.Cancel Then cboStoreMessages.SelectedIndex = intStoreMessages
            End If
        End If
        intStoreMessages = cboStoreMessages.SelectedIndex
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No (Button2).
    ''' </summary>
    Private Sub mnuDeleteAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteAccount.Click
        If lvwAccounts.SelectedIndices.Count = 1 Then
            Dim res As DialogResult
            res = MessageBox.Show(String.Format(getString("confirm_delete_account"), lvwAccounts.Items(lvwAccounts.SelectedIndices(0)).Text), getString("confirm"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If res = DialogResult.Yes Then
                ' Only the row goes; Save rebuilds Accounts.AccountList from the rows, Cancel keeps it.
                lvwAccounts.Items.RemoveAt(lvwAccounts.SelectedIndices(0))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The dialog is disposed whether or not the user pressed OK.
    ''' </summary>
    Private Sub mnuAddAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddAccount.Click
        Dim item As ListViewItem
        Dim res As DialogResult

        Dim frmAct As New frmAccount
        res = frmAct.ShowDialog
        If res = DialogResult.OK Then
            item = New ListViewItem
            item.Text = frmAct.Account.Name
            ' The first account added to an empty list becomes the default.
            If lvwAccounts.Items.Count = 0 Then
                item.SubItems.Add(getString("yes"))
            Else
                item.SubItems.Add("")
            End If
            item.Tag = frmAct.Account
            lvwAccounts.Items.Add(item)
        End If
        frmAct.Dispose()
    End Sub

    Private Sub mnuEditAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditAccount.Click
        If lvwAccounts.SelectedIndices.Count = 1 Then
            Dim res As DialogResult

            Dim frmAct As New frmAccount
            ' On OK, only the row's Tag is replaced; Save reads the Account from the Tag.
            frmAct.Account = CType(lvwAccounts.Items(lvwAccounts.SelectedIndices(0)).Tag, Account)
            res = frmAct.ShowDialog
            If res = DialogResult.OK Then
                lvwAccounts.Items(lvwAccounts.SelectedIndices(0)).Tag = frmAct.Account
            End If
            frmAct.Dispose()
        End If
    End Sub

    Private Sub lvwAccounts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAccounts.SelectedIndexChanged
        ' Both menu actions also check for exactly one selected row before acting.
        mnuEditAccount.Enabled = (lvwAccounts.SelectedIndices.Count = 1)
        mnuDeleteAccount.Enabled = (lvwAccounts.SelectedIndices.Count = 1)
    End Sub

    ''' <summary>
    ''' The selected row gets the localized "yes" and every other row is cleared, so at most one row
    ''' stays marked for Save to read.
    ''' </summary>
    Private Sub mnuDefaultAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDefaultAccount.Click
        If lvwAccounts.SelectedIndices.Count = 1 Then
            Dim idx As Integer
            Dim N As Integer

            idx = lvwAccounts.SelectedIndices(0)
            For N = 0 To lvwAccounts.Items.Count - 1
                If N.Equals(idx) Then
                    lvwAccounts.Items(N).SubItems(1).Text = getString("yes")
                Else
                    lvwAccounts.Items(N).SubItems(1).Text = ""
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Handles both events, so setting Checked in Load also brings the panel's state into line.
    ''' </summary>
    Private Sub chkFavorites_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFavorites.CheckStateChanged, chkFavorites.CheckedChanged
        pnlFavorites.Enabled = chkFavorites.Checked
    End Sub

    Private Sub lvwFavorites_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFavorites.SelectedIndexChanged
        mnuDeleteFavorite.Enabled = (lvwFavorites.SelectedIndices.Count = 1)
    End Sub

    Private Sub mnuDeleteFavorite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteFavorite.Click
        If lvwFavorites.SelectedIndices.Count = 1 Then
            Dim res As DialogResult
            res = MessageBox.Show(String.Format(getString("confirm_delete_favorite"), lvwFavorites.Items(lvwFavorites.SelectedIndices(0)).Text), getString("confirm"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If res = DialogResult.Yes Then
                ' Only the row goes; Save rebuilds Favorites.FavoriteList from the rows, Cancel keeps
                ' it.
                lvwFavorites.Items.RemoveAt(lvwFavorites.SelectedIndices(0))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the combo's display text, which is "FileAs (number)", as a plain row.
    ''' </summary>
    Private Sub btnAddFavorite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddFavorite.Click
        Dim item As New ListViewItem
        item.Text = cboFavoriteContacts.Text
        lvwFavorites.Items.Add(item)
    End Sub

    ''' <summary>
    ''' The same conditions ctmFavorites_Popup uses to enable this item.
    ''' </summary>
    Private Sub mnuMoveFavoriteUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveFavoriteUp.Click
        If lvwFavorites.SelectedIndices.Count = 1 AndAlso lvwFavorites.Items.Count > 1 Then
            If Not lvwFavorites.SelectedIndices(0) = 0 Then
                MoveListViewItem(lvwFavorites, True)
            End If
        End If
    End Sub

    Private Sub mnuFavoriteMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFavoriteMoveDown.Click
        If lvwFavorites.SelectedIndices.Count = 1 AndAlso lvwFavorites.Items.Count > 1 Then
            If Not lvwFavorites.SelectedIndices(0) = lvwFavorites.Items.Count - 1 Then
                MoveListViewItem(lvwFavorites, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves an entry by swapping the text of each subitem with the neighbouring row, not by moving
    ''' ListViewItem objects, so Tags stay where they are. It then selects the neighbour so the
    ''' selection follows the entry. For example, with rows A, B, C and B selected, moving up gives
    ''' B, A, C with row 0 selected.
    ''' </summary>
    Private Sub MoveListViewItem(ByRef lv As ListView, ByVal moveUp As Boolean)
        With lv
            Dim i As Integer
            Dim Value As String
            Dim idx As Integer = .SelectedIndices(0)

            If moveUp Then
                If idx = 0 Then Exit Sub
                ' The loop uses the selected row's subitem count and assumes the neighbouring row
                ' has the same number.
                For i = 0 To .Items(idx).SubItems.Count - 1
                    Value = .Items(idx - 1).SubItems(i).Text
                    .Items(idx - 1).SubItems(i).Text = .Items(idx).SubItems(i).Text
                    .Items(idx).SubItems(i).Text = Value
                Next
                .Items(idx - 1).Selected = True
                .Refresh()
                .Focus()
            Else
                If idx = (.Items.Count - 1) Then Exit Sub
                For i = 0 To .Items(idx).SubItems.Count - 1
                    Value = .Items(idx + 1).SubItems(i).Text
                    .Items(idx + 1).SubItems(i).Text = .Items(idx).SubItems(i).Text
                    .Items(idx).SubItems(i).Text = Value
                Next
                .Items(idx + 1).Selected = True
                .Refresh()
                .Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs just before the context menu opens. Up is disabled on the first row, down on the last,
    ''' and both when the selection is not exactly one row.
    ''' </summary>
    Private Sub ctmFavorites_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmFavorites.Popup
        If lvwFavorites.SelectedIndices.Count = 1 Then
            mnuMoveFavoriteUp.Enabled = lvwFavorites.SelectedIndices(0) > 0
            mnuFavoriteMoveDown.Enabled = Not (lvwFavorites.SelectedIndices(0) = lvwFavorites.Items.Count - 1)
        Else
            mnuMoveFavoriteUp.Enabled = False
            mnuFavoriteMoveDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only *.wav and *.mp3 files are listed. txtSound changes only on OK, which then runs
    ''' txtSound_TextChanged.
    ''' </summary>
    Private Sub btnBrowseSound_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseSound.Click
        Dim dlgBrowse As frmBrowseDialog = New frmBrowseDialog()
        Dim res As DialogResult

        dlgBrowse.FilesToDisplay.Clear()
        dlgBrowse.FilesToDisplay.Add("*.wav")
        dlgBrowse.FilesToDisplay.Add("*.mp3")
        dlgBrowse.Text = getString("select_file")

        res = dlgBrowse.ShowDialog()
        If res = DialogResult.OK Then
            txtSound.Text = dlgBrowse.SelectedFile
        End If
        dlgBrowse.Dispose()
    End Sub

    ''' <summary>
    ''' The play button is enabled only for a non-empty path to an existing file.
    ''' </summary>
    Private Sub txtSound_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSound.TextChanged
        If Not txtSound.Text = "" Then
            If Not System.IO.File.Exists(txtSound.Text) Then
                btnPlaySound.Enabled = False
            Else
                btnPlaySound.Enabled = True
            End If
        Else
            btnPlaySound.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' An empty or missing path does nothing; otherwise the file is played through spPlayer.
    ''' </summary>
    Private Sub btnPlaySound_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPlaySound.Click
        If Not txtSound.Text = "" Then
            If Not System.IO.File.Exists(txtSound.Text) Then
                'file not found
            Else
                spPlayer.Play(txtSound.Text)
            End If
        Else
            'no file chosen
        End If
    End Sub

    ''' <summary>
    ''' Compares the displayed text with the localized "none" rather than the index, so it depends
    ''' on the items added in Load.
    ''' </summary>
    Private Sub cboInterceptSMS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInterceptSMS.SelectedIndexChanged
        If cboInterceptSMS.Text.Equals(getString("none")) Then
            chkPlaySound.Enabled = False
            cboDisplayIncoming.Enabled = False
            txtSound.Enabled = False
            btnBrowseSound.Enabled = False
            btnPlaySound.Enabled = False
        Else
            chkPlaySound.Enabled = True
            cboDisplayIncoming.Enabled = True
            txtSound.Enabled = True
            btnBrowseSound.Enabled = True
            btnPlaySound.Enabled = Not (txtSound.Text = "") AndAlso File.Exists(txtSound.Text)
        End If
    End Sub

    ''' <summary>
    ''' The sound controls follow the checkbox; the play button also needs an existing file.
    ''' </summary>
    Private Sub chkPlaySound_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPlaySound.CheckStateChanged
        txtSound.Enabled = chkPlaySound.Checked
        btnBrowseSound.Enabled = chkPlaySound.Checked
        btnPlaySound.Enabled = chkPlaySound.Checked AndAlso Not (txtSound.Text = "") AndAlso File.Exists(txtSound.Text)
    End Sub
End Class
