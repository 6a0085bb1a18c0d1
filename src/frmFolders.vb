Imports System.ComponentModel

''' <summary>
''' Form that lists the messages of one folder at a time, either Inbox or SentItems. It loads each
''' folder on a background worker and keeps deletes and read-flag changes in memory, writing them
''' back through the folder's provider before a switch, empty, import/export or close.
''' </summary>
Public Class frmFolders
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Value the caller reads through Action once the dialog has closed; only the reply and forward
    ''' handlers set it to something other than None.
    ''' </summary>
    Public Enum ActionEnum
        None
        Reply
        Forward
    End Enum

    ''' <summary>
    ''' Messages of the current folder, replaced on every load; each list view row's Tag holds one
    ''' of these objects, which is how delete and the read flags find the matching list entry.
    ''' </summary>
    Private lstMessages As List(Of Message)
    ''' <summary>
    ''' Folder whose provider loads and saves lstMessages; pending edits are saved before this
    ''' changes, so they reach the folder they were made in.
    ''' </summary>
    Private fSelectedFolder As StoreProvider.Folder = Nothing
    Private msgSelected As Message = Nothing
    Private aCurrentAction As ActionEnum = ActionEnum.None
    Private WithEvents bgwInitialize As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' False after any in-memory edit (delete, mark read or unread) until a reload; while False,
    ''' switching folder, emptying, import/export and closing first save lstMessages to the current
    ''' folder.
    ''' </summary>
    Private blSynced As Boolean = True

    Public ReadOnly Property Action As ActionEnum
        Get
            Return Me.aCurrentAction
        End Get
    End Property

    Public ReadOnly Property SelectedMessage As Message
        Get
            Return Me.msgSelected
        End Get
    End Property

