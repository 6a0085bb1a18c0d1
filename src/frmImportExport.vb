' Lets the user move messages between a store folder (inbox or sent items) and a file, with one
' tab for import, one for export, and a single menu item that acts on whichever tab is showing.
' The tab-change handler renames that menu item, and the click handler picks Import or Export by
' comparing the lowered menu text with the same localized strings. Both paths map the chosen
' folder name to a StoreProvider.Folder value and pick StoreXML or StoreText, for import from the
' file extension and for export from the type combo. On success the form's DialogResult is set to
' OK.
Imports System.ComponentModel
Imports System.IO

Public Class frmImportExport

    Private Sub frmImportExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' After the form loads, fill the folders and update the description
        cboExportType.SelectedIndex = 0
        ' Both folder combos list the localized inbox and sent-items names in this order, and
        ' Import and Export map the selected text back to a folder by comparing it with the same
        ' strings, so these entries must stay in step with those comparisons.
        cboExportFolder.Items.Clear()
        cboExportFolder.Items.Add(getString("inbox"))
        cboExportFolder.Items.Add(getString("sentitems"))
        cboExportFolder.SelectedIndex = 0

        cboImportFolder.Items.Clear()
        cboImportFolder.Items.Add(getString("inbox"))
        cboImportFolder.Items.Add(getString("sentitems"))
        cboImportFolder.SelectedIndex = 0

        FillDescription()

    End Sub

    Private Sub btnOpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click

        ' The browse dialog is limited to .txt and .xml files, the two extensions Import
        ' recognizes, and it is disposed afterwards because a form shown with ShowDialog is not
        ' disposed when it closes.
        Dim l_FileBrowserDialog As New frmBrowseDialog
        l_FileBrowserDialog.FilesToDisplay.Clear()
        l_FileBrowserDialog.FilesToDisplay.Add("*.txt")
        l_FileBrowserDialog.FilesToDisplay.Add("*.xml")
        l_FileBrowserDialog.Text = getString("select_file")
        Dim l_Result As DialogResult = l_FileBrowserDialog.ShowDialog()

        If l_Result = Windows.Forms.DialogResult.OK Then
            txtImportFilename.Text = l_FileBrowserDialog.SelectedFile
        End If
        l_FileBrowserDialog.Dispose()

    End Sub

    Private Sub tbcImportExport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcImportExport.SelectedIndexChanged
        ' If we change the tab page, update the menu option
        If tbcImportExport.SelectedIndex = 0 Then
            mnuImportExport.Text = getString("import")
        Else
            mnuImportExport.Text = getString("export")
        End If
    End Sub

    Private Sub cboExportType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExportType.SelectedIndexChanged
        FillDescription()
    End Sub

    Private Sub FillDescription()

        ' Fill the description with the proper file name
        Dim l_Description As String = getString("file_saved_as")
        ' The date stem joins year, month and day without zero padding, so month 3 appears as 3,
        ' not 03; Export builds the file name from the same pieces, so the label and the saved
        ' name agree.
        l_Description = String.Format(l_Description, (Now.Year.ToString + "-" + Now.Month.ToString + "-" + Now.Day.ToString))
        ' Only the type text "text", in any case, selects .txt and every other choice gives .xml,
        ' mirroring Export; the extension, closing quote and period are appended after formatting.
        If cboExportType.Text.ToLower().Equals("text") Then
            l_Description += ".txt'."
        Else
            l_Description += ".xml'."
        End If
        lblExportDescription.Text = l_Description

    End Sub

    Private Sub mnuImportExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportExport.Click

        ' The menu text is lowered before comparing, so a match happens only when the localized
        ' import and export strings are themselves lower-case.
        Dim l_MenuText As String = mnuImportExport.Text.ToLower
        If l_MenuText = getString("import") Then
            ' An empty file name stops here with a message, while a name that points to no
            ' existing file goes on and is then passed over by the File.Exists check in Import
            ' without any message.
            If Not (txtImportFilename.Text = "") Then
                Import()
            Else
                MessageBox.Show(getString("error_nofilespecified"), getString("import"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            End If
        ElseIf l_MenuText = getString("export") Then
            Export()
        End If

    End Sub

    Private Sub Import()

        Dim l_Result As Boolean
        Dim l_Folder As StoreProvider.Folder
        If IO.File.Exists(txtImportFilename.Text) Then

            Dim l_Store As StoreProvider
            ' The lowered path is used for the extension check only; Import takes the path as
            ' chosen, since file names are case-sensitive here.
            Dim l_FileType As String = txtImportFilename.Text.ToLower
            Dim l_FolderName As String = cboImportFolder.Text.ToLower
            If l_FolderName = getString("inbox") Then
                l_Folder = StoreProvider.Folder.Inbox
            ElseIf l_FolderName = getString("sentitems") Then
                l_Folder = StoreProvider.Folder.SentItems
            End If

            ' A file ending in neither .xml nor .txt creates no store, so l_Result stays False and
            ' the failure message is shown.
            If l_FileType.EndsWith(".xml") Then
                l_Store = New StoreXML(l_Folder)
                l_Result = l_Store.Import(txtImportFilename.Text)
            ElseIf l_FileType.EndsWith(".txt") Then
                l_Store = New StoreText(l_Folder)
                l_Result = l_Store.Import(txtImportFilename.Text)
            End If

            If l_Result Then
                MessageBox.Show(getString("import_succesfully"), getString("import"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                ' Setting DialogResult closes a form shown modally and reports OK to the caller.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                MessageBox.Show(getString("import_failed"), getString("import"), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
            End If

        End If

    End Sub

    Private Sub Export()

        ' Start the export
        Dim l_Result As Boolean = False
        Dim l_Folder As StoreProvider.Folder
        Dim l_Store As StoreProvider
        Dim l_FileName As String
        Dim l_FolderName As String = cboExportFolder.Text.ToLower
        If l_FolderName = getString("inbox") Then
            l_Folder = StoreProvider.Folder.Inbox
        ElseIf l_FolderName = getString("sentitems") Then
            l_Folder = StoreProvider.Folder.SentItems
        End If
        ' This is the same unpadded year-month-day stem as in FillDescription, so two exports of
        ' the same type on one day use the same file name.
        l_FileName = Now.Year.ToString + "-" + Now.Month.ToString + "-" + Now.Day.ToString
        If cboExportType.Text.ToLower().Equals("text") Then
            l_FileName += ".txt"
            l_Store = New StoreText(l_Folder)
            l_Result = l_Store.Export(l_FileName)
        Else
            l_FileName += ".xml"
            l_Store = New StoreXML(l_Folder)
            l_Result = l_Store.Export(l_FileName)
        End If

        If l_Result Then
            MessageBox.Show(getString("export_succesfully"), getString("export"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show(getString("export_failed"), getString("export"), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub

End Class
