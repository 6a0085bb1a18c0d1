<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendMessage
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuClose = New System.Windows.Forms.MenuItem
        Me.prbProgress = New System.Windows.Forms.ProgressBar
        Me.txtResponse = New System.Windows.Forms.TextBox
        Me.ctmEdit = New System.Windows.Forms.ContextMenu
        Me.mnuSelectAll = New System.Windows.Forms.MenuItem
        Me.mnuCopy = New System.Windows.Forms.MenuItem
        Me.ipKeyboard = New Microsoft.WindowsCE.Forms.InputPanel
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.mnuClose)
        '
        'mnuClose
        '
        Me.mnuClose.Text = "Close"
        '
        'prbProgress
        '
        Me.prbProgress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.prbProgress.Location = New System.Drawing.Point(0, 248)
        Me.prbProgress.Name = "prbProgress"
        Me.prbProgress.Size = New System.Drawing.Size(240, 20)
        '
        'txtResponse
        '
        Me.txtResponse.ContextMenu = Me.ctmEdit
        Me.txtResponse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtResponse.Location = New System.Drawing.Point(0, 0)
        Me.txtResponse.Multiline = True
        Me.txtResponse.Name = "txtResponse"
        Me.txtResponse.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResponse.Size = New System.Drawing.Size(240, 248)
        Me.txtResponse.TabIndex = 2
        '
        'ctmEdit
        '
        Me.ctmEdit.MenuItems.Add(Me.mnuSelectAll)
        Me.ctmEdit.MenuItems.Add(Me.mnuCopy)
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Text = "Select All"
        '
        'mnuCopy
        '
        Me.mnuCopy.Text = "&Copy"
        '
        'frmSendMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.txtResponse)
        Me.Controls.Add(Me.prbProgress)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmSendMessage"
        Me.Text = "Sending message(s)"
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents prbProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents txtResponse As System.Windows.Forms.TextBox
    Friend WithEvents ctmEdit As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents ipKeyboard As Microsoft.WindowsCE.Forms.InputPanel
End Class
