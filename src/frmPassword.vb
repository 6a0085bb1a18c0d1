''' <summary>
''' Modal prompt that closes with OK only when the typed text matches the password set through
''' ValidPassword, and shows an error and stays open on a mismatch.
''' </summary>
Public Class frmPassword
    Dim strPassword As String


    Public Property ValidPassword() As String
        Get
            Return strPassword
        End Get
        Set(ByVal Value As String)
            strPassword = Value
        End Set
    End Property

    Private Sub mnuOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOk.Click
        ' Equals is ordinal and case-sensitive, and if no password was set, nothing typed can
        ' match.
        If txtPassword.Text.Equals(strPassword) Then
            Me.DialogResult = DialogResult.OK
        Else
            MessageBox.Show(getString("folders_passwordinvalid"), getString("folders_password"), _
            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If

    End Sub
    
    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
