''' <summary>
''' Shows one message and reports the user's choice to the caller through Action and DialogResult.
''' The caller sets Message before the form loads; loading marks the message read and fills in the
''' sender, date and body. Reply, Forward, Cancel and Go to inbox each add the message to the inbox
''' store, but the blAdded flag limits this to one add per form instance. Delete only sets Action to
''' Close after the user confirms, and it never adds the message.
''' </summary>
Public Class frmViewMessage

    Private msgMessage As Message
    Private aAction As ActionEnum
    ''' <summary>
    ''' Becomes True after the first inbox Add, so later menu choices on the same form do not store
    ''' the message again.
    ''' </summary>
    Private blAdded As Boolean = False

    Public Enum ActionEnum
        None
        Reply
        Forward
        Close
    End Enum

    Public Property Message() As Message
        Get
            Return msgMessage
        End Get
        Set(ByVal value As Message)
            msgMessage = value
        End Set
    End Property

    Public ReadOnly Property Action() As ActionEnum
        Get
            Return aAction
        End Get
    End Property

    Private Sub ViewMessage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without a message the fields keep their initial text. Read is set on the shared message
        ' object, so the caller's reference sees the change.
        If Not msgMessage Is Nothing Then
            'Update message status
            msgMessage.Read = True

            If msgMessage.RecipientNr <> "" Then
                Me.txtFrom.Text = msgMessage.RecipientName & " (" & msgMessage.RecipientNr & ")"
            Else
                Me.txtFrom.Text = msgMessage.RecipientName
            End If
            Me.lblDate2.Text = msgMessage.DateTime.ToLongDateString & " " & msgMessage.DateTime.ToShortTimeString
            Me.txtMessage.Text = msgMessage.Body
        End If
    End Sub

    Private Sub mnuReply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReply.Click
        aAction = ActionEnum.Reply
        If blAdded = False Then
            ' getProvider reads the store_location setting and builds a new provider on every
            ' call.
            StoreProvider.getProvider(StoreProvider.Folder.Inbox).Add(msgMessage)
            blAdded = True
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub mnuForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuForward.Click
        aAction = ActionEnum.Forward
        If blAdded = False Then
            StoreProvider.getProvider(StoreProvider.Folder.Inbox).Add(msgMessage)
            blAdded = True
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Dim dr As DialogResult = MessageBox.Show(getString("confirm_delete_message"), getString("confirm"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        ' On No, neither Action nor DialogResult changes, so the form stays open.
        If dr = Windows.Forms.DialogResult.Yes Then
            aAction = ActionEnum.Close

            'Close message
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        If blAdded = False Then
            StoreProvider.getProvider(StoreProvider.Folder.Inbox).Add(msgMessage)
            blAdded = True
        End If
        aAction = ActionEnum.Close
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub mnuGoToInbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGoToInbox.Click
        ' DialogResult is not set here, so this form stays open after the folders dialog closes.
        Dim frm As New frmFolders

        If blAdded = False Then
            StoreProvider.getProvider(StoreProvider.Folder.Inbox).Add(msgMessage)
            blAdded = True
        End If

        'Show window
        frm.ShowDialog()
    End Sub
End Class
