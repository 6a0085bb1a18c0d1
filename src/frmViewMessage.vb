Public Class frmViewMessage
    Inherits System.Windows.Forms.Form
    Private msgMessage As Message

    ''' <summary>
    ''' Setting Message refreshes the controls at once, so the form's controls must already exist.
    ''' Setting Nothing throws in UpdateMessage.
    ''' </summary>
    Public Property Message() As Message
        Get
            Return Me.msgMessage
        End Get
        Set(ByVal value As Message)
            Me.msgMessage = value
            Me.UpdateMessage()
        End Set
    End Property


    Private Sub UpdateMessage()
        ' Only the number is shown here, even when the message has a recipient name.
        lblNr.Text = msgMessage.RecipientNr
        lblDate.Text = msgMessage.DateTime.ToString("d") + ", " + msgMessage.DateTime.ToString("t")
        Me.txtMsg.Text = msgMessage.Body
    End Sub

End Class
