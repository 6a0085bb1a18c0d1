<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmImportExport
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
        Me.mnuMain = New System.Windows.Forms.MainMenu()
        Me.mnuClose = New System.Windows.Forms.MenuItem()
        Me.mnuImportExport = New System.Windows.Forms.MenuItem()
        Me.lblExportFormat = New System.Windows.Forms.Label()
        Me.cboExportType = New System.Windows.Forms.ComboBox()
        Me.lblImportTitle = New System.Windows.Forms.Label()
        Me.lblLine1 = New System.Windows.Forms.Label()
        Me.lblExportTitle = New System.Windows.Forms.Label()
        Me.lblLine2 = New System.Windows.Forms.Label()
        Me.lblImportFile = New System.Windows.Forms.Label()
        Me.txtImportFilename = New System.Windows.Forms.TextBox()
        Me.btnOpenFile = New System.Windows.Forms.Button()
        Me.ofdOpen = New System.Windows.Forms.OpenFileDialog()
        Me.tbcImportExport = New System.Windows.Forms.TabControl()
        Me.tbpImport = New System.Windows.Forms.TabPage()
        Me.cboImportFolder = New System.Windows.Forms.ComboBox()
        Me.lblImportFolder = New System.Windows.Forms.Label()
        Me.tbpExport = New System.Windows.Forms.TabPage()
        Me.lblExportFolder = New System.Windows.Forms.Label()
        Me.cboExportFolder = New System.Windows.Forms.ComboBox()
        Me.lblExportDescription = New System.Windows.Forms.Label()
        Me.tbcImportExport.SuspendLayout()
        Me.tbpImport.SuspendLayout()
        Me.tbpExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.mnuClose)
        Me.mnuMain.MenuItems.Add(Me.mnuImportExport)
        '
        'mnuClose
        '
        Me.mnuClose.Text = "Cancel"
        '
        'mnuImportExport
        '
        Me.mnuImportExport.Text = "Import"
        '
        'lblExportFormat
        '
        Me.lblExportFormat.Location = New System.Drawing.Point(3, 58)
        Me.lblExportFormat.Name = "lblExportFormat"
        Me.lblExportFormat.Size = New System.Drawing.Size(78, 20)
        Me.lblExportFormat.Text = "Format:"
        '
        'cboExportType
        '
        Me.cboExportType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboExportType.Items.Add("Text")
        Me.cboExportType.Items.Add("XML")
        Me.cboExportType.Location = New System.Drawing.Point(87, 56)
        Me.cboExportType.Name = "cboExportType"
        Me.cboExportType.Size = New System.Drawing.Size(150, 22)
        Me.cboExportType.TabIndex = 2
        '
        'lblImportTitle
        '
        Me.lblImportTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblImportTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblImportTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblImportTitle.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblImportTitle.Location = New System.Drawing.Point(3, 4)
        Me.lblImportTitle.Name = "lblImportTitle"
        Me.lblImportTitle.Size = New System.Drawing.Size(234, 20)
        Me.lblImportTitle.Text = "Import"
        '
        'lblLine1
        '
        Me.lblLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLine1.BackColor = System.Drawing.SystemColors.Control
        Me.lblLine1.Location = New System.Drawing.Point(2, 24)
        Me.lblLine1.Name = "lblLine1"
        Me.lblLine1.Size = New System.Drawing.Size(235, 1)
        '
        'lblExportTitle
        '
        Me.lblExportTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExportTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblExportTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblExportTitle.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblExportTitle.Location = New System.Drawing.Point(3, 4)
        Me.lblExportTitle.Name = "lblExportTitle"
        Me.lblExportTitle.Size = New System.Drawing.Size(234, 20)
        Me.lblExportTitle.Text = "Export"
        '
        'lblLine2
        '
        Me.lblLine2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLine2.BackColor = System.Drawing.SystemColors.Control
        Me.lblLine2.Location = New System.Drawing.Point(2, 24)
        Me.lblLine2.Name = "lblLine2"
        Me.lblLine2.Size = New System.Drawing.Size(234, 1)
        '
        'lblImportFile
        '
        Me.lblImportFile.Location = New System.Drawing.Point(3, 57)
        Me.lblImportFile.Name = "lblImportFile"
        Me.lblImportFile.Size = New System.Drawing.Size(78, 20)
        Me.lblImportFile.Text = "File:"
        '
        'txtImportFilename
        '
        Me.txtImportFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImportFilename.Location = New System.Drawing.Point(87, 56)
        Me.txtImportFilename.Name = "txtImportFilename"
        Me.txtImportFilename.ReadOnly = True
        Me.txtImportFilename.Size = New System.Drawing.Size(150, 21)
        Me.txtImportFilename.TabIndex = 12
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFile.Location = New System.Drawing.Point(165, 83)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(72, 20)
        Me.btnOpenFile.TabIndex = 13
        Me.btnOpenFile.Text = "Browse"
        '
        'ofdOpen
        '
        Me.ofdOpen.Filter = "Supported types (*.txt, *.xml)|*.txt;*.xml"
        '
        'tbcImportExport
        '
        Me.tbcImportExport.Controls.Add(Me.tbpImport)
        Me.tbcImportExport.Controls.Add(Me.tbpExport)
        Me.tbcImportExport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcImportExport.Location = New System.Drawing.Point(0, 0)
        Me.tbcImportExport.Name = "tbcImportExport"
        Me.tbcImportExport.SelectedIndex = 0
        Me.tbcImportExport.Size = New System.Drawing.Size(240, 268)
        Me.tbcImportExport.TabIndex = 14
        '
        'tbpImport
        '
        Me.tbpImport.Controls.Add(Me.cboImportFolder)
        Me.tbpImport.Controls.Add(Me.lblImportFolder)
        Me.tbpImport.Controls.Add(Me.lblImportTitle)
        Me.tbpImport.Controls.Add(Me.btnOpenFile)
        Me.tbpImport.Controls.Add(Me.lblLine1)
        Me.tbpImport.Controls.Add(Me.txtImportFilename)
        Me.tbpImport.Controls.Add(Me.lblImportFile)
        Me.tbpImport.Location = New System.Drawing.Point(0, 0)
        Me.tbpImport.Name = "tbpImport"
        Me.tbpImport.Size = New System.Drawing.Size(240, 245)
        Me.tbpImport.Text = "Import"
        '
        'cboImportFolder
        '
        Me.cboImportFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboImportFolder.Location = New System.Drawing.Point(87, 28)
        Me.cboImportFolder.Name = "cboImportFolder"
        Me.cboImportFolder.Size = New System.Drawing.Size(150, 22)
        Me.cboImportFolder.TabIndex = 17
        '
        'lblImportFolder
        '
        Me.lblImportFolder.Location = New System.Drawing.Point(3, 30)
        Me.lblImportFolder.Name = "lblImportFolder"
        Me.lblImportFolder.Size = New System.Drawing.Size(78, 20)
        Me.lblImportFolder.Text = "Folder:"
        '
        'tbpExport
        '
        Me.tbpExport.Controls.Add(Me.lblExportFolder)
        Me.tbpExport.Controls.Add(Me.cboExportFolder)
        Me.tbpExport.Controls.Add(Me.lblExportDescription)
        Me.tbpExport.Controls.Add(Me.lblExportTitle)
        Me.tbpExport.Controls.Add(Me.lblExportFormat)
        Me.tbpExport.Controls.Add(Me.lblLine2)
        Me.tbpExport.Controls.Add(Me.cboExportType)
        Me.tbpExport.Location = New System.Drawing.Point(0, 0)
        Me.tbpExport.Name = "tbpExport"
        Me.tbpExport.Size = New System.Drawing.Size(240, 245)
        Me.tbpExport.Text = "Export"
        '
        'lblExportFolder
        '
        Me.lblExportFolder.Location = New System.Drawing.Point(3, 30)
        Me.lblExportFolder.Name = "lblExportFolder"
        Me.lblExportFolder.Size = New System.Drawing.Size(78, 20)
        Me.lblExportFolder.Text = "Folder:"
        '
        'cboExportFolder
        '
        Me.cboExportFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboExportFolder.Items.Add("Text")
        Me.cboExportFolder.Items.Add("XML")
        Me.cboExportFolder.Location = New System.Drawing.Point(87, 28)
        Me.cboExportFolder.Name = "cboExportFolder"
        Me.cboExportFolder.Size = New System.Drawing.Size(150, 22)
        Me.cboExportFolder.TabIndex = 5
        '
        'lblExportDescription
        '
        Me.lblExportDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExportDescription.Location = New System.Drawing.Point(7, 111)
        Me.lblExportDescription.Name = "lblExportDescription"
        Me.lblExportDescription.Size = New System.Drawing.Size(230, 131)
        '
        'frmImportExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.tbcImportExport)
        Me.Menu = Me.mnuMain
        Me.Name = "frmImportExport"
        Me.Text = "Import / Export"
        Me.tbcImportExport.ResumeLayout(False)
        Me.tbpImport.ResumeLayout(False)
        Me.tbpExport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents cboExportType As System.Windows.Forms.ComboBox
    Friend WithEvents lblExportFormat As System.Windows.Forms.Label
    Friend WithEvents lblImportTitle As System.Windows.Forms.Label
    Friend WithEvents lblLine1 As System.Windows.Forms.Label
    Friend WithEvents lblExportTitle As System.Windows.Forms.Label
    Friend WithEvents lblLine2 As System.Windows.Forms.Label
    Friend WithEvents lblImportFile As System.Windows.Forms.Label
    Friend WithEvents txtImportFilename As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents ofdOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuImportExport As System.Windows.Forms.MenuItem
    Friend WithEvents tbcImportExport As System.Windows.Forms.TabControl
    Friend WithEvents tbpImport As System.Windows.Forms.TabPage
    Friend WithEvents tbpExport As System.Windows.Forms.TabPage
    Friend WithEvents lblExportDescription As System.Windows.Forms.Label
    Friend WithEvents cboImportFolder As System.Windows.Forms.ComboBox
    Friend WithEvents lblImportFolder As System.Windows.Forms.Label
    Friend WithEvents lblExportFolder As System.Windows.Forms.Label
    Friend WithEvents cboExportFolder As System.Windows.Forms.ComboBox
End Class
