''' <summary>
''' Edits one Account as a dialog. The caller sets Account before showing the form, and Load copies
''' its five fields into the text boxes. Save, once every box is non-blank, builds a new Account
''' from the boxes and sets the OK result so the caller can read Account back. Cancel sets the
''' Cancel result and leaves the property as it was. Picking a provider in the combo box only fills
''' the link box, which the user can still edit.
''' </summary>
Public Class frmAccount

#Region "Account object"
    ''' <summary>
    ''' Starts as an empty Account so Load has something to read when the caller never sets the
    ''' property. Save replaces it rather than editing it, so an object the caller passed in keeps
    ''' its old values.
    ''' </summary>
    Private accAccount As New Account
    Public Property Account() As Account
        Get
            Return accAccount
        End Get
        Set(ByVal value As Account)
            accAccount = value
        End Set
    End Property
#End Region

#Region "Form functions"


    ''' <summary>
    ''' Runs each time the form is activated, not only on first show, so focus goes back to the name
    ''' box whenever the user returns to this form.
    ''' </summary>
    Private Sub frmAccount_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtAccountName.Focus()
    End Sub

    Private Sub frmAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtAccountLink.Text = accAccount.Link
        txtAccountName.Text = accAccount.Name
        txtAccountUsername.Text = accAccount.Username
        txtAccountPassword.Text = accAccount.Password
        txtAccountSender.Text = accAccount.Sender
    End Sub

    ''' <summary>
    ''' If validation fails, the dialog stays open and the typed values are kept. On success,
    ''' setting DialogResult ends the modal dialog.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If IsValid() = True Then
            accAccount = New Account
            accAccount.Link = txtAccountLink.Text
            accAccount.Name = txtAccountName.Text
            accAccount.Username = txtAccountUsername.Text
            accAccount.Password = txtAccountPassword.Text
            accAccount.Sender = txtAccountSender.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show(getString("validate_fillallfields"), getString("addedit_account"), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Matching ignores case because the text is lowered first. A blank choice clears the link, and
    ''' an entry matching none of the names leaves the current link untouched.
    ''' </summary>
    Private Sub cboAccountLinks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAccountLinks.SelectedIndexChanged
        Dim strLink As String = cboAccountLinks.Text.ToLower
        If strLink = "" Then
            txtAccountLink.Text = ""
        ElseIf strLink = "voipbuster" Then
            txtAccountLink.Text = "https://myaccount.voipbuster.com/clx/sendsms.php"
        ElseIf strLink = "voipraider" Then
            txtAccountLink.Text = "https://myaccount.voipraider.com/clx/sendsms.php"
        ElseIf strLink = "voipstunt" Then
            txtAccountLink.Text = "https://myaccount.voipstunt.com/clx/sendsms.php"
        ElseIf strLink = "low rate voip" Then
            txtAccountLink.Text = "https://myaccount.lowratevoip.com/clx/sendsms.php"
        ElseIf strLink = "sms discount" Then
            txtAccountLink.Text = "https://myaccount.smsdiscount.com/clx/sendsms.php"
        ElseIf strLink = "netappel" Then
            txtAccountLink.Text = "https://myaccount.netappel.fr/clx/sendsms.php"
        ElseIf strLink = "voip discount" Then
            txtAccountLink.Text = "https://myaccount.voipdiscount.com/clx/sendsms.php"
        ElseIf strLink = "voip cheap" Then
            txtAccountLink.Text = "https://myaccount.voipcheap.com/clx/sendsms.php"
        ElseIf strLink = "poivy" Then
            txtAccountLink.Text = "https://myaccount.poivy.com/clx/sendsms.php"
        ElseIf strLink = "internet calls" Then
            txtAccountLink.Text = "https://myaccount.internetcalls.com/clx/sendsms.php"
        ElseIf strLink = "voip wise" Then
            txtAccountLink.Text = "https://myaccount.voipwise.com/clx/sendsms.php"
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Trims before comparing, so a box holding only spaces counts as empty; for example, a
    ''' password of three spaces fails. mnuSave_Click still saves the untrimmed text.
    ''' </summary>
    Private Function IsValid() As Boolean
        Return Not (txtAccountLink.Text.Trim = "" OrElse _
                    txtAccountName.Text.Trim = "" OrElse _
                    txtAccountUsername.Text.Trim = "" OrElse _
                    txtAccountPassword.Text.Trim = "" OrElse _
                    txtAccountSender.Text.Trim = "")
    End Function
End Class
