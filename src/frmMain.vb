Imports System.Text.RegularExpressions
Imports Microsoft.WindowsCE.Forms
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.PocketOutlook.MessageInterception

''' <summary>
''' The main window: To (entries separated by ";", each a number or "Name (number)"), the account
''' to send with and the message; Send on the left key, the other windows under Menu.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = strApplicationName
        ' Settings are read here and again only when Options closes with OK, so changes saved
        ' anywhere else show up in this window only at those two points.
        ReadSettings()
    End Sub

    ''' <summary>
    ''' Reads what Options keeps for this window: the accounts, with the default one chosen, the
    ''' favorites, the keyboard and the autocomplete delay.
    ''' </summary>
    Private Sub ReadSettings()
        ' ReadSettings runs again after Options, so the list is emptied first; otherwise each
        ' account would be listed twice and the earlier selection would stay.
        cboAccount.Items.Clear()
        For Each accAccount As Account In modMain.Accounts.AccountList
            cboAccount.Items.Add(accAccount)
            ' When no account has the defaultaccount name, nothing is selected and Send stops with
            ' error_noaccountspecified; when several share it, the last one in the loop is
            ' selected.
            If accAccount.Name = Settings.getSetting("defaultaccount") Then cboAccount.SelectedItem = accAccount
        Next

        ' Each favorite's menu text is exactly what mnuFavorite_Click adds to To, so a favorite is
        ' stored in the same "number" or "Name (number)" form that Send parses.
        mnuFavorites.MenuItems.Clear()
        For Each strFavorite As String In modMain.Favorites.FavoriteList
            mnuFavorites.MenuItems.Add(New MenuItem(strFavorite, AddressOf mnuFavorite_Click))
        Next
        ' Only the exact value "1" shows the menu; any other value hides it.
        mnuFavorites.Visible = Settings.getSetting("favorites").Equals("1")

        ipKeyboard.Enabled = Settings.getSetting("displaysip").Equals("1")
        ' The timer needs at least one millisecond; an empty delay counts as 0.
        tmrAutoComplete.Interval = Math.Max(1, CInt(Val(Settings.getSetting("autocompletedelay"))))
    End Sub

    Private Sub mnuSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSend.Click
        ' No accounts at all and no account chosen are checked in that order, so each case gets
        ' its own message.
        If modMain.Accounts.AccountList.Count = 0 Then
            MessageBox.Show(getString("error_noaccounts"), strApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        If cboAccount.SelectedItem Is Nothing Then
            MessageBox.Show(getString("error_noaccountspecified"), strApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' Blank entries are passed over, but an empty To is refused as an entry of its own.
        Dim lstRecipients As New List(Of Recipient)
        ' For example, "0612; Ann (0698);" splits into "0612", " Ann (0698)" and "". The trailing
        ' blank is skipped because To as a whole is not blank.
        For Each strEntry As String In txtTo.Text.Split(";"c)
            If strEntry.Trim = "" AndAlso txtTo.Text.Trim <> "" Then Continue For
            Dim rcpEntry As Recipient = ParseRecipient(strEntry.Trim)
            ' The first invalid entry stops the send before any message is built, so nothing is
            ' queued and To and the text stay as typed.
            If rcpEntry.Number Is Nothing Then
                MessageBox.Show(String.Format(getString("error_invalidrecipient_message"), strEntry.Trim), getString("error_invalidrecipient"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            lstRecipients.Add(rcpEntry)
        Next

        ' Each recipient gets its own Message with the same body; Name is "" for an entry that was
        ' a bare number.
        Dim lstMessages As New List(Of Message)
        For Each rcpEntry As Recipient In lstRecipients
            Dim msgNew As New Message
            msgNew.RecipientName = rcpEntry.Name
            msgNew.RecipientNr = rcpEntry.Number
            msgNew.Body = txtMessage.Text
            lstMessages.Add(msgNew)
        Next

        Dim frmSend As New frmSendMessage
        frmSend.MessageQueue = lstMessages
        frmSend.Account = CType(cboAccount.SelectedItem, Account)
        ' To and the text are cleared only on OK, so a cancelled or failed send leaves them for
        ' another try. A form shown with ShowDialog is not disposed when it closes, hence the
        ' Dispose after it.
        If frmSend.ShowDialog() = DialogResult.OK Then
            txtTo.Text = ""
            txtMessage.Text = ""
        End If
        frmSend.Dispose()
    End Sub

    ''' <summary>
    ''' Reads "number" or "Name (number)". Number stays Nothing unless the number is an optional
    ''' "+" and digits; one that starts with a single 0 takes defaultcountrycode for that 0.
    ''' </summary>
    Private Function ParseRecipient(ByVal entry As String) As Recipient
        Dim rcpEntry As New Recipient
        Dim strNumber As String = entry
        rcpEntry.Name = ""
        ' "Ann (0612)" gives "Ann " and "0612". The first group is greedy, so "Ann (x) (0612)"
        ' still takes "0612". Text with no closing parenthesis at the end leaves the whole entry
        ' as the number and Name as "".
        Dim mtEntry As Match = Regex.Match(entry, "^(.*)\(([^()]*)\)$")
        If mtEntry.Success Then
            rcpEntry.Name = mtEntry.Groups(1).Value.Trim
            strNumber = mtEntry.Groups(2).Value.Trim
        End If
        ' Spaces, dashes or letters inside the number fail this test, for example "06 12", and the
        ' entry is then refused by mnuSend_Click.
        If Regex.IsMatch(strNumber, "^\+?\d+$") Then
            Dim strCountryCode As String = Settings.getSetting("defaultcountrycode")
            ' With defaultcountrycode "+44", "0612" becomes "+44612". "0012" and "+4412" stay as
            ' they are, and without a country code set the 0 is kept.
            If strNumber.StartsWith("0") AndAlso Not strNumber.StartsWith("00") AndAlso strCountryCode <> "" Then
                strNumber = strCountryCode & strNumber.Substring(1)
            End If
            rcpEntry.Number = strNumber
        End If
        Return rcpEntry
    End Function

    Private Sub mnuFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolders.Click
        If Settings.getSetting("store_password") <> "" Then
            Dim frmPass As New frmPassword
            frmPass.ValidPassword = Settings.getSetting("store_password")
            ' The result is kept before Dispose, and Cancel or a failed password leaves the
            ' folders closed.
            Dim drPassword As DialogResult = frmPass.ShowDialog()
            frmPass.Dispose()
            If drPassword <> DialogResult.OK Then Exit Sub
        End If

        Dim frmFold As New frmFolders
        If frmFold.ShowDialog() = DialogResult.OK Then
            ' Reply replaces all of To with the sender, and Forward replaces only the message
            ' text, keeping the recipients already typed.
            If frmFold.Action = frmFolders.ActionEnum.Reply Then
                txtTo.Text = SenderText(frmFold.SelectedMessage)
            ElseIf frmFold.Action = frmFolders.ActionEnum.Forward Then
                txtMessage.Text = frmFold.SelectedMessage.Body
            End If
        End If
        frmFold.Dispose()
    End Sub

    ''' <summary>
    ''' The sender as "Name (number)" when the message has a name of its own, else the number.
    ''' </summary>
    Private Function SenderText(ByVal msg As Message) As String
        ' Name "Ann" with number "0612" gives "Ann (0612)", which ParseRecipient reads back as
        ' that name and number. This lets a reply go straight through Send.
        If msg.RecipientName <> "" AndAlso Not msg.RecipientName.Equals(msg.RecipientNr) Then
            Return msg.RecipientName & " (" & msg.RecipientNr & ")"
        End If
        Return msg.RecipientNr
    End Function

    Private Sub mnuFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' When To is blank, the favorite replaces it, so no leading separator is left.
        If txtTo.Text.Trim = "" Then
            txtTo.Text = CType(sender, MenuItem).Text
        Else
            txtTo.Text &= "; " & CType(sender, MenuItem).Text
        End If
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        Dim frmOpt As New frmOptions
        If frmOpt.ShowDialog() = DialogResult.OK Then ReadSettings()
        frmOpt.Dispose()
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        Dim frmUpd As New frmUpdate
        frmUpd.ShowDialog()
        frmUpd.Dispose()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub txtTo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTo.TextChanged
        ' Turning the timer off and on restarts its countdown, so a completion is tried only once
        ' the delay passes without another keystroke.
        tmrAutoComplete.Enabled = False
        tmrAutoComplete.Enabled = True
    End Sub

    ''' <summary>
    ''' When the entry being typed begins a contact's name, completes it to "Name (mobile number)".
    ''' </summary>
    Private Sub tmrAutoComplete_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutoComplete.Tick
        ' The timer is stopped first because the completion below sets txtTo.Text, which restarts
        ' it. On that next tick the entry is "Ann (0698)", which no name starts with, so nothing
        ' changes again.
        tmrAutoComplete.Enabled = False
        ' With no ";" LastIndexOf gives -1, so intStart is 0 and the whole text is the entry. In
        ' "0612; An" intStart is 5 and the entry is "An".
        Dim intStart As Integer = txtTo.Text.LastIndexOf(";"c) + 1
        Dim strEntry As String = txtTo.Text.Substring(intStart).Trim
        If strEntry = "" Then Exit Sub
        For Each conContact As Contact In OutlookContacts
            If conContact.MobileTelephoneNumber <> "" AndAlso conContact.FileAs.StartsWith(strEntry, StringComparison.CurrentCultureIgnoreCase) Then
                ' Only the last entry is rewritten, and one space is put back after its ";":
                ' "0612; An" becomes "0612; Ann (0698)". The first matching contact with a mobile
                ' number wins.
                txtTo.Text = txtTo.Text.Substring(0, intStart) & IIf(intStart > 0, " ", "") & conContact.FileAs & " (" & conContact.MobileTelephoneNumber & ")"
                ' The caret goes to the end so typing continues after the completed entry.
                txtTo.SelectionStart = txtTo.Text.Length
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' An SMS that the phone's interceptor hands over (the -received start): plays incoming_sound
    ''' when incoming_notify is set, then shows it or stores it in the Inbox as incoming_display says.
    ''' </summary>
    Friend Sub MessageReceived(ByVal sender As Object, ByVal e As MessageInterceptorEventArgs)
        ' The sender goes into the Recipient fields because SenderText and the Inbox read the
        ' other party from them. Read is False so it counts as unread.
        Dim msgIncoming As New Message
        msgIncoming.RecipientNr = e.Message.From.Address
        msgIncoming.RecipientName = e.Message.From.Name
        msgIncoming.Body = e.Message.Body
        msgIncoming.DateTime = e.Message.Received
        msgIncoming.Read = False

        ' The sound plays before and apart from the display choice below.
        If Settings.getSetting("incoming_notify").Equals("1") Then
            Dim spPlayer As New SoundPlayer
            spPlayer.Play(Settings.getSetting("incoming_sound"))
        End If

        ' Any value that is neither ViewMessage nor Notification falls to Case Else, which stores
        ' the message straight in the Inbox.
        Select Case CType(Val(Settings.getSetting("incoming_display")), IncomingActionEnum)
            Case IncomingActionEnum.ViewMessage
                ViewMessage(msgIncoming)
            Case IncomingActionEnum.Notification
                Dim ntfMessage As New Notification
                ntfMessage.Caption = getString("notification_newmessage_title")
                ' The sender and body are HTML-encoded because Text is HTML, so a "<" in an SMS
                ' shows as text. The hrefs view, dismiss and delete are the responses handled
                ' below.
                ntfMessage.Text = String.Format(getString("notification_newmessage_descr"), Net.WebUtility.HtmlEncode(SenderText(msgIncoming)), Net.WebUtility.HtmlEncode(msgIncoming.Body)) & _
                    "<br><br>" & getString("notification_newmessage_whattodo") & "<br>" & _
                    "<a href=""view"">" & getString("notification_viewmessage") & "</a> " & _
                    "<a href=""dismiss"">" & getString("notification_dismiss") & "</a> " & _
                    "<a href=""delete"">" & getString("notification_delete") & "</a>"
                ' The handler captures this notification and this message, so several bubbles each
                ' act on their own SMS. "delete" only hides the bubble, and the message is stored
                ' nowhere.
                AddHandler ntfMessage.ResponseSubmitted, _
                    Sub(s As Object, r As ResponseSubmittedEventArgs)
                        ' Hiding comes first so the bubble is gone before ViewMessage opens its
                        ' modal window.
                        ntfMessage.Visible = False
                        If r.Response = "view" Then
                            ViewMessage(msgIncoming)
                        ElseIf r.Response = "dismiss" Then
                            StoreProvider.getProvider(StoreProvider.Folder.Inbox).Add(msgIncoming)
                        End If
                    End Sub
                ' The handler is attached before the bubble is shown, so no response can come in
                ' unhandled.
                ntfMessage.Visible = True
            Case Else
                StoreProvider.getProvider(StoreProvider.Folder.Inbox).Add(msgIncoming)
        End Select
    End Sub

    ''' <summary>
    ''' frmViewMessage stores the message in the Inbox itself; its Reply and Forward come here.
    ''' </summary>
    Private Sub ViewMessage(ByVal msg As Message)
        Dim frmView As New frmViewMessage
        frmView.Message = msg
        ' As in mnuFolders_Click, Reply fills To with the sender and Forward fills the text, but
        ' only when the view closes with OK.
        If frmView.ShowDialog() = DialogResult.OK Then
            If frmView.Action = frmViewMessage.ActionEnum.Reply Then
                txtTo.Text = SenderText(msg)
            ElseIf frmView.Action = frmViewMessage.ActionEnum.Forward Then
                txtMessage.Text = msg.Body
            End If
        End If
        frmView.Dispose()
    End Sub
End Class
