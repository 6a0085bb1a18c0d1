<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccount
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuCancel = New System.Windows.Forms.MenuItem()
        Me.mnuSave = New System.Windows.Forms.MenuItem()
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.txtAccountName = New System.Windows.Forms.TextBox()
        Me.lblAccountSender = New System.Windows.Forms.Label()
        Me.txtAccountSender = New System.Windows.Forms.TextBox()
        Me.lblAccountLink = New System.Windows.Forms.Label()
        Me.txtAccountLink = New System.Windows.Forms.TextBox()
        Me.txtAccountPassword = New System.Windows.Forms.TextBox()
        Me.txtAccountUsername = New System.Windows.Forms.TextBox()
        Me.lblAccountPassword = New System.Windows.Forms.Label()
        Me.lblAccountUsername = New System.Windows.Forms.Label()
        Me.lblAccountDetails = New System.Windows.Forms.Label()
        Me.lblLine2 = New System.Windows.Forms.Label()
        Me.cboAccountLinks = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.mnuCancel)
        Me.mainMenu1.MenuItems.Add(Me.mnuSave)
        '
        'mnuCancel
        '
        Me.mnuCancel.Text = "Cancel"
        '
        'mnuSave
        '
        Me.mnuSave.Text = "Save"
        '
        'lblAccountName
        '
        Me.lblAccountName.Location = New System.Drawing.Point(3, 28)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(71, 20)
        Me.lblAccountName.Text = "Name:"
        '
        'txtAccountName
        '
        Me.txtAccountName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccountName.Location = New System.Drawing.Point(80, 28)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(157, 21)
        Me.txtAccountName.TabIndex = 0
        '
        'lblAccountSender
        '
        Me.lblAccountSender.Location = New System.Drawing.Point(3, 165)
        Me.lblAccountSender.Name = "lblAccountSender"
        Me.lblAccountSender.Size = New System.Drawing.Size(71, 20)
        Me.lblAccountSender.Text = "From:"
        '
        'txtAccountSender
        '
        Me.txtAccountSender.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccountSender.Location = New System.Drawing.Point(80, 164)
        Me.txtAccountSender.MaxLength = 32
        Me.txtAccountSender.Name = "txtAccountSender"
        Me.txtAccountSender.Size = New System.Drawing.Size(157, 21)
        Me.txtAccountSender.TabIndex = 5
        '
        'lblAccountLink
        '
        Me.lblAccountLink.Location = New System.Drawing.Point(3, 55)
        Me.lblAccountLink.Name = "lblAccountLink"
        Me.lblAccountLink.Size = New System.Drawing.Size(71, 20)
        Me.lblAccountLink.Text = "Link:"
        '
        'txtAccountLink
        '
        Me.txtAccountLink.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccountLink.Location = New System.Drawing.Point(80, 83)
        Me.txtAccountLink.Name = "txtAccountLink"
        Me.txtAccountLink.Size = New System.Drawing.Size(157, 21)
        Me.txtAccountLink.TabIndex = 2
        '
        'txtAccountPassword
        '
        Me.txtAccountPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccountPassword.Location = New System.Drawing.Point(80, 137)
        Me.txtAccountPassword.MaxLength = 32
        Me.txtAccountPassword.Name = "txtAccountPassword"
        Me.txtAccountPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtAccountPassword.Size = New System.Drawing.Size(157, 21)
        Me.txtAccountPassword.TabIndex = 4
        '
        'txtAccountUsername
        '
        Me.txtAccountUsername.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccountUsername.Location = New System.Drawing.Point(80, 110)
        Me.txtAccountUsername.MaxLength = 32
        Me.txtAccountUsername.Name = "txtAccountUsername"
        Me.txtAccountUsername.Size = New System.Drawing.Size(157, 21)
        Me.txtAccountUsername.TabIndex = 3
        '
        'lblAccountPassword
        '
        Me.lblAccountPassword.Location = New System.Drawing.Point(3, 137)
        Me.lblAccountPassword.Name = "lblAccountPassword"
        Me.lblAccountPassword.Size = New System.Drawing.Size(71, 20)
        Me.lblAccountPassword.Text = "Password:"
        '
        'lblAccountUsername
        '
        Me.lblAccountUsername.Location = New System.Drawing.Point(3, 110)
        Me.lblAccountUsername.Name = "lblAccountUsername"
        Me.lblAccountUsername.Size = New System.Drawing.Size(71, 20)
        Me.lblAccountUsername.Text = "Username:"
        '
        'lblAccountDetails
        '
        Me.lblAccountDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAccountDetails.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblAccountDetails.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblAccountDetails.Location = New System.Drawing.Point(3, 4)
        Me.lblAccountDetails.Name = "lblAccountDetails"
        Me.lblAccountDetails.Size = New System.Drawing.Size(234, 20)
        Me.lblAccountDetails.Text = "Add/Edit account"
        '
        'lblLine2
        '
        Me.lblLine2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLine2.BackColor = System.Drawing.SystemColors.Control
        Me.lblLine2.Location = New System.Drawing.Point(3, 24)
        Me.lblLine2.Name = "lblLine2"
        Me.lblLine2.Size = New System.Drawing.Size(234, 1)
        '
        'cboAccountLinks
        '
        Me.cboAccountLinks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboAccountLinks.Items.Add("")
        Me.cboAccountLinks.Items.Add("VoipBuster")
        Me.cboAccountLinks.Items.Add("VoipRaider")
        Me.cboAccountLinks.Items.Add("VoipStunt")
        Me.cboAccountLinks.Items.Add("Low Rate Voip")
        Me.cboAccountLinks.Items.Add("Voip Discount")
        Me.cboAccountLinks.Items.Add("Voip Cheap")
        Me.cboAccountLinks.Items.Add("Poivy")
        Me.cboAccountLinks.Items.Add("Internet Calls")
        Me.cboAccountLinks.Items.Add("Web Call Direct")
        Me.cboAccountLinks.Items.Add("NetAppel")
        Me.cboAccountLinks.Items.Add("Voip Wise")
        Me.cboAccountLinks.Location = New System.Drawing.Point(80, 55)
        Me.cboAccountLinks.Name = "cboAccountLinks"
        Me.cboAccountLinks.Size = New System.Drawing.Size(157, 22)
        Me.cboAccountLinks.TabIndex = 1
        '
        'frmAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.cboAccountLinks)
        Me.Controls.Add(Me.lblAccountDetails)
        Me.Controls.Add(Me.lblLine2)
        Me.Controls.Add(Me.lblAccountName)
        Me.Controls.Add(Me.txtAccountName)
        Me.Controls.Add(Me.lblAccountSender)
        Me.Controls.Add(Me.txtAccountSender)
        Me.Controls.Add(Me.lblAccountLink)
        Me.Controls.Add(Me.txtAccountLink)
        Me.Controls.Add(Me.txtAccountPassword)
        Me.Controls.Add(Me.txtAccountUsername)
        Me.Controls.Add(Me.lblAccountPassword)
        Me.Controls.Add(Me.lblAccountUsername)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmAccount"
        Me.Text = "frmAccount"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents txtAccountName As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountSender As System.Windows.Forms.Label
    Friend WithEvents txtAccountSender As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountLink As System.Windows.Forms.Label
    Friend WithEvents txtAccountLink As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountPassword As System.Windows.Forms.Label
    Friend WithEvents lblAccountUsername As System.Windows.Forms.Label
    Friend WithEvents lblAccountDetails As System.Windows.Forms.Label
    Friend WithEvents lblLine2 As System.Windows.Forms.Label
    Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents cboAccountLinks As System.Windows.Forms.ComboBox

End Class
