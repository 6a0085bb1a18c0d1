' Checks a web-hosted XML feed for a newer release of the application and offers to open its
' download page. The Check menu starts a background worker that downloads the feed, moves the
' progress bar, and parses the remote version, date and URL into the shared urResult field. The
' worker's result is a flag saying whether the remote version is newer. The completion handler
' runs on the UI thread and reads that flag and urResult to pick a message and, if the user
' agrees, open the URL.
Imports System.IO
Imports System.Net
Imports System.Xml

Public Class frmUpdate
    Private WithEvents bgwCheck As New System.ComponentModel.BackgroundWorker

    Delegate Sub delUpdateStatus(ByVal Message As String)
    ''' <summary>
    ''' DoWork runs off the UI thread, so it changes the label only by passing this delegate to
    ''' Invoke.
    ''' </summary>
    Dim delStatus As New delUpdateStatus(AddressOf UpdateStatus)

    Private Structure UpdateResult
        Public Version As String
        Public [Date] As String
        Public Changelog As String
        Public URL As String
    End Structure

    ''' <summary>
    ''' DoWork writes this and RunWorkerCompleted reads it. Completion is raised only after DoWork
    ''' returns, so the two never overlap.
    ''' </summary>
    Dim urResult As New UpdateResult

    Private Sub UpdateStatus(ByVal Message As String)
        lblDescription.Text = Message
    End Sub

    Private Function IsWebUrl(ByVal url As String) As Boolean
        Try
            Dim target As New Uri(url)
            Return target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This must be set before the first RunWorkerAsync, or every ReportProgress call in DoWork
        ' throws.
        bgwCheck.WorkerReportsProgress = True
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub

    Private Sub mnuCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheck.Click
        ' A tap while a check is running is passed over.
        If bgwCheck.IsBusy Then Exit Sub
        lblDescription.Text = getString("update_connecting")
        bgwCheck.RunWorkerAsync()
    End Sub

    Private Sub bgwCheck_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwCheck.DoWork
        Try
            Dim sResult As String
            ' The steps 10, 50, 75 and 100 are fixed checkpoints that drive the progress bar.
            bgwCheck.ReportProgress(10)
            Dim request As HttpWebRequest = HttpWebRequest.Create(UpdateUrl)
            Dim response As HttpWebResponse = request.GetResponse()
            Dim receiveStream As Stream = response.GetResponseStream()
            Dim readStream As New StreamReader(receiveStream, System.Text.Encoding.GetEncoding("utf-8"))
            bgwCheck.ReportProgress(50)
            lblDescription.Invoke(delStatus, getString("update_checkingversion"))

            Dim read(256) As [Char]
            Dim numBytes As Integer
            numBytes = readStream.Read(read, 0, 256)

            sResult = ""
            ' Read returns 0 only at end of stream. Each chunk is appended using its real length,
            ' because the last chunk can be shorter than the buffer.
            Do While (numBytes > 0)
                sResult += New [String](read, 0, numBytes)
                numBytes = readStream.Read(read, 0, 256)
            Loop

            bgwCheck.ReportProgress(75)

            sResult = sResult.Trim

            readStream.Close()
            response.Close()

            Dim xdocVersion As New XmlDocument
            Dim xnodRoot As XmlNode
            ' With no resolver, any external DTD or entity named in the feed is not fetched.
            xdocVersion.XmlResolver = Nothing
            xdocVersion.LoadXml(sResult)
            ' If this node or its children are absent, the member access below throws. The catch
            ' then leaves e.Result as Nothing.
            xnodRoot = xdocVersion.SelectSingleNode("//applications/application[@name='VoipSMS']")
            urResult.Version = xnodRoot.Item("version").Attributes("nr").Value
            urResult.Date = xnodRoot.Item("version").Attributes("date").Value
            urResult.URL = xnodRoot.Item("url").InnerText

            ' The dots are stripped and the digits are compared as integers. For example, remote
            ' "2.1.0" becomes 210, local "2.0.5" becomes 205, and since 210 > 205 the result is
            ' True.
            If CInt(urResult.Version.Replace(".", "")) > CInt(strApplicationVersion.Replace(".", "")) Then
                e.Result = True
            Else
                e.Result = False
            End If
            bgwCheck.ReportProgress(100)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bgwCheck_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwCheck.ProgressChanged
        prbProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub bgwCheck_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwCheck.RunWorkerCompleted
        lblDescription.Text = getString("update_completed")
        ' When DoWork fails, e.Result stays Nothing, and the check is reported as failed.
        If e.Result Is Nothing Then
            MessageBox.Show(getString("failed"), strApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        ElseIf CBool(e.Result) = True Then
            Dim result As DialogResult = MessageBox.Show(String.Format(getString("update_newversionavailable"), urResult.Version, urResult.Date), strApplicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = Windows.Forms.DialogResult.Yes AndAlso IsWebUrl(urResult.URL) Then
                ' On Unix, xdg-open is started directly with the URL in quotes. Elsewhere, the URL
                ' itself is given as the file to start.
                If Environment.OSVersion.Platform = PlatformID.Unix Then
                    Process.Start(New ProcessStartInfo("xdg-open", ControlChars.Quote & urResult.URL & ControlChars.Quote) With {.UseShellExecute = False})
                Else
                    Process.Start(New ProcessStartInfo(urResult.URL, ""))
                End If
            End If
        Else
            MessageBox.Show(getString("update_nonewversionavailable"), strApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Sub
End Class
