' Sends each queued message as an HTTP GET to the account's link on a BackgroundWorker, logging
' each step into txtResponse and moving the progress bar. Account and MessageQueue must be set
' before the form loads, because Load starts the worker at once. Each reply is parsed as XML, and
' the first rejected message stops the run. When every message is accepted, a one-second timer
' closes the dialog with OK; otherwise the dialog stays open so the log can be read or copied.
Imports System.Net
Imports System.IO
Imports System.ComponentModel
Imports System.Threading
Imports System.Xml
Public Class frmSendMessage
    Inherits System.Windows.Forms.Form
    'we'll keep a reference to the recipientlist here
    Dim lstMessages As List(Of Message)
    Dim accAccount As Account
    Dim WithEvents bgwSend As New BackgroundWorker

    Private WithEvents tmrTimeOut As System.Windows.Forms.Timer
    Delegate Sub delUpdateStatus(ByVal Message As String)
    ''' <summary>
    ''' Controls may only be touched on the thread that created them, so the worker calls this
    ''' through txtResponse.Invoke, which blocks until UpdateStatus has run and keeps log lines in
    ''' order.
    ''' </summary>
    Dim delStatus As delUpdateStatus = AddressOf UpdateStatus
    Private Sub UpdateStatus(ByVal Message As String)
        txtResponse.Text &= Message
    End Sub
    Public Property MessageQueue() As List(Of Message)
        Get
            Return lstMessages
        End Get
        Set(ByVal Value As List(Of Message))
            lstMessages = Value
        End Set

    End Property
    Public Property Account() As Account
        Get
            Return accAccount
        End Get
        Set(ByVal Value As Account)
            accAccount = Value
        End Set
    End Property

    Public Sub New()
        Me.InitializeComponent()
        tmrTimeOut = New System.Windows.Forms.Timer
        ' One-second delay before the dialog closes itself; the timer stays off until the worker
        ' reports success.
        tmrTimeOut.Interval = 1000
        bgwSend.WorkerReportsProgress = True


    End Sub

    Private Sub frmSendMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ipKeyboard.Enabled = False
        ' Without an account or at least one message the worker is never started, and the dialog
        ' stays open.
        If Not Account Is Nothing AndAlso Not MessageQueue Is Nothing AndAlso MessageQueue.Count > 0 Then
            Cursor.Current = Cursors.WaitCursor
            bgwSend.RunWorkerAsync()
        Else
            MessageBox.Show(getString("error_sendmessage_failed"))
        End If

    End Sub

    
    Private Sub bgwSend_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwSend.DoWork
        'we're in a separate thread now...
        'we won't update the form directly
        'instead we'll askt the form to modify UI controls and so on
        Dim blnSent As Boolean

        ' A bound of 256 gives 257 slots, so each read of up to 256 characters fits.
        Dim chrResponse(256) As Char
        Dim intLength, intCount As Integer
        Dim strResponse, strURL, strPart, strResult, strTail As String
        intCount = 0
        Try
            'quickly sleep the thread so the GUI loads first.
            Thread.Sleep(10)
            'report progress - 0%
            bgwSend.ReportProgress(0)
            'enumerate over the list of messages
            For Each Message In lstMessages
                'update the UI
                intCount += 1
                ' Each message adds half its share, so with 4 messages, message 1 reports 100 / 8
                ' * 1 = 12.5, converted to 12, and message 4 reports 50; the bar reaches 100 only
                ' after the loop.
                bgwSend.ReportProgress(100 / (lstMessages.Count * 2) * intCount)
                txtResponse.Invoke(delStatus, String.Format(getString("sendmessage_message_of"), intCount.ToString, lstMessages.Count) & "..." & vbCrLf)
                If Not Message.RecipientName = "" Then
                    txtResponse.Invoke(delStatus, getString("sendmessage_recipient") & " " & Message.RecipientName & " (" & Message.RecipientNr & ")" & vbCrLf)
                Else
                    txtResponse.Invoke(delStatus, getString("sendmessage_recipient") & " " & Message.RecipientNr & vbCrLf)
                End If
                txtResponse.Invoke(delStatus, getString("sendmessage_sending"))
                'build the URL
                strTail = "&from=" & EncodeQueryValue(Account.Sender) & _
                "&to=" & EncodeQueryValue(Message.RecipientNr) & _
                "&text=" & EncodeQueryValue(Message.Body)
                strURL = Me.Account.Link & _
                "?username=" & EncodeQueryValue(Account.Username) & _
                "&password=" & EncodeQueryValue(Account.Password) & _
                strTail

                'create a new hTTP Webrequest.
                Dim hWReq As HttpWebRequest = WebRequest.Create(strURL)
                'get the response
                Dim hWRes As HttpWebResponse = hWReq.GetResponse
                'get the stream.
                Dim hResStream As Stream = hWRes.GetResponseStream()
                'create a streamreader.
                Dim hReader As New StreamReader(hResStream, System.Text.Encoding.GetEncoding("utf-8"))
                'read the response.
                intLength = hReader.Read(chrResponse, 0, 256)
                strResponse = ""
                'we have a 256 char limit. Therefore we'll be looping
                While intLength > 0
                    strPart = New String(chrResponse, 0, intLength)
                    strResponse &= strPart
                    intLength = hReader.Read(chrResponse, 0, 256)
                End While
                strResponse = strResponse.Trim
                'close the streams
                hReader.Close()
                hWRes.Close()
                'process the response
                'parse the xml.
                Dim doc As New XmlDocument
                ' With no resolver, external DTDs or entities named in the reply are not fetched.
                doc.XmlResolver = Nothing
                ' The reply needs an SmsResponse root with result and description children. A
                ' missing element gives a null reference, and result text that Visual Basic can't
                ' convert to Boolean throws; both end in the Catch.
                doc.LoadXml(strResponse)
                'Response:
                blnSent = doc("SmsResponse")("result").InnerText

                strResult = doc("SmsResponse")("description").InnerText
                If blnSent = True Then
                    txtResponse.Invoke(delStatus, getString("sendmessage_done") & vbCrLf)

                Else
                    txtResponse.Invoke(delStatus, getString("sendmessage_failed") & vbCrLf)
                    txtResponse.Invoke(delStatus, getString("sendmessage_operationaborted") & vbCrLf)
                    txtResponse.Invoke(delStatus, getString("sendmessage_error") & strResult & vbCrLf & vbCrLf)
                    txtResponse.Invoke(delStatus, getString("sendmessage_details") & Me.Account.Link & _
                        "?username=" & EncodeQueryValue(Account.Username) & "&password=" & New String("*"c, 8) & strTail & _
                        vbCrLf & vbCrLf & doc.InnerXml)
                    ' Leaving the loop skips the remaining messages and leaves blnSent False as
                    ' the worker's result.
                    Exit For
                End If
                'store the sent message in the sent messages
                If modMain.Settings.getSetting("store") = "1" Then
                    ' Only accepted messages get here, since a rejection exits the loop first, so
                    ' Sent is True.
                    Message.Sent = blnSent
                    Message.DateTime = Date.Now
                    Message.Read = True
                    StoreProvider.getProvider(StoreProvider.Folder.SentItems).Add(Message)

                End If
            Next


            'report progress - 100%
            bgwSend.ReportProgress(100)
            ' This is True only when the loop finished without a rejection.
            e.Result = blnSent
        Catch ex As Exception
            txtResponse.Invoke(delStatus, getString("failed") & vbCrLf & getString("sendmessage_erroroccured") & " " & vbCrLf & vbCrLf & ex.ToString)
            Debug.Write(ex.Message)
            ' Any failure in building, sending or parsing counts as not sent, so the dialog won't
            ' close itself.
            e.Result = False
        End Try

    End Sub

    ''' <summary>
    ''' Percent-encodes a query value and turns Nothing into an empty string, e.g. "a b&amp;c"
    ''' becomes "a%20b%26c".
    ''' </summary>
    Private Shared Function EncodeQueryValue(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Uri.EscapeDataString(Value)
    End Function

    Private Sub bgwSend_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwSend.ProgressChanged
        'update the progress bar
        prbProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub bgwSend_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwSend.RunWorkerCompleted
        Cursor.Current = Cursors.Default
        ' Only the True result set in DoWork starts the timer.
        If e.Result Then
            tmrTimeOut.Enabled = True
        End If


    End Sub

    Private Sub tmrTimeOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimeOut.Tick
        ' Setting DialogResult on a modal form closes it, so the first tick ends the dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    
    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        txtResponse.SelectAll()
    End Sub

    
    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        If Not txtResponse.SelectedText = "" Then
            Clipboard.SetDataObject(txtResponse.SelectedText)
        End If
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub
End Class