#Region " SMS List Handling "

    ' =========================
    ' EVENTS
    ' =========================

    Private Sub frmFolders_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form always opens on the Inbox.
        Me.fSelectedFolder = StoreProvider.Folder.Inbox
        Me.Text = getString("folders_inbox")
        Me.ipKeyboard.Enabled = False

        Me.Initialize()

    End Sub

    ' =========================
    ' METHODS
    ' =========================

    Private Sub Initialize()

        ' Rows of the previous folder are removed at once so they are not shown while the new
        ' folder loads; the wait cursor is reset when loading completes.
        Me.lvwMessages.Items.Clear()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' A load still running, as after a quick switch of folder, finishes first.
        Do While Me.bgwInitialize.IsBusy
            Application.DoEvents()
        Loop
        ' RunWorkerAsync raises an error if the worker is still busy, which the wait loop above
        ' prevents.
        Me.bgwInitialize.RunWorkerAsync()


    End Sub

    ' =========================
    ' BACKGROUND WORKER
    ' =========================

    Private Sub bgwInitialize_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwInitialize.DoWork

        ' Loads and sorts into the shared field without touching any control; the completion
        ' handler then builds the rows from that field.
        Me.lstMessages = StoreProvider.getProvider(Me.fSelectedFolder).Load()
        Me.lstMessages.Sort(New MessageSort)

    End Sub

    ''' <summary>
    ''' Builds one row per loaded message, selects the first row, sizes the columns and sets the
    ''' status text.
    ''' </summary>
    Private Sub bgwInitialize_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwInitialize.RunWorkerCompleted

        Try

            ' The freshly loaded list matches the store, so there is nothing to save yet.
            Me.blSynced = True

            ' When no list was loaded, an error box is shown instead of rows.
            If Not Me.lstMessages Is Nothing Then

                Me.lvwMessages.BeginUpdate()
                Me.lvwMessages.Items.Clear()

                Dim lviItem As ListViewItem

                For Each msgMessage As Message In Me.lstMessages

                    ' First column is the short date and short time in the current culture, joined
                    ' by a space.
                    lviItem = New ListViewItem(msgMessage.DateTime.ToString("d") + " " + msgMessage.DateTime.ToString("t"))

                    ' Second column shows name and number when both exist and differ, e.g. name
                    ' "Home" and number "555" give "Home (555)"; otherwise only the number.
                    If msgMessage.RecipientName <> "" AndAlso Not msgMessage.RecipientName.Equals(msgMessage.RecipientNr) Then
                        lviItem.SubItems.Add(msgMessage.RecipientName + " (" + msgMessage.RecipientNr + ")")
                    Else
                        lviItem.SubItems.Add(msgMessage.RecipientNr)
                    End If

                    lviItem.Tag = msgMessage
                    ' Image 0 marks a read message and 1 an unread one; the mark read and mark
                    ' unread handlers use the same indices.
                    If (msgMessage.Read) Then
                        lviItem.ImageIndex = 0
                    Else
                        lviItem.ImageIndex = 1
                    End If

                    Me.lvwMessages.Items.Add(lviItem)

                Next

                Me.lvwMessages.EndUpdate()

                ' Selecting the first row raises SelectedIndexChanged, which shows its body and
                ' enables delete.
                If Me.lvwMessages.Items.Count > 0 Then Me.lvwMessages.Items(0).Selected = True
                Me.mnuDeleteItem.Enabled = (Me.lvwMessages.SelectedIndices.Count = 1)
                Me.mnuEmptySentItems.Enabled = Me.fSelectedFolder <> StoreProvider.Folder.SentItems OrElse Me.lvwMessages.Items.Count > 0

            Else
                MessageBox.Show(modMain.getString("error_couldnotloadmessages"), modMain.strApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If

            ' Change cursor to default
            Cursor.Current = Cursors.Default

            If Me.lvwMessages.Items.Count > 0 Then

                ' A width of -1 sizes each column to its longest item; with no rows the columns
                ' fall back to a fixed 100.
                Me.lvwMessages.Columns(0).Width = -1
                Me.lvwMessages.Columns(1).Width = -1

            Else

                Me.lvwMessages.Columns(0).Width = 100
                Me.lvwMessages.Columns(1).Width = 100

            End If

            ' The item count is passed as the format argument of the folder's status string.
            Select Case Me.fSelectedFolder

                Case StoreProvider.Folder.Inbox

                    Me.sbStatus.Text = String.Format(getString("folders_inbox_messages"), Me.lvwMessages.Items.Count.ToString)

                Case StoreProvider.Folder.SentItems

                    Me.sbStatus.Text = String.Format(getString("folders_sentitems_messages"), Me.lvwMessages.Items.Count.ToString)

            End Select

        Catch ex As Exception
            ' Any failure while filling the view is shown as the raw exception text.
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ' =========================
    ' EVENTS
    ' =========================

    Private Sub mnuMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMenu.Popup

        ' Mark, reply and forward are offered only for a single selected row, and only the read
        ' toggle that would change the message's current state is enabled.
        If (Me.lvwMessages.SelectedIndices.Count = 1) Then

            Dim msgMessage As Message = DirectCast(Me.lvwMessages.Items(Me.lvwMessages.SelectedIndices(0)).Tag, Message)
            Me.mnuMarkRead1.Enabled = Not msgMessage.Read
            Me.mnuMarkUnread1.Enabled = msgMessage.Read
            Me.mnuReply1.Enabled = True
            Me.mnuForward1.Enabled = True

        Else

            Me.mnuMarkRead1.Enabled = False
            Me.mnuMarkUnread1.Enabled = False
            Me.mnuReply1.Enabled = False
            Me.mnuForward1.Enabled = False

        End If

    End Sub

    Private Sub mnuGoToInbox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGoToInbox.Click

        ' Saving comes before fSelectedFolder changes, so pending edits go to the folder being
        ' left.
        If Me.blSynced = False Then StoreProvider.getProvider(Me.fSelectedFolder).Save(Me.lstMessages)
        Me.mnuGoToSentItems.Checked = False
        Me.mnuGoToInbox.Checked = True
        Me.fSelectedFolder = StoreProvider.Folder.Inbox
        Me.Text = getString("folders_inbox")
        Me.Initialize()

    End Sub

    Private Sub mnuGoToSentItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGoToSentItems.Click

        If Me.blSynced = False Then StoreProvider.getProvider(Me.fSelectedFolder).Save(Me.lstMessages)
        Me.mnuGoToSentItems.Checked = True
        Me.mnuGoToInbox.Checked = False
        Me.fSelectedFolder = StoreProvider.Folder.SentItems
        Me.Text = getString("folders_sentitems")
        Me.Initialize()

    End Sub

    ''' <summary>
    ''' Records the action and the chosen message, then setting DialogResult closes the dialog; the
    ''' caller reads Action and SelectedMessage.
    ''' </summary>
    Private Sub mnuReply1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReply1.Click

        If (Me.lvwMessages.SelectedIndices.Count = 1) Then

            Me.aCurrentAction = ActionEnum.Reply
            Me.msgSelected = DirectCast(Me.lvwMessages.Items(Me.lvwMessages.SelectedIndices(0)).Tag, Message)
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub

    ''' <summary>
    ''' Same handling as mnuReply1_Click.
    ''' </summary>
    Private Sub mnuReply2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReply2.Click

        If (Me.lvwMessages.SelectedIndices.Count = 1) Then

            Me.aCurrentAction = ActionEnum.Reply
            Me.msgSelected = DirectCast(Me.lvwMessages.Items(Me.lvwMessages.SelectedIndices(0)).Tag, Message)
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub

    Private Sub mnuForward1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuForward1.Click

        If (Me.lvwMessages.SelectedIndices.Count = 1) Then

            Me.aCurrentAction = ActionEnum.Forward
            Me.msgSelected = DirectCast(Me.lvwMessages.Items(Me.lvwMessages.SelectedIndices(0)).Tag, Message)
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub

    ''' <summary>
    ''' Same handling as mnuForward1_Click.
    ''' </summary>
    Private Sub mnuForward2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuForward2.Click

        If (Me.lvwMessages.SelectedIndices.Count = 1) Then

            Me.aCurrentAction = ActionEnum.Forward
            Me.msgSelected = DirectCast(Me.lvwMessages.Items(Me.lvwMessages.SelectedIndices(0)).Tag, Message)
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub

    Private Sub mnuDeleteItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteItem.Click, mnuDeleteItem2.Click

        ' Delete the selected message.
        If (Me.lvwMessages.SelectedIndices.Count = 1) Then
            ' No is the default button, so an accidental confirm keeps the message.
            Dim drAnswer As DialogResult = MessageBox.Show(getString("confirm_delete_message"), getString("confirm"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If (drAnswer = Windows.Forms.DialogResult.Yes) Then
                ' The message is taken from the row's Tag while the row still exists, then the row
                ' is removed at that same selected index.
                Me.lstMessages.Remove(DirectCast(Me.lvwMessages.Items(Me.lvwMessages.SelectedIndices(0)).Tag, Message))
                Me.lvwMessages.Items.RemoveAt(Me.lvwMessages.SelectedIndices(0))
                ' The store is not changed here; the deletion is written at the next save.
                Me.blSynced = False
            End If
        End If

    End Sub

    Private Sub mnuEmptyInbox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEmptyInbox.Click

        Dim drAnswer As DialogResult = MessageBox.Show(getString("confirm_delete_all"), getString("confirm"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If drAnswer = Windows.Forms.DialogResult.Yes Then

            ' Pending edits are saved first, then the Inbox store is cleared whichever folder is
            ' shown; the view reloads only when Clear returns True.
            If Me.blSynced = False Then StoreProvider.getProvider(Me.fSelectedFolder).Save(Me.lstMessages)
            If (StoreProvider.getProvider(StoreProvider.Folder.Inbox).Clear) Then Me.Initialize()

        End If

    End Sub

    Private Sub mnuEmptySentItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEmptySentItems.Click

        Dim drAnswer As DialogResult = MessageBox.Show(getString("confirm_delete_all"), getString("confirm"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If drAnswer = Windows.Forms.DialogResult.Yes Then

            If Me.blSynced = False Then StoreProvider.getProvider(Me.fSelectedFolder).Save(Me.lstMessages)
            ' Same as emptying the Inbox, for the SentItems store.
            If (StoreProvider.getProvider(StoreProvider.Folder.SentItems).Clear) Then Me.Initialize()

        End If

    End Sub

    Private Sub mnuImportExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImportExport.Click

        ' Saving first lets the import/export form work on the current state; the reload
        ' afterwards picks up what it changed.
        If Me.blSynced = False Then StoreProvider.getProvider(Me.fSelectedFolder).Save(Me.lstMessages)
        Dim frmImportExport As New frmImportExport
        frmImportExport.ShowDialog()

        ' Refresh.
        Me.Initialize()

        frmImportExport.Dispose()

    End Sub

    Private Sub mnuMarkRead1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkRead1.Click

        If Me.lvwMessages.SelectedIndices.Count = 1 Then

            Dim msgMessage As Message = DirectCast(Me.lvwMessages.Items(Me.lvwMessages.SelectedIndices(0)).Tag, Message)
            ' IndexOf locates the list entry matching the row's Tag and its Read flag is changed;
            ' the row's icon is updated to match.
            Me.lstMessages(Me.lstMessages.IndexOf(msgMessage)).Read = True
            Me.lvwMessages.Items(Me.lvwMessages.SelectedIndices(0)).ImageIndex = 0
            Me.blSynced = False

        End If

    End Sub

    Private Sub mnuMarkUnread1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkUnread1.Click

        If Me.lvwMessages.SelectedIndices.Count = 1 Then

            Dim msgMessage As Message = DirectCast(Me.lvwMessages.Items(Me.lvwMessages.SelectedIndices(0)).Tag, Message)
            Me.lstMessages(Me.lstMessages.IndexOf(msgMessage)).Read = False
            ' Icon 1 is the unread icon used when the rows are built.
            Me.lvwMessages.Items(Me.lvwMessages.SelectedIndices(0)).ImageIndex = 1
            Me.blSynced = False

        End If

    End Sub

    Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click

        ' Closing with Cancel leaves Action as it was, None on a fresh form.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub lvwMessages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwMessages.SelectedIndexChanged

        ' The message body is shown only for a single selection; otherwise the text box is
        ' cleared.
        If Me.lvwMessages.SelectedIndices.Count = 1 Then

            Me.txtMessage.Text = DirectCast(Me.lvwMessages.Items(Me.lvwMessages.SelectedIndices(0)).Tag, Message).Body

        Else

            Me.txtMessage.Text = ""

        End If

        ' Delete tracks the selection, as after a load.
        Me.mnuDeleteItem.Enabled = (Me.lvwMessages.SelectedIndices.Count = 1)

    End Sub

    Private Sub frmFolders_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Pending edits are saved on every close, including the close caused by reply or forward.
        If Me.blSynced = False Then StoreProvider.getProvider(Me.fSelectedFolder).Save(Me.lstMessages)

    End Sub

#End Region

End Class
