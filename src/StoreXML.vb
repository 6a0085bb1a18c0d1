' Keeps one folder's messages in an XML file whose root "messages" holds a "message" element per
' message. Each has date, time, read and sent attributes, a "recipient" child carrying name and
' nr, and a "body" child. Add edits the file through XmlDocument, Save and Export write the same
' shape with XmlTextWriter, and Load and Import read it forward with XmlTextReader, which needs
' the children in exactly that order. Delete and the Mark methods Load the list, sort it with
' MessageSort, Clear the file and Add each message back, one load and save per message.
Imports Microsoft.WindowsMobile.PocketOutlook
Imports System.Xml
Imports System.Text
Imports System.IO
Public Class StoreXML
    Inherits VoipSMS.StoreProvider

    Private fSelectedFolder As VoipSMS.StoreProvider.Folder

    Public Sub New( _
ByVal SelectedFolder As VoipSMS.StoreProvider.Folder)
        fSelectedFolder = SelectedFolder
    End Sub

    ''' <summary>
    ''' Each call loads the whole document, attaches the new element under the root and saves the
    ''' file again. A missing file is first created with an empty root; if it still does not exist,
    ''' nothing is written and False is returned.
    ''' </summary>
    Public Overrides Function Add(ByVal msg As Message) As Boolean
        Dim xDoc As XmlDocument = New XmlDocument
        If Not System.IO.File.Exists(FileName) Then CreateFile()
        If System.IO.File.Exists(FileName) Then

            Dim xBody As XmlElement
            Dim xMessage As XmlElement
            Dim xRecipient As XmlElement

            Dim xDate As XmlAttribute
            Dim xTime As XmlAttribute
            Dim xRecipientName As XmlAttribute
            Dim xRecipientNr As XmlAttribute
            Dim xSent As XmlAttribute
            Dim xRead As XmlAttribute


            xDoc.Load(FileName)
            xMessage = xDoc.CreateElement("message")
            xDate = xDoc.CreateAttribute("date")
            ' The stored date and time are the message's own. With "ddMMyyyy" and "HHmm", 5 March
            ' 2024 at 14:07 gives "05032024" and "1407", and seconds are dropped.
            xDate.Value() = msg.DateTime.ToString("ddMMyyyy")
            xTime = xDoc.CreateAttribute("time")
            xTime.Value() = msg.DateTime.ToString("HHmm")
            xSent = xDoc.CreateAttribute("sent")
            xSent.Value = IIf(msg.Sent = True, "1", "0").ToString
            xRead = xDoc.CreateAttribute("read")
            xRead.Value = IIf(msg.Read = True, "1", "0").ToString
            xMessage.Attributes.Append(xDate)
            xMessage.Attributes.Append(xTime)
            xMessage.Attributes.Append(xRead)
            xMessage.Attributes.Append(xSent)

            xRecipient = xDoc.CreateElement("recipient")
            xRecipientName = xDoc.CreateAttribute("name")
            xRecipientName.Value = msg.RecipientName
            xRecipientNr = xDoc.CreateAttribute("nr")
            xRecipientNr.Value = msg.RecipientNr
            xRecipient.Attributes.Append(xRecipientName)
            xRecipient.Attributes.Append(xRecipientNr)

            xBody = xDoc.CreateElement("body")
            xBody.InnerText = msg.Body

            xMessage.AppendChild(xRecipient)
            xMessage.AppendChild(xBody)


            ' SelectSingleNode("messages") finds the root by name, so it depends on the root name
            ' CreateFile writes.
            xDoc.SelectSingleNode("messages").AppendChild(xMessage)
                xDoc.Save(FileName)
                Return True
        Else
            Return False
        End If


End Function

    ''' <summary>
    ''' A missing file gives an empty list; unlike the text store, parse errors are not caught here
    ''' and reach the caller.
    ''' </summary>
    Public Overrides Function Load() As System.Collections.Generic.List(Of Message)

        Dim lstMessages As New List(Of Message)
        If System.IO.File.Exists(FileName) Then
            Using xRead As XmlTextReader = New XmlTextReader(FileName)
                xRead.Read()
                ' Read moves onto the first node, then ReadStartElement skips the declaration and
                ' steps into the root, failing if the root is not "messages".
                xRead.ReadStartElement("messages")
                While Not xRead.EOF
                    Dim rdMessage As New Message
                    ' The loop stops at the first node that is not a start element, normally the
                    ' root's end tag. An empty root written as <messages /> leaves the reader at
                    ' end of file, so no message is read.
                    If xRead.IsStartElement() Then
                    Else
                        Exit While
                    End If
                    xRead.MoveToContent()
                    Dim sDate As String = xRead.GetAttribute("date")
                    Dim sTime As String = xRead.GetAttribute("time")
                    rdMessage.Sent = (xRead.GetAttribute("sent") = "1")
                    rdMessage.Read = (xRead.GetAttribute("read") = "1")
                    ' Date "31122023" and time "0905" give 31 December 2023 09:05:00, with the
                    ' substrings converted to integers. A missing attribute returns Nothing, and
                    ' Substring then throws.
                    rdMessage.DateTime = New Date(sDate.Substring(4, 4), sDate.Substring(2, 2), sDate.Substring(0, 2), sTime.Substring(0, 2), sTime.Substring(2, 2), 0)
                    xRead.ReadStartElement("message")
                    xRead.MoveToContent()
                    rdMessage.RecipientName = xRead.GetAttribute("name")
                    rdMessage.RecipientNr = xRead.GetAttribute("nr")
                    ' Files written here store recipient as an empty element, so ReadStartElement
                    ' consumes it whole and MoveToContent lands on body.
                    xRead.ReadStartElement("recipient")
                    xRead.MoveToContent()
                    xRead.ReadStartElement("body")
                    rdMessage.Body = xRead.ReadString
                    ' This closes body and the next call closes message, leaving the reader on the
                    ' next message or on the root's end tag.
                    xRead.ReadEndElement()
                    xRead.ReadEndElement()
                    lstMessages.Add(rdMessage)
                End While
            End Using
        End If
        Return lstMessages
    End Function

    ''' <summary>
    ''' Writes a declaration and an empty messages root, replacing any existing file; Add calls this
    ''' when the folder file is missing.
    ''' </summary>
    Public Sub CreateFile()
        Dim xWrite As XmlTextWriter = New XmlTextWriter(FileName, Encoding.Default)

        xWrite.WriteStartDocument()
        xWrite.WriteStartElement("messages")
        xWrite.WriteEndElement()
        xWrite.WriteEndDocument()
        xWrite.Flush()
        xWrite.Close()
    End Sub

    ''' <summary>
    ''' Reads the folder through the provider getProvider returns for this object's folder. Writes a
    ''' new file at Filename, replacing earlier contents, in the layout Import reads.
    ''' </summary>
    Public Overrides Function Export(ByVal Filename As String) As Boolean
        Dim lstMessages As List(Of Message)
        lstMessages = StoreProvider.getProvider(fSelectedFolder).Load()
        Dim xWrite As XmlTextWriter = New XmlTextWriter(Filename, Encoding.Default)

        xWrite.WriteStartDocument()
        xWrite.WriteStartElement("messages")
        For Each msg As Message In lstMessages
            xWrite.WriteStartElement("message")
            xWrite.WriteAttributeString("date", msg.DateTime.ToString("ddMMyyyy"))
            xWrite.WriteAttributeString("time", msg.DateTime.ToString("HHmm"))
            xWrite.WriteAttributeString("sent", IIf(msg.Sent = True, "1", "0").ToString)
            xWrite.WriteAttributeString("read", IIf(msg.Read = True, "1", "0").ToString)
            xWrite.WriteStartElement("recipient")
            xWrite.WriteAttributeString("name", msg.RecipientName)
            xWrite.WriteAttributeString("nr", msg.RecipientNr)
            xWrite.WriteEndElement()
            xWrite.WriteElementString("body", msg.Body)
            xWrite.WriteEndElement()

        Next
        xWrite.WriteEndElement()
        xWrite.WriteEndDocument()
        xWrite.Flush()
        xWrite.Close()
        Return True
    End Function

    ''' <summary>
    ''' Parses like Load but hands each message straight to Add on getProvider's store for this
    ''' folder. A missing file returns True; any failure returns False, and messages already added
    ''' stay. Finally closes the reader on every path.
    ''' </summary>
    Public Overrides Function Import(ByVal Filename As String) As Boolean
        Dim xRead As XmlTextReader = Nothing
        Try
            If System.IO.File.Exists(Filename) Then
                xRead = New XmlTextReader(Filename)
                xRead.Read()
                xRead.ReadStartElement("messages")
                While Not xRead.EOF
                    Dim importMessage As New Message
                    If xRead.IsStartElement() Then
                    Else
                        Exit While
                    End If
                    xRead.MoveToContent()
                    Dim sDate As String = xRead.GetAttribute("date")
                    Dim sTime As String = xRead.GetAttribute("time")
                    importMessage.Sent = (xRead.GetAttribute("sent") = "1")
                    importMessage.Read = (xRead.GetAttribute("read") = "1")
                    importMessage.DateTime = New Date(sDate.Substring(4, 4), sDate.Substring(2, 2), sDate.Substring(0, 2), sTime.Substring(0, 2), sTime.Substring(2, 2), 0)
                    xRead.ReadStartElement("message")
                    xRead.MoveToContent()
                    importMessage.RecipientName = xRead.GetAttribute("name")
                    importMessage.RecipientNr = xRead.GetAttribute("nr")
                    xRead.ReadStartElement("recipient")
                    xRead.MoveToContent()
                    xRead.ReadStartElement("body")
                    importMessage.Body = xRead.ReadString
                    xRead.ReadEndElement()
                    xRead.ReadEndElement()
                    StoreProvider.getProvider(fSelectedFolder).Add(importMessage)
                End While

                xRead.Close()
            End If
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Not xRead Is Nothing Then
                xRead.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' File.Delete raises no error when the file is already missing; the next Add recreates the
    ''' file through CreateFile.
    ''' </summary>
    Public Overrides Function Clear() As Boolean
        System.IO.File.Delete(FileName)
        Return True
    End Function


    ''' <summary>
    ''' Removes the first entry equal to msg, then clears the file and Adds the sorted rest back;
    ''' Clear must come first because Add appends. Returns True whether or not anything matched, and
    ''' the file is untouched when nothing did.
    ''' </summary>
    Public Overrides Function Delete(ByVal msg As VoipSMS.Message) As Boolean
        Dim lstMessages As List(Of VoipSMS.Message)
        Dim bRemoved As Boolean = False
        lstMessages = Me.Load
        bRemoved = lstMessages.Remove(msg)
        If bRemoved Then
            lstMessages.Sort(New MessageSort)
            Clear()
            For Each m As VoipSMS.Message In lstMessages
                Add(m)
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Every folder other than SentItems, Inbox included, uses inbox.xml.
    ''' </summary>
    Public Overrides ReadOnly Property FileName() As String
        Get
            Select Case fSelectedFolder
                Case StoreProvider.Folder.Inbox
                    Return IO.Path.Combine(VoipSMS.ApplicationPath, "inbox.xml")
                Case StoreProvider.Folder.SentItems
                    Return IO.Path.Combine(VoipSMS.ApplicationPath, "sentitems.xml")
                Case Else
                    Return IO.Path.Combine(VoipSMS.ApplicationPath, "inbox.xml")
            End Select

        End Get
    End Property

    Public Overrides Function MarkRead(ByVal msg As VoipSMS.Message) As Boolean
        Dim lstMessages As List(Of VoipSMS.Message)
        Dim bMoved As Boolean = False
        lstMessages = Load()
        If lstMessages.IndexOf(msg) > -1 Then
            ' bMoved is True only when the entry was unread, so an entry that is already read
            ' leads to no sort and no rewrite. A found entry returns True either way; False means
            ' no entry equals msg.
            bMoved = Not lstMessages.Item(lstMessages.IndexOf(msg)).Read
            lstMessages.Item(lstMessages.IndexOf(msg)).Read = True
            If bMoved Then
                lstMessages.Sort(New MessageSort)
                Clear()
                For Each m As VoipSMS.Message In lstMessages
                    Add(m)
                Next
            End If
            Return True
        Else
            Return False
        End If
    End Function
    Public Overrides Function MarkUnread(ByVal msg As VoipSMS.Message) As Boolean
        Dim lstMessages As List(Of VoipSMS.Message)
        Dim bMoved As Boolean = False
        lstMessages = Load()
        If lstMessages.IndexOf(msg) > -1 Then
            ' As in MarkRead, the file is rewritten only when the entry was read before.
            bMoved = lstMessages.Item(lstMessages.IndexOf(msg)).Read
            lstMessages.Item(lstMessages.IndexOf(msg)).Read = False
            If bMoved Then
                lstMessages.Sort(New MessageSort)
                Clear()
                For Each m As VoipSMS.Message In lstMessages
                    Add(m)
                Next
            End If
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Replaces the folder file with the given list in the layout Add and Load use; an empty list
    ''' yields an empty root that Load reads as no messages.
    ''' </summary>
    Public Overrides Function Save(ByVal Messages As System.Collections.Generic.List(Of Message)) As Boolean
        Dim xWrite As XmlTextWriter = New XmlTextWriter(FileName, Encoding.Default)
        xWrite.WriteStartDocument()
        xWrite.WriteStartElement("messages")
        For Each msg As Message In Messages

            xWrite.WriteStartElement("message")
            xWrite.WriteAttributeString("date", msg.DateTime.ToString("ddMMyyyy"))
            xWrite.WriteAttributeString("time", msg.DateTime.ToString("HHmm"))
            xWrite.WriteAttributeString("sent", IIf(msg.Sent = True, "1", "0").ToString)
            xWrite.WriteAttributeString("read", IIf(msg.Read = True, "1", "0").ToString)
            xWrite.WriteStartElement("recipient")
            xWrite.WriteAttributeString("name", msg.RecipientName)
            xWrite.WriteAttributeString("nr", msg.RecipientNr)
            xWrite.WriteEndElement()
            xWrite.WriteElementString("body", msg.Body)
            xWrite.WriteEndElement()
        Next
        xWrite.WriteEndElement()
        xWrite.WriteEndDocument()
        xWrite.Flush()

        xWrite.Close()
        Return True
    End Function

End Class
