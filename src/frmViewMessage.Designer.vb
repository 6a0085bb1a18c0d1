<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewMessage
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
        Me.mnuReply = New System.Windows.Forms.MenuItem()
        Me.mnuMenu = New System.Windows.Forms.MenuItem()
        Me.mnuForward = New System.Windows.Forms.MenuItem()
        Me.mnuGoToInbox = New System.Windows.Forms.MenuItem()
        Me.mnuSep01 = New System.Windows.Forms.MenuItem()
        Me.mnuDelete = New System.Windows.Forms.MenuItem()
        Me.mnuCancel = New System.Windows.Forms.MenuItem()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.lblSeparator = New System.Windows.Forms.Label()
        Me.lblDate2 = New System.Windows.Forms.Label()
        Me.lblDate1 = New System.Windows.Forms.Label()
        Me.lblFrom1 = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.mnuReply)
        Me.mnuMain.MenuItems.Add(Me.mnuMenu)
        '
        'mnuReply
        '
        Me.mnuReply.Text = "Reply"
        '
        'mnuMenu
        '
        Me.mnuMenu.MenuItems.Add(Me.mnuForward)
        Me.mnuMenu.MenuItems.Add(Me.mnuGoToInbox)
        Me.mnuMenu.MenuItems.Add(Me.mnuSep01)
        Me.mnuMenu.MenuItems.Add(Me.mnuDelete)
        Me.mnuMenu.MenuItems.Add(Me.mnuCancel)
        Me.mnuMenu.Text = "Menu"
        '
        'mnuForward
        '
        Me.mnuForward.Text = "Forward"
        '
        'mnuGoToInbox
        '
        Me.mnuGoToInbox.Text = "Go to Inbox"
        '
        'mnuSep01
        '
        Me.mnuSep01.Text = "-"
        '
        'mnuDelete
        '
        Me.mnuDelete.Text = "Delete"
        '
        'mnuCancel
        '
        Me.mnuCancel.Text = "Close"
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.SystemColors.Control
        Me.pnlHeader.Controls.Add(Me.txtFrom)
        Me.pnlHeader.Controls.Add(Me.lblSeparator)
        Me.pnlHeader.Controls.Add(Me.lblDate2)
        Me.pnlHeader.Controls.Add(Me.lblDate1)
        Me.pnlHeader.Controls.Add(Me.lblFrom1)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(240, 50)
        '
        'txtFrom
        '
        Me.txtFrom.BackColor = System.Drawing.SystemColors.Control
        Me.txtFrom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFrom.Location = New System.Drawing.Point(50, 4)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(187, 21)
        Me.txtFrom.TabIndex = 5
        '
        'lblSeparator
        '
        Me.lblSeparator.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblSeparator.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSeparator.Location = New System.Drawing.Point(0, 49)
        Me.lblSeparator.Name = "lblSeparator"
        Me.lblSeparator.Size = New System.Drawing.Size(240, 1)
        '
        'lblDate2
        '
        Me.lblDate2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDate2.Location = New System.Drawing.Point(50, 26)
        Me.lblDate2.Name = "lblDate2"
        Me.lblDate2.Size = New System.Drawing.Size(187, 20)
        '
        'lblDate1
        '
        Me.lblDate1.Location = New System.Drawing.Point(3, 26)
        Me.lblDate1.Name = "lblDate1"
        Me.lblDate1.Size = New System.Drawing.Size(41, 20)
        Me.lblDate1.Text = "Date:"
        '
        'lblFrom1
        '
        Me.lblFrom1.Location = New System.Drawing.Point(3, 4)
        Me.lblFrom1.Name = "lblFrom1"
        Me.lblFrom1.Size = New System.Drawing.Size(41, 20)
        Me.lblFrom1.Text = "From:"
        '
        'txtMessage
        '
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessage.Location = New System.Drawing.Point(0, 50)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(240, 218)
        Me.txtMessage.TabIndex = 1
        '
        'frmViewMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.pnlHeader)
        Me.Menu = Me.mnuMain
        Me.Name = "frmViewMessage"
        Me.Text = "View message"
        Me.pnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblDate2 As System.Windows.Forms.Label
    Friend WithEvents lblDate1 As System.Windows.Forms.Label
    Friend WithEvents lblFrom1 As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents mnuMenu As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReply As System.Windows.Forms.MenuItem
    Friend WithEvents mnuForward As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep01 As System.Windows.Forms.MenuItem
    Friend WithEvents lblSeparator As System.Windows.Forms.Label
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoToInbox As System.Windows.Forms.MenuItem
End Class
