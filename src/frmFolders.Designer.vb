<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFolders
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFolders))
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuDeleteItem = New System.Windows.Forms.MenuItem
        Me.mnuMenu = New System.Windows.Forms.MenuItem
        Me.mnuReply1 = New System.Windows.Forms.MenuItem
        Me.mnuForward1 = New System.Windows.Forms.MenuItem
        Me.mnuSep01 = New System.Windows.Forms.MenuItem
        Me.mnuMarkRead1 = New System.Windows.Forms.MenuItem
        Me.mnuMarkUnread1 = New System.Windows.Forms.MenuItem
        Me.mnuSep02 = New System.Windows.Forms.MenuItem
        Me.mnuGoTo = New System.Windows.Forms.MenuItem
        Me.mnuGoToInbox = New System.Windows.Forms.MenuItem
        Me.mnuGoToSentItems = New System.Windows.Forms.MenuItem
        Me.mnuTools = New System.Windows.Forms.MenuItem
        Me.mnuImportExport = New System.Windows.Forms.MenuItem
        Me.mnuSep03 = New System.Windows.Forms.MenuItem
        Me.mnuEmptyInbox = New System.Windows.Forms.MenuItem
        Me.mnuEmptySentItems = New System.Windows.Forms.MenuItem
        Me.mnuSep05 = New System.Windows.Forms.MenuItem
        Me.mnuClose = New System.Windows.Forms.MenuItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.lvwMessages = New System.Windows.Forms.ListView
        Me.colDate = New System.Windows.Forms.ColumnHeader
        Me.colRecipient = New System.Windows.Forms.ColumnHeader
        Me.imgIcons = New System.Windows.Forms.ImageList
        Me.ctmItem = New System.Windows.Forms.ContextMenu
        Me.mnuDeleteItem2 = New System.Windows.Forms.MenuItem
        Me.mnuSep04 = New System.Windows.Forms.MenuItem
        Me.mnuReply2 = New System.Windows.Forms.MenuItem
        Me.mnuForward2 = New System.Windows.Forms.MenuItem
        Me.ipKeyboard = New Microsoft.WindowsCE.Forms.InputPanel
        Me.sbStatus = New System.Windows.Forms.StatusBar
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.mnuDeleteItem)
        Me.mnuMain.MenuItems.Add(Me.mnuMenu)
        '
        'mnuDeleteItem
        '
        Me.mnuDeleteItem.Text = "Delete"
        '
        'mnuMenu
        '
        Me.mnuMenu.MenuItems.Add(Me.mnuReply1)
        Me.mnuMenu.MenuItems.Add(Me.mnuForward1)
        Me.mnuMenu.MenuItems.Add(Me.mnuSep01)
        Me.mnuMenu.MenuItems.Add(Me.mnuMarkRead1)
        Me.mnuMenu.MenuItems.Add(Me.mnuMarkUnread1)
        Me.mnuMenu.MenuItems.Add(Me.mnuSep02)
        Me.mnuMenu.MenuItems.Add(Me.mnuGoTo)
        Me.mnuMenu.MenuItems.Add(Me.mnuTools)
        Me.mnuMenu.MenuItems.Add(Me.mnuSep05)
        Me.mnuMenu.MenuItems.Add(Me.mnuClose)
        Me.mnuMenu.Text = "Menu"
        '
        'mnuReply1
        '
        Me.mnuReply1.Text = "Reply"
        '
        'mnuForward1
        '
        Me.mnuForward1.Text = "Forward"
        '
        'mnuSep01
        '
        Me.mnuSep01.Text = "-"
        '
        'mnuMarkRead1
        '
        Me.mnuMarkRead1.Text = "Mark as read"
        '
        'mnuMarkUnread1
        '
        Me.mnuMarkUnread1.Text = "Mark as unread"
        '
        'mnuSep02
        '
        Me.mnuSep02.Text = "-"
        '
        'mnuGoTo
        '
        Me.mnuGoTo.MenuItems.Add(Me.mnuGoToInbox)
        Me.mnuGoTo.MenuItems.Add(Me.mnuGoToSentItems)
        Me.mnuGoTo.Text = "Go To"
        '
        'mnuGoToInbox
        '
        Me.mnuGoToInbox.Checked = True
        Me.mnuGoToInbox.Text = "Inbox"
        '
        'mnuGoToSentItems
        '
        Me.mnuGoToSentItems.Text = "Sent Items"
        '
        'mnuTools
        '
        Me.mnuTools.MenuItems.Add(Me.mnuImportExport)
        Me.mnuTools.MenuItems.Add(Me.mnuSep03)
        Me.mnuTools.MenuItems.Add(Me.mnuEmptyInbox)
        Me.mnuTools.MenuItems.Add(Me.mnuEmptySentItems)
        Me.mnuTools.Text = "Tools"
        '
        'mnuImportExport
        '
        Me.mnuImportExport.Text = "Import/Export"
        '
        'mnuSep03
        '
        Me.mnuSep03.Text = "-"
        '
        'mnuEmptyInbox
        '
        Me.mnuEmptyInbox.Text = "Empty Inbox"
        '
        'mnuEmptySentItems
        '
        Me.mnuEmptySentItems.Text = "Empty Sent Items"
        '
        'mnuSep05
        '
        Me.mnuSep05.Text = "-"
        '
        'mnuClose
        '
        Me.mnuClose.Text = "Close"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 160)
        Me.Splitter1.MinExtra = 50
        Me.Splitter1.MinSize = 50
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(240, 3)
        '
        'lvwMessages
        '
        Me.lvwMessages.Columns.Add(Me.colDate)
        Me.lvwMessages.Columns.Add(Me.colRecipient)
        Me.lvwMessages.ContextMenu = Me.ctmItem
        Me.lvwMessages.Dock = System.Windows.Forms.DockStyle.Top
        Me.lvwMessages.FullRowSelect = True
        Me.lvwMessages.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwMessages.Location = New System.Drawing.Point(0, 0)
        Me.lvwMessages.Name = "lvwMessages"
        Me.lvwMessages.Size = New System.Drawing.Size(240, 160)
        Me.lvwMessages.SmallImageList = Me.imgIcons
        Me.lvwMessages.TabIndex = 1
        Me.lvwMessages.View = System.Windows.Forms.View.Details
        '
        'colDate
        '
        Me.colDate.Text = "Date"
        Me.colDate.Width = 100
        '
        'colRecipient
        '
        Me.colRecipient.Text = "Recipient"
        Me.colRecipient.Width = 115
        '
        'imgIcons
        '
        Me.imgIcons.Images.Clear()
        Me.imgIcons.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.imgIcons.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        '
        'ctmItem
        '
        Me.ctmItem.MenuItems.Add(Me.mnuDeleteItem2)
        Me.ctmItem.MenuItems.Add(Me.mnuSep04)
        Me.ctmItem.MenuItems.Add(Me.mnuReply2)
        Me.ctmItem.MenuItems.Add(Me.mnuForward2)
        '
        'mnuDeleteItem2
        '
        Me.mnuDeleteItem2.Text = "Delete"
        '
        'mnuSep04
        '
        Me.mnuSep04.Text = "-"
        '
        'mnuReply2
        '
        Me.mnuReply2.Text = "Reply"
        '
        'mnuForward2
        '
        Me.mnuForward2.Text = "Forward"
        '
        'sbStatus
        '
        Me.sbStatus.Location = New System.Drawing.Point(0, 246)
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.Size = New System.Drawing.Size(240, 22)
        '
        'txtMessage
        '
        Me.txtMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessage.Location = New System.Drawing.Point(0, 163)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(240, 83)
        Me.txtMessage.TabIndex = 6
        '
        'frmFolders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.sbStatus)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.lvwMessages)
        Me.Menu = Me.mnuMain
        Me.Name = "frmFolders"
        Me.Text = "Folders"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lvwMessages As System.Windows.Forms.ListView
    Friend WithEvents colDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRecipient As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuDeleteItem As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMenu As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReply1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoTo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoToInbox As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoToSentItems As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEmptyInbox As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEmptySentItems As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuForward1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep01 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep03 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep02 As System.Windows.Forms.MenuItem
    Friend WithEvents ctmItem As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuDeleteItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep04 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReply2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuForward2 As System.Windows.Forms.MenuItem
    Friend WithEvents ipKeyboard As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents sbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents imgIcons As System.Windows.Forms.ImageList
    Friend WithEvents mnuMarkRead1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMarkUnread1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep05 As System.Windows.Forms.MenuItem
End Class
