Imports System.IO

''' <summary>
''' Lets the user choose a file: it lists the subfolders and the files of the current folder that
''' match any pattern in FilesToDisplay, starting in the folder the program runs in. OK on a
''' folder (or "..") goes into it; OK on a file closes with DialogResult OK and SelectedFile.
''' </summary>
Public Class frmBrowseDialog
    Private lstFilesToDisplay As New List(Of String)
    Private strFolder As String = ApplicationPath
    Private strSelectedFile As String = ""

    Public ReadOnly Property FilesToDisplay() As List(Of String)
        Get
            Return lstFilesToDisplay
        End Get
    End Property

    ''' <summary>
    ''' The full path of the chosen file.
    ''' </summary>
    Public ReadOnly Property SelectedFile() As String
        Get
            Return strSelectedFile
        End Get
    End Property

    Private Sub frmBrowseDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillList()
    End Sub

    ''' <summary>
    ''' Each item's Tag is the full path of its folder or file.
    ''' </summary>
    Private Sub FillList()
        Dim lstFolders As New List(Of String)(Directory.GetDirectories(strFolder))
        Dim lstFiles As New List(Of String)
        For Each strPattern As String In lstFilesToDisplay
            For Each strFile As String In Directory.GetFiles(strFolder, strPattern)
                If Not lstFiles.Contains(strFile) Then lstFiles.Add(strFile)
            Next
        Next
        lstFolders.Sort()
        lstFiles.Sort()

        lblFolder.Text = strFolder
        lvwFiles.BeginUpdate()
        lvwFiles.Items.Clear()
        If Directory.GetParent(strFolder) IsNot Nothing Then
            lvwFiles.Items.Add(New ListViewItem("..") With {.Tag = Directory.GetParent(strFolder).FullName})
        End If
        For Each strSubFolder As String In lstFolders
            lvwFiles.Items.Add(New ListViewItem(Path.GetFileName(strSubFolder) & "\") With {.Tag = strSubFolder})
        Next
        For Each strFile As String In lstFiles
            lvwFiles.Items.Add(New ListViewItem(Path.GetFileName(strFile)) With {.Tag = strFile})
        Next
        lvwFiles.EndUpdate()
        If lvwFiles.Items.Count > 0 Then lvwFiles.Items(0).Selected = True
    End Sub

    Private Sub mnuOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOk.Click, lvwFiles.ItemActivate
        If lvwFiles.SelectedIndices.Count = 1 Then
            Dim strPath As String = CStr(lvwFiles.Items(lvwFiles.SelectedIndices(0)).Tag)
            If Directory.Exists(strPath) Then
                strFolder = strPath
                FillList()
            Else
                strSelectedFile = strPath
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
