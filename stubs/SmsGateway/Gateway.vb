' Stand-in for the VoIP provider's SMS gateway and for the update server: an HTTP server on
' 127.0.0.1 at the port it is given.
'   mono SmsGateway.exe <port> <username> <password> <outbox file> <files folder>
' A GET for .../sendsms.php checks username and password against the account it was started with,
' that "to" is a number and that "text" is not empty; then it appends the SMS (from, to, text,
' time, separated by tabs) to the outbox file and answers result 1, else result 0 with the reason in
' description, which is just "error" when the outbox can't be written. Any other path is served
' from the files folder, also when it is asked as a proxy.
Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security
Imports System.Text
Imports System.Text.RegularExpressions

Module Gateway
    Private strUsername, strPassword, strOutbox, strFiles As String

    Sub Main(ByVal args() As String)
        strUsername = args(1)
        strPassword = args(2)
        strOutbox = args(3)
        strFiles = args(4)
        Dim tlListener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        tlListener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        tlListener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & args(0))
        Do
            Using tcClient As TcpClient = tlListener.AcceptTcpClient()
                Try
                    Answer(tcClient.GetStream())
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal nsStream As NetworkStream)
        Dim srRequest As New StreamReader(nsStream, Encoding.ASCII)
        Dim strRequestLine As String = srRequest.ReadLine()
        Do While srRequest.ReadLine() <> ""
        Loop
        ' A proxied request names the whole URL, a direct one only the path.
        Dim uriTarget As New Uri(New Uri("http://127.0.0.1/"), strRequestLine.Split(" "c)(1))
        Dim strStatus As String = "200 OK"
        Dim strFile As String = Path.Combine(strFiles, uriTarget.AbsolutePath.TrimStart("/"c))
        Dim arrBody() As Byte
        If uriTarget.AbsolutePath.EndsWith("/sendsms.php") Then
            arrBody = Encoding.UTF8.GetBytes(SendSms(ReadQuery(uriTarget.Query)))
        ElseIf File.Exists(strFile) Then
            arrBody = File.ReadAllBytes(strFile)
        Else
            strStatus = "404 Not Found"
            arrBody = Encoding.UTF8.GetBytes("not found")
        End If
        Dim arrHead() As Byte = Encoding.ASCII.GetBytes("HTTP/1.0 " & strStatus & vbCrLf & "Content-Type: text/xml; charset=utf-8" & vbCrLf & "Content-Length: " & arrBody.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        nsStream.Write(arrHead, 0, arrHead.Length)
        nsStream.Write(arrBody, 0, arrBody.Length)
    End Sub

    Private Function ReadQuery(ByVal query As String) As Dictionary(Of String, String)
        Dim dicQuery As New Dictionary(Of String, String)
        For Each strPair As String In query.TrimStart("?"c).Split("&"c)
            Dim arrPair() As String = strPair.Split("="c)
            If arrPair.Length = 2 Then dicQuery(arrPair(0)) = Uri.UnescapeDataString(arrPair(1).Replace("+", " "))
        Next
        For Each strName As String In {"username", "password", "from", "to", "text"}
            If Not dicQuery.ContainsKey(strName) Then dicQuery(strName) = ""
        Next
        Return dicQuery
    End Function

    Private Function SendSms(ByVal query As Dictionary(Of String, String)) As String
        Dim strResult As String = "0"
        Dim strDescription As String
        If query("username") <> strUsername OrElse query("password") <> strPassword Then
            strDescription = "Wrong username or password"
        ElseIf Not Regex.IsMatch(query("to"), "^\+?\d+$") Then
            strDescription = "Not a number: " & query("to")
        ElseIf query("text") = "" Then
            strDescription = "No text"
        Else
            Try
                File.AppendAllText(strOutbox, String.Join(vbTab, query("from"), query("to"), query("text"), DateTime.Now.ToString("s")) & vbLf)
                strResult = "1"
                strDescription = "Message sent"
            Catch ex As Exception
                strDescription = "error"
            End Try
        End If
        Return "<?xml version=""1.0"" encoding=""utf-8""?><SmsResponse><result>" & strResult & "</result><description>" & SecurityElement.Escape(strDescription) & "</description></SmsResponse>"
    End Function
End Module
