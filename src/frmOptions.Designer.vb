<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
    Private mnuMain As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuCancel = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.lblSettings = New System.Windows.Forms.Label
        Me.lblLine3 = New System.Windows.Forms.Label
        Me.tcSettings = New System.Windows.Forms.TabControl
        Me.tbpApplicationSettings = New System.Windows.Forms.TabPage
        Me.chkDisplaySip = New System.Windows.Forms.CheckBox
        Me.lblMilliseconds = New System.Windows.Forms.Label
        Me.nudAutoCompleteDelay = New System.Windows.Forms.NumericUpDown
        Me.lblAutoCompleteDelay = New System.Windows.Forms.Label
        Me.txtDefaultCountryCode = New System.Windows.Forms.TextBox
        Me.lblDefaultCountryCode = New System.Windows.Forms.Label
        Me.cboLanguage = New System.Windows.Forms.ComboBox
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.tbpStorage = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblFoldersPasswordConfirm = New System.Windows.Forms.Label
        Me.txtFoldersPassword2 = New System.Windows.Forms.TextBox
        Me.txtFoldersPassword1 = New System.Windows.Forms.TextBox
        Me.lblFoldersPassword = New System.Windows.Forms.Label
        Me.lblStoreMessages = New System.Windows.Forms.Label
        Me.cboStoreMessages = New System.Windows.Forms.ComboBox
        Me.tbpIncoming = New System.Windows.Forms.TabPage
        Me.cboDisplayIncoming = New System.Windows.Forms.ComboBox
        Me.lblDisplayIncoming = New System.Windows.Forms.Label
        Me.btnPlaySound = New System.Windows.Forms.Button
        Me.txtSound = New System.Windows.Forms.TextBox
        Me.btnBrowseSound = New System.Windows.Forms.Button
        Me.chkPlaySound = New System.Windows.Forms.CheckBox
        Me.lblIncomingTitle = New System.Windows.Forms.Label
        Me.lblLine4 = New System.Windows.Forms.Label
        Me.cboInterceptSMS = New System.Windows.Forms.ComboBox
        Me.lblIncomingSMS = New System.Windows.Forms.Label
        Me.tbpVoipAccounts = New System.Windows.Forms.TabPage
        Me.lvwAccounts = New System.Windows.Forms.ListView
        Me.colAccountName = New System.Windows.Forms.ColumnHeader
        Me.colDefault = New System.Windows.Forms.ColumnHeader
        Me.ctmAccounts = New System.Windows.Forms.ContextMenu
        Me.mnuAddAccount = New System.Windows.Forms.MenuItem
        Me.mnuEditAccount = New System.Windows.Forms.MenuItem
        Me.mnuDeleteAccount = New System.Windows.Forms.MenuItem
        Me.mnuSep02 = New System.Windows.Forms.MenuItem
        Me.mnuDefaultAccount = New System.Windows.Forms.MenuItem
        Me.lblAccounts = New System.Windows.Forms.Label
        Me.lblLine1 = New System.Windows.Forms.Label
        Me.tbpFavorites = New System.Windows.Forms.TabPage
        Me.pnlFavorites = New System.Windows.Forms.Panel
        Me.btnAddFavorite = New System.Windows.Forms.Button
        Me.lvwFavorites = New System.Windows.Forms.ListView
        Me.colFavorite = New System.Windows.Forms.ColumnHeader
        Me.ctmFavorites = New System.Windows.Forms.ContextMenu
        Me.mnuMoveFavoriteUp = New System.Windows.Forms.MenuItem
        Me.mnuFavoriteMoveDown = New System.Windows.Forms.MenuItem
        Me.mnuSep01 = New System.Windows.Forms.MenuItem
        Me.mnuDeleteFavorite = New System.Windows.Forms.MenuItem
        Me.cboFavoriteContacts = New System.Windows.Forms.ComboBox
        Me.lblFavorites = New System.Windows.Forms.Label
        Me.lblLine2 = New System.Windows.Forms.Label
        Me.chkFavorites = New System.Windows.Forms.CheckBox
        Me.ipKeyboard = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.tcSettings.SuspendLayout()
        Me.tbpApplicationSettings.SuspendLayout()
        Me.tbpStorage.SuspendLayout()
        Me.tbpIncoming.SuspendLayout()
        Me.tbpVoipAccounts.SuspendLayout()
        Me.tbpFavorites.SuspendLayout()
        Me.pnlFavorites.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.mnuCancel)
        Me.mnuMain.MenuItems.Add(Me.mnuSave)
        '
        'mnuCancel
        '
        Me.mnuCancel.Text = "Cancel"
        '
        'mnuSave
        '
        Me.mnuSave.Text = "Save"
        '
        'lblSettings
        '
        Me.lblSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSettings.BackColor = System.Drawing.Color.Transparent
        Me.lblSettings.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblSettings.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblSettings.Location = New System.Drawing.Point(3, 4)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.Size = New System.Drawing.Size(228, 20)
        Me.lblSettings.Text = "Application settings"
        '
        'lblLine3
        '
        Me.lblLine3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLine3.BackColor = System.Drawing.SystemColors.Control
        Me.lblLine3.Location = New System.Drawing.Point(3, 24)
        Me.lblLine3.Name = "lblLine3"
        Me.lblLine3.Size = New System.Drawing.Size(234, 1)
        '
        'tcSettings
        '
        Me.tcSettings.Controls.Add(Me.tbpApplicationSettings)
        Me.tcSettings.Controls.Add(Me.tbpStorage)
        Me.tcSettings.Controls.Add(Me.tbpIncoming)
        Me.tcSettings.Controls.Add(Me.tbpVoipAccounts)
        Me.tcSettings.Controls.Add(Me.tbpFavorites)
        Me.tcSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcSettings.Location = New System.Drawing.Point(0, 0)
        Me.tcSettings.Name = "tcSettings"
        Me.tcSettings.SelectedIndex = 0
        Me.tcSettings.Size = New System.Drawing.Size(240, 268)
        Me.tcSettings.TabIndex = 0
        '
        'tbpApplicationSettings
        '
        Me.tbpApplicationSettings.Controls.Add(Me.chkDisplaySip)
        Me.tbpApplicationSettings.Controls.Add(Me.lblMilliseconds)
        Me.tbpApplicationSettings.Controls.Add(Me.nudAutoCompleteDelay)
        Me.tbpApplicationSettings.Controls.Add(Me.lblAutoCompleteDelay)
        Me.tbpApplicationSettings.Controls.Add(Me.txtDefaultCountryCode)
        Me.tbpApplicationSettings.Controls.Add(Me.lblDefaultCountryCode)
        Me.tbpApplicationSettings.Controls.Add(Me.cboLanguage)
        Me.tbpApplicationSettings.Controls.Add(Me.lblLanguage)
        Me.tbpApplicationSettings.Controls.Add(Me.lblSettings)
        Me.tbpApplicationSettings.Controls.Add(Me.lblLine3)
        Me.tbpApplicationSettings.Location = New System.Drawing.Point(0, 0)
        Me.tbpApplicationSettings.Name = "tbpApplicationSettings"
        Me.tbpApplicationSettings.Size = New System.Drawing.Size(240, 245)
        Me.tbpApplicationSettings.Text = "Application settings"
        '
        'chkDisplaySip
        '
        Me.chkDisplaySip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDisplaySip.Location = New System.Drawing.Point(3, 108)
        Me.chkDisplaySip.Name = "chkDisplaySip"
        Me.chkDisplaySip.Size = New System.Drawing.Size(234, 20)
        Me.chkDisplaySip.TabIndex = 27
        Me.chkDisplaySip.Text = "Display SIP (keyboard) on start"
        '
        'lblMilliseconds
        '
        Me.lblMilliseconds.Location = New System.Drawing.Point(201, 30)
        Me.lblMilliseconds.Name = "lblMilliseconds"
        Me.lblMilliseconds.Size = New System.Drawing.Size(36, 20)
        Me.lblMilliseconds.Text = "ms."
        '
        'nudAutoCompleteDelay
        '
        Me.nudAutoCompleteDelay.Location = New System.Drawing.Point(128, 28)
        Me.nudAutoCompleteDelay.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudAutoCompleteDelay.Name = "nudAutoCompleteDelay"
        Me.nudAutoCompleteDelay.Size = New System.Drawing.Size(69, 22)
        Me.nudAutoCompleteDelay.TabIndex = 20
        '
        'lblAutoCompleteDelay
        '
        Me.lblAutoCompleteDelay.Location = New System.Drawing.Point(3, 30)
        Me.lblAutoCompleteDelay.Name = "lblAutoCompleteDelay"
        Me.lblAutoCompleteDelay.Size = New System.Drawing.Size(159, 20)
        Me.lblAutoCompleteDelay.Text = "Auto complete delay:"
        '
        'txtDefaultCountryCode
        '
        Me.txtDefaultCountryCode.Location = New System.Drawing.Point(128, 56)
        Me.txtDefaultCountryCode.Name = "txtDefaultCountryCode"
        Me.txtDefaultCountryCode.Size = New System.Drawing.Size(69, 21)
        Me.txtDefaultCountryCode.TabIndex = 7
        Me.txtDefaultCountryCode.Text = "+"
        '
        'lblDefaultCountryCode
        '
        Me.lblDefaultCountryCode.Location = New System.Drawing.Point(3, 57)
        Me.lblDefaultCountryCode.Name = "lblDefaultCountryCode"
        Me.lblDefaultCountryCode.Size = New System.Drawing.Size(128, 20)
        Me.lblDefaultCountryCode.Text = "Default countrycode:"
        '
        'cboLanguage
        '
        Me.cboLanguage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLanguage.Items.Add("English")
        Me.cboLanguage.Location = New System.Drawing.Point(128, 83)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.Size = New System.Drawing.Size(109, 22)
        Me.cboLanguage.TabIndex = 2
        '
        'lblLanguage
        '
        Me.lblLanguage.Location = New System.Drawing.Point(3, 85)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(71, 20)
        Me.lblLanguage.Text = "Language:"
        '
        'tbpStorage
        '
        Me.tbpStorage.Controls.Add(Me.Label1)
        Me.tbpStorage.Controls.Add(Me.Label2)
        Me.tbpStorage.Controls.Add(Me.lblFoldersPasswordConfirm)
        Me.tbpStorage.Controls.Add(Me.txtFoldersPassword2)
        Me.tbpStorage.Controls.Add(Me.txtFoldersPassword1)
        Me.tbpStorage.Controls.Add(Me.lblFoldersPassword)
        Me.tbpStorage.Controls.Add(Me.lblStoreMessages)
        Me.tbpStorage.Controls.Add(Me.cboStoreMessages)
        Me.tbpStorage.Location = New System.Drawing.Point(0, 0)
        Me.tbpStorage.Name = "tbpStorage"
        Me.tbpStorage.Size = New System.Drawing.Size(240, 245)
        Me.tbpStorage.Text = "Storage"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 20)
        Me.Label1.Text = "Storage"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(3, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(234, 1)
        '
        'lblFoldersPasswordConfirm
        '
        Me.lblFoldersPasswordConfirm.Location = New System.Drawing.Point(3, 83)
        Me.lblFoldersPasswordConfirm.Name = "lblFoldersPasswordConfirm"
        Me.lblFoldersPasswordConfirm.Size = New System.Drawing.Size(114, 20)
        Me.lblFoldersPasswordConfirm.Text = "Confirm:"
        '
        'txtFoldersPassword2
        '
        Me.txtFoldersPassword2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFoldersPassword2.Location = New System.Drawing.Point(128, 83)
        Me.txtFoldersPassword2.Name = "txtFoldersPassword2"
        Me.txtFoldersPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFoldersPassword2.Size = New System.Drawing.Size(109, 21)
        Me.txtFoldersPassword2.TabIndex = 43
        '
        'txtFoldersPassword1
        '
        Me.txtFoldersPassword1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFoldersPassword1.Location = New System.Drawing.Point(128, 56)
        Me.txtFoldersPassword1.Name = "txtFoldersPassword1"
        Me.txtFoldersPassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFoldersPassword1.Size = New System.Drawing.Size(109, 21)
        Me.txtFoldersPassword1.TabIndex = 42
        '
        'lblFoldersPassword
        '
        Me.lblFoldersPassword.Location = New System.Drawing.Point(3, 56)
        Me.lblFoldersPassword.Name = "lblFoldersPassword"
        Me.lblFoldersPassword.Size = New System.Drawing.Size(114, 20)
        Me.lblFoldersPassword.Text = "Folders password:"
        '
        'lblStoreMessages
        '
        Me.lblStoreMessages.Location = New System.Drawing.Point(3, 30)
        Me.lblStoreMessages.Name = "lblStoreMessages"
        Me.lblStoreMessages.Size = New System.Drawing.Size(105, 18)
        Me.lblStoreMessages.Text = "Store messages:"
        '
        'cboStoreMessages
        '
        Me.cboStoreMessages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStoreMessages.Items.Add("(none)")
        Me.cboStoreMessages.Items.Add("Text")
        Me.cboStoreMessages.Items.Add("XML")
        Me.cboStoreMessages.Location = New System.Drawing.Point(128, 28)
        Me.cboStoreMessages.Name = "cboStoreMessages"
        Me.cboStoreMessages.Size = New System.Drawing.Size(109, 22)
        Me.cboStoreMessages.TabIndex = 41
        '
        'tbpIncoming
        '
        Me.tbpIncoming.Controls.Add(Me.cboDisplayIncoming)
        Me.tbpIncoming.Controls.Add(Me.lblDisplayIncoming)
        Me.tbpIncoming.Controls.Add(Me.btnPlaySound)
        Me.tbpIncoming.Controls.Add(Me.txtSound)
        Me.tbpIncoming.Controls.Add(Me.btnBrowseSound)
        Me.tbpIncoming.Controls.Add(Me.chkPlaySound)
        Me.tbpIncoming.Controls.Add(Me.lblIncomingTitle)
        Me.tbpIncoming.Controls.Add(Me.lblLine4)
        Me.tbpIncoming.Controls.Add(Me.cboInterceptSMS)
        Me.tbpIncoming.Controls.Add(Me.lblIncomingSMS)
        Me.tbpIncoming.Location = New System.Drawing.Point(0, 0)
        Me.tbpIncoming.Name = "tbpIncoming"
        Me.tbpIncoming.Size = New System.Drawing.Size(240, 245)
        Me.tbpIncoming.Text = "Incoming SMS"
        '
        'cboDisplayIncoming
        '
        Me.cboDisplayIncoming.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDisplayIncoming.Items.Add("(none)")
        Me.cboDisplayIncoming.Items.Add("Message")
        Me.cboDisplayIncoming.Items.Add("Notification")
        Me.cboDisplayIncoming.Location = New System.Drawing.Point(109, 56)
        Me.cboDisplayIncoming.Name = "cboDisplayIncoming"
        Me.cboDisplayIncoming.Size = New System.Drawing.Size(128, 22)
        Me.cboDisplayIncoming.TabIndex = 59
        '
        'lblDisplayIncoming
        '
        Me.lblDisplayIncoming.Location = New System.Drawing.Point(3, 58)
        Me.lblDisplayIncoming.Name = "lblDisplayIncoming"
        Me.lblDisplayIncoming.Size = New System.Drawing.Size(100, 20)
        Me.lblDisplayIncoming.Text = "Display:"
        '
        'btnPlaySound
        '
        Me.btnPlaySound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlaySound.Enabled = False
        Me.btnPlaySound.Location = New System.Drawing.Point(87, 111)
        Me.btnPlaySound.Name = "btnPlaySound"
        Me.btnPlaySound.Size = New System.Drawing.Size(72, 20)
        Me.btnPlaySound.TabIndex = 54
        Me.btnPlaySound.Text = "Play"
        '
        'txtSound
        '
        Me.txtSound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSound.Location = New System.Drawing.Point(109, 84)
        Me.txtSound.Name = "txtSound"
        Me.txtSound.ReadOnly = True
        Me.txtSound.Size = New System.Drawing.Size(128, 21)
        Me.txtSound.TabIndex = 48
        '
        'btnBrowseSound
        '
        Me.btnBrowseSound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseSound.Location = New System.Drawing.Point(165, 111)
        Me.btnBrowseSound.Name = "btnBrowseSound"
        Me.btnBrowseSound.Size = New System.Drawing.Size(72, 20)
        Me.btnBrowseSound.TabIndex = 46
        Me.btnBrowseSound.Text = "Browse"
        '
        'chkPlaySound
        '
        Me.chkPlaySound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPlaySound.Location = New System.Drawing.Point(3, 85)
        Me.chkPlaySound.Name = "chkPlaySound"
        Me.chkPlaySound.Size = New System.Drawing.Size(100, 20)
        Me.chkPlaySound.TabIndex = 45
        Me.chkPlaySound.Text = "Play sound"
        '
        'lblIncomingTitle
        '
        Me.lblIncomingTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIncomingTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblIncomingTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblIncomingTitle.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblIncomingTitle.Location = New System.Drawing.Point(3, 4)
        Me.lblIncomingTitle.Name = "lblIncomingTitle"
        Me.lblIncomingTitle.Size = New System.Drawing.Size(234, 20)
        Me.lblIncomingTitle.Text = "Incoming SMS"
        '
        'lblLine4
        '
        Me.lblLine4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLine4.BackColor = System.Drawing.SystemColors.Control
        Me.lblLine4.Location = New System.Drawing.Point(3, 24)
        Me.lblLine4.Name = "lblLine4"
        Me.lblLine4.Size = New System.Drawing.Size(234, 1)
        '
        'cboInterceptSMS
        '
        Me.cboInterceptSMS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboInterceptSMS.Items.Add("(none)")
        Me.cboInterceptSMS.Items.Add("Intercept")
        Me.cboInterceptSMS.Items.Add("Save a copy")
        Me.cboInterceptSMS.Location = New System.Drawing.Point(109, 28)
        Me.cboInterceptSMS.Name = "cboInterceptSMS"
        Me.cboInterceptSMS.Size = New System.Drawing.Size(128, 22)
        Me.cboInterceptSMS.TabIndex = 38
        '
        'lblIncomingSMS
        '
        Me.lblIncomingSMS.Location = New System.Drawing.Point(3, 30)
        Me.lblIncomingSMS.Name = "lblIncomingSMS"
        Me.lblIncomingSMS.Size = New System.Drawing.Size(100, 20)
        Me.lblIncomingSMS.Text = "Incoming SMS:"
        '
        'tbpVoipAccounts
        '
        Me.tbpVoipAccounts.Controls.Add(Me.lvwAccounts)
        Me.tbpVoipAccounts.Controls.Add(Me.lblAccounts)
        Me.tbpVoipAccounts.Controls.Add(Me.lblLine1)
        Me.tbpVoipAccounts.Location = New System.Drawing.Point(0, 0)
        Me.tbpVoipAccounts.Name = "tbpVoipAccounts"
        Me.tbpVoipAccounts.Size = New System.Drawing.Size(232, 242)
        Me.tbpVoipAccounts.Text = "Account(s)"
        '
        'lvwAccounts
        '
        Me.lvwAccounts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwAccounts.Columns.Add(Me.colAccountName)
        Me.lvwAccounts.Columns.Add(Me.colDefault)
        Me.lvwAccounts.ContextMenu = Me.ctmAccounts
        Me.lvwAccounts.FullRowSelect = True
        Me.lvwAccounts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwAccounts.Location = New System.Drawing.Point(0, 28)
        Me.lvwAccounts.Name = "lvwAccounts"
        Me.lvwAccounts.Size = New System.Drawing.Size(232, 214)
        Me.lvwAccounts.TabIndex = 25
        Me.lvwAccounts.View = System.Windows.Forms.View.Details
        '
        'colAccountName
        '
        Me.colAccountName.Text = "Name"
        Me.colAccountName.Width = 25
        '
        'colDefault
        '
        Me.colDefault.Text = "Default"
        Me.colDefault.Width = 60
        '
        'ctmAccounts
        '
        Me.ctmAccounts.MenuItems.Add(Me.mnuAddAccount)
        Me.ctmAccounts.MenuItems.Add(Me.mnuEditAccount)
        Me.ctmAccounts.MenuItems.Add(Me.mnuDeleteAccount)
        Me.ctmAccounts.MenuItems.Add(Me.mnuSep02)
        Me.ctmAccounts.MenuItems.Add(Me.mnuDefaultAccount)
        '
        'mnuAddAccount
        '
        Me.mnuAddAccount.Text = "Add account"
        '
        'mnuEditAccount
        '
        Me.mnuEditAccount.Enabled = False
        Me.mnuEditAccount.Text = "Edit account"
        '
        'mnuDeleteAccount
        '
        Me.mnuDeleteAccount.Enabled = False
        Me.mnuDeleteAccount.Text = "Delete account"
        '
        'mnuSep02
        '
        Me.mnuSep02.Text = "-"
        '
        'mnuDefaultAccount
        '
        Me.mnuDefaultAccount.Text = "Set as default"
        '
        'lblAccounts
        '
        Me.lblAccounts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAccounts.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblAccounts.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblAccounts.Location = New System.Drawing.Point(3, 4)
        Me.lblAccounts.Name = "lblAccounts"
        Me.lblAccounts.Size = New System.Drawing.Size(226, 20)
        Me.lblAccounts.Text = "Account(s)"
        '
        'lblLine1
        '
        Me.lblLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLine1.BackColor = System.Drawing.SystemColors.Control
        Me.lblLine1.Location = New System.Drawing.Point(3, 24)
        Me.lblLine1.Name = "lblLine1"
        Me.lblLine1.Size = New System.Drawing.Size(226, 1)
        '
        'tbpFavorites
        '
        Me.tbpFavorites.AutoScroll = True
        Me.tbpFavorites.Controls.Add(Me.pnlFavorites)
        Me.tbpFavorites.Controls.Add(Me.lblFavorites)
        Me.tbpFavorites.Controls.Add(Me.lblLine2)
        Me.tbpFavorites.Controls.Add(Me.chkFavorites)
        Me.tbpFavorites.Location = New System.Drawing.Point(0, 0)
        Me.tbpFavorites.Name = "tbpFavorites"
        Me.tbpFavorites.Size = New System.Drawing.Size(232, 242)
        Me.tbpFavorites.Text = "Favorites"
        '
        'pnlFavorites
        '
        Me.pnlFavorites.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFavorites.Controls.Add(Me.btnAddFavorite)
        Me.pnlFavorites.Controls.Add(Me.lvwFavorites)
        Me.pnlFavorites.Controls.Add(Me.cboFavoriteContacts)
        Me.pnlFavorites.Enabled = False
        Me.pnlFavorites.Location = New System.Drawing.Point(3, 54)
        Me.pnlFavorites.Name = "pnlFavorites"
        Me.pnlFavorites.Size = New System.Drawing.Size(226, 188)
        '
        'btnAddFavorite
        '
        Me.btnAddFavorite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddFavorite.Location = New System.Drawing.Point(190, 163)
        Me.btnAddFavorite.Name = "btnAddFavorite"
        Me.btnAddFavorite.Size = New System.Drawing.Size(33, 22)
        Me.btnAddFavorite.TabIndex = 27
        Me.btnAddFavorite.Text = "Add"
        '
        'lvwFavorites
        '
        Me.lvwFavorites.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFavorites.Columns.Add(Me.colFavorite)
        Me.lvwFavorites.ContextMenu = Me.ctmFavorites
        Me.lvwFavorites.FullRowSelect = True
        Me.lvwFavorites.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwFavorites.Location = New System.Drawing.Point(0, 0)
        Me.lvwFavorites.Name = "lvwFavorites"
        Me.lvwFavorites.Size = New System.Drawing.Size(226, 157)
        Me.lvwFavorites.TabIndex = 26
        Me.lvwFavorites.View = System.Windows.Forms.View.Details
        '
        'colFavorite
        '
        Me.colFavorite.Text = "Favorite"
        Me.colFavorite.Width = 25
        '
        'ctmFavorites
        '
        Me.ctmFavorites.MenuItems.Add(Me.mnuMoveFavoriteUp)
        Me.ctmFavorites.MenuItems.Add(Me.mnuFavoriteMoveDown)
        Me.ctmFavorites.MenuItems.Add(Me.mnuSep01)
        Me.ctmFavorites.MenuItems.Add(Me.mnuDeleteFavorite)
        '
        'mnuMoveFavoriteUp
        '
        Me.mnuMoveFavoriteUp.Text = "Move up"
        '
        'mnuFavoriteMoveDown
        '
        Me.mnuFavoriteMoveDown.Text = "Move down"
        '
        'mnuSep01
        '
        Me.mnuSep01.Text = "-"
        '
        'mnuDeleteFavorite
        '
        Me.mnuDeleteFavorite.Enabled = False
        Me.mnuDeleteFavorite.Text = "Delete favorite"
        '
        'cboFavoriteContacts
        '
        Me.cboFavoriteContacts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFavoriteContacts.Location = New System.Drawing.Point(0, 163)
        Me.cboFavoriteContacts.Name = "cboFavoriteContacts"
        Me.cboFavoriteContacts.Size = New System.Drawing.Size(184, 22)
        Me.cboFavoriteContacts.TabIndex = 6
        '
        'lblFavorites
        '
        Me.lblFavorites.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFavorites.BackColor = System.Drawing.Color.Transparent
        Me.lblFavorites.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFavorites.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblFavorites.Location = New System.Drawing.Point(3, 4)
        Me.lblFavorites.Name = "lblFavorites"
        Me.lblFavorites.Size = New System.Drawing.Size(226, 20)
        Me.lblFavorites.Text = "Favorites"
        '
        'lblLine2
        '
        Me.lblLine2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLine2.BackColor = System.Drawing.SystemColors.Control
        Me.lblLine2.Location = New System.Drawing.Point(3, 24)
        Me.lblLine2.Name = "lblLine2"
        Me.lblLine2.Size = New System.Drawing.Size(226, 1)
        '
        'chkFavorites
        '
        Me.chkFavorites.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFavorites.Location = New System.Drawing.Point(3, 28)
        Me.chkFavorites.Name = "chkFavorites"
        Me.chkFavorites.Size = New System.Drawing.Size(226, 20)
        Me.chkFavorites.TabIndex = 0
        Me.chkFavorites.Text = "Enable favorites"
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.tcSettings)
        Me.KeyPreview = True
        Me.Menu = Me.mnuMain
        Me.Name = "frmOptions"
        Me.Text = "VoipSMS"
        Me.tcSettings.ResumeLayout(False)
        Me.tbpApplicationSettings.ResumeLayout(False)
        Me.tbpStorage.ResumeLayout(False)
        Me.tbpIncoming.ResumeLayout(False)
        Me.tbpVoipAccounts.ResumeLayout(False)
        Me.tbpFavorites.ResumeLayout(False)
        Me.pnlFavorites.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents lblSettings As System.Windows.Forms.Label
    Friend WithEvents lblLine3 As System.Windows.Forms.Label
    Friend WithEvents tcSettings As System.Windows.Forms.TabControl
    Friend WithEvents tbpApplicationSettings As System.Windows.Forms.TabPage
    Friend WithEvents cboLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents tbpVoipAccounts As System.Windows.Forms.TabPage
    Friend WithEvents lblAccounts As System.Windows.Forms.Label
    Friend WithEvents lblLine1 As System.Windows.Forms.Label
    Friend WithEvents tbpFavorites As System.Windows.Forms.TabPage
    Friend WithEvents pnlFavorites As System.Windows.Forms.Panel
    Friend WithEvents lblFavorites As System.Windows.Forms.Label
    Friend WithEvents lblLine2 As System.Windows.Forms.Label
    Friend WithEvents chkFavorites As System.Windows.Forms.CheckBox
    Friend WithEvents cboFavoriteContacts As System.Windows.Forms.ComboBox
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents lvwAccounts As System.Windows.Forms.ListView
    Friend WithEvents colAccountName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctmAccounts As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuAddAccount As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditAccount As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteAccount As System.Windows.Forms.MenuItem
    Friend WithEvents lvwFavorites As System.Windows.Forms.ListView
    Friend WithEvents colFavorite As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAddFavorite As System.Windows.Forms.Button
    Friend WithEvents ctmFavorites As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuDeleteFavorite As System.Windows.Forms.MenuItem
    Friend WithEvents lblDefaultCountryCode As System.Windows.Forms.Label
    Friend WithEvents txtDefaultCountryCode As System.Windows.Forms.TextBox
    Friend WithEvents nudAutoCompleteDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAutoCompleteDelay As System.Windows.Forms.Label
    Friend WithEvents lblMilliseconds As System.Windows.Forms.Label
    Friend WithEvents mnuMoveFavoriteUp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFavoriteMoveDown As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep01 As System.Windows.Forms.MenuItem
    Friend WithEvents ipKeyboard As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents tbpIncoming As System.Windows.Forms.TabPage
    Friend WithEvents txtSound As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseSound As System.Windows.Forms.Button
    Friend WithEvents chkPlaySound As System.Windows.Forms.CheckBox
    Friend WithEvents lblIncomingTitle As System.Windows.Forms.Label
    Friend WithEvents lblLine4 As System.Windows.Forms.Label
    Friend WithEvents cboInterceptSMS As System.Windows.Forms.ComboBox
    Friend WithEvents lblIncomingSMS As System.Windows.Forms.Label
    Friend WithEvents chkDisplaySip As System.Windows.Forms.CheckBox
    Friend WithEvents btnPlaySound As System.Windows.Forms.Button
    Friend WithEvents colDefault As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSep02 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDefaultAccount As System.Windows.Forms.MenuItem
    Friend WithEvents cboDisplayIncoming As System.Windows.Forms.ComboBox
    Friend WithEvents lblDisplayIncoming As System.Windows.Forms.Label
    Friend WithEvents tbpStorage As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblFoldersPasswordConfirm As System.Windows.Forms.Label
    Friend WithEvents txtFoldersPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFoldersPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents lblFoldersPassword As System.Windows.Forms.Label
    Friend WithEvents lblStoreMessages As System.Windows.Forms.Label
    Friend WithEvents cboStoreMessages As System.Windows.Forms.ComboBox
End Class
