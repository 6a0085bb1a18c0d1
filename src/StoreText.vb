' Keeps one folder's messages in a plain text file, one message per line, with the folder given at
' construction choosing the file through FileName. Each line holds date, time, recipient number,
' recipient name, body, sent flag and read flag, each preceded by a separator character. Add, Save
' and Export write lines this way and ParseLine splits them back. Edits to a single message Load
' the list, change it, sort it with MessageSort, Clear the file and write every message again.
Imports System.IO
Imports Microsoft.WindowsMobile.PocketOutlook
Public Class StoreText
    Inherits VoipSMS.StoreProvider


    Private fSelectedFolder As VoipSMS.StoreProvider.Folder
    ''' <summary>
    ''' Separator candidates in order of preference; a line uses the first one absent from its body,
    ''' so splitting on it cannot cut the body apart. The recipient fields are not checked.
    ''' </summary>
    Private arrSeparators() As Char = {"^"c, "|"c, "%"c, "~"c, "*"c, "<"c, ">"c}

    Public Sub New(ByVal SelectedFolder As VoipSMS.StoreProvider.Folder)
        fSelectedFolder = SelectedFolder
    End Sub

    ''' <summary>
    ''' Appends one line, and StreamWriter creates the file when it is missing. A body "a^b"
    ''' contains "^" but not "|", so "|" is used; if a body holds every candidate, "^" stays.
    ''' </summary>
    Public Overrides Function Add(ByVal msg As Message) As Boolean
        Dim swFile As StreamWriter
        Dim Separate As Char
        swFile = New StreamWriter(FileName, True)
        Separate = arrSeparators(0)

        For index = 0 To arrSeparators.Length - 1

            If msg.Body.IndexOf(arrSeparators(index)) < 0 Then
                Separate = arrSeparators(index)
                Exit For
            End If
        Next
        ' With "^", 5 March 2024 14:07, number 555, name Desk, body hi, sent and unread, the line
        ' is ^05032024^1407^555^Desk^hi^1^0.
        swFile.WriteLine(Separate.ToString & msg.DateTime.ToString("ddMMyyyy") & Separate.ToString & msg.DateTime.ToString("HHmm") & Separate.ToString & msg.RecipientNr & Separate.ToString & msg.RecipientName & Separate.ToString & msg.Body & Separate.ToString & IIf(msg.Sent = True, "1", "0").ToString & Separate.ToString & IIf(msg.Read = True, "1", "0").ToString)
        swFile.Flush()
        swFile.Close()
        Return True
    End Function

    ''' <summary>
    ''' A missing file gives an empty list; any failure, such as a line ParseLine rejects, gives
    ''' Nothing rather than a partial list.
    ''' </summary>
    Public Overrides Function Load() As System.Collections.Generic.List(Of Message)

        Dim lstMessages As New List(Of Message)
        Try
            If System.IO.File.Exists(FileName) Then
                Dim msg As Message
                Dim sLine As String
                Using srFile As New StreamReader(FileName)
                    Do Until srFile.EndOfStream = True
                        sLine = srFile.ReadLine
                        msg = ParseLine(sLine)
                        lstMessages.Add(msg)
                    Loop
                End Using
            End If
            Return lstMessages
        Catch ex As Exception
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Appends to Filename rather than overwriting it, so repeated exports accumulate in the
    ''' same file. Returns False, writing nothing, when the folder can't be read.
    ''' </summary>
    Public Overrides Function Export(ByVal Filename As String) As Boolean

        Dim lstMessages As List(Of Message)
        ' Messages come through the provider getProvider returns for this object's folder, not
        ' through Me.Load.
        lstMessages = VoipSMS.StoreProvider.getProvider(fSelectedFolder).Load
        If lstMessages Is Nothing Then Return False
        Dim swFile As New StreamWriter(Filename, True)
        Dim Separate As Char
        Separate = arrSeparators(0)
        ' The separator is searched per message, so lines in one export may use different
        ' separators; ParseLine copes by reading each line's first character.
        For Each msg As Message In lstMessages

            For index = 0 To arrSeparators.Length - 1
                If msg.Body.IndexOf(arrSeparators(index)) < 0 Then
                    Separate = arrSeparators(index)
                    Exit For
                End If
            Next
            swFile.WriteLine(Separate.ToString & msg.DateTime.ToString("ddMMyyyy") & Separate.ToString & msg.DateTime.ToString("HHmm") & Separate.ToString & msg.RecipientNr & Separate.ToString & msg.RecipientName & Separate.ToString & msg.Body & Separate.ToString & IIf(msg.Sent = True, "1", "0").ToString & Separate.ToString & IIf(msg.Read = True, "1", "0").ToString)
        Next
        swFile.Flush()
        swFile.Close()
        Return True
    End Function

    ''' <summary>
    ''' Each parsed line is added through getProvider's store for this folder. A missing file still
    ''' returns True; a bad line returns False, and the lines added before it stay.
    ''' </summary>
    Public Overrides Function Import(ByVal Filename As String) As Boolean
        Try

            If System.IO.File.Exists(Filename) Then
                Dim msg As Message
                Dim sLine As String
                Using srFile As New StreamReader(Filename)
                    Do Until srFile.EndOfStream = True
                        sLine = srFile.ReadLine
                        msg = ParseLine(sLine)
                        VoipSMS.StoreProvider.getProvider(fSelectedFolder).Add(msg)
                    Loop
                End Using
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' A line's first character is its separator, so parts(0) is empty and the fields start at
    ''' parts(1). For "|31122023|0905|555|Desk|a^b|0|1" the date gets year 2023, month 12, day 31,
    ''' time 09:05 and seconds 0, with VB converting the substrings to integers. Missing trailing
    ''' fields keep the Message defaults; an empty line fails at Line(0) and the exception goes to
    ''' the caller.
    ''' </summary>
    Private Function ParseLine(ByVal Line As String) As Message
        Dim parts() As String
        Dim SeparateChar As Char
        Try
            SeparateChar = Line(0)
            parts = Line.Split(SeparateChar)
            ParseLine = New Message
            ParseLine.DateTime = New Date(parts(1).Substring(4, 4), parts(1).Substring(2, 2), parts(1).Substring(0, 2), parts(2).Substring(0, 2), parts(2).Substring(2, 2), 0)
            If parts.Length > 3 Then ParseLine.RecipientNr = parts(3)
            If parts.Length > 4 Then ParseLine.RecipientName = parts(4)
            If parts.Length > 5 Then ParseLine.Body = parts(5)
            If parts.Length > 6 Then ParseLine.Sent = (parts(6) = "1")
            If parts.Length > 7 Then ParseLine.Read = (parts(7) = "1")
        Catch ex As Exception
            Throw (ex)
        End Try

    End Function

    ''' <summary>
    ''' File.Delete does not fail on a missing file, so this also returns True in that case.
    ''' </summary>
    Public Overrides Function Clear() As Boolean
        System.IO.File.Delete(FileName)
        Return True
    End Function


    ''' <summary>
    ''' Same rewrite as in the XML store: remove the first equal entry, sort, delete, then add
    ''' the rest back. Returns False only when the folder can't be read.
    ''' </summary>
    Public Overrides Function Delete(ByVal msg As VoipSMS.Message) As Boolean
        Dim lstMessages As List(Of VoipSMS.Message)
        Dim bRemoved As Boolean = False
        lstMessages = Me.Load
        If lstMessages Is Nothing Then Return False
        ' When nothing equals msg, the file is left untouched.
        bRemoved = lstMessages.Remove(msg)
        If bRemoved Then
            lstMessages.Sort(New MessageSort)
            ' Clear must come first because Add appends; otherwise every remaining message would
            ' be written twice.
            Clear()
            For Each m As VoipSMS.Message In lstMessages
                Add(m)
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Every folder other than SentItems, Inbox included, uses inbox.txt.
    ''' </summary>
    Public Overrides ReadOnly Property FileName() As String
        Get
            Select Case fSelectedFolder
                Case StoreProvider.Folder.Inbox
                    Return IO.Path.Combine(ApplicationPath, "inbox.txt")
                Case StoreProvider.Folder.SentItems
                    Return IO.Path.Combine(ApplicationPath, "sentitems.txt")
                Case Else
                    Return IO.Path.Combine(ApplicationPath, "inbox.txt")
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Rewrites the file sorted, even when the entry was already read. False means the folder could
    ''' not be read or no entry equals msg.
    ''' </summary>
    Public Overrides Function MarkRead(ByVal msg As VoipSMS.Message) As Boolean
        Dim lstMessages As List(Of VoipSMS.Message)
        lstMessages = Load()
        If lstMessages Is Nothing Then Return False
        If lstMessages.IndexOf(msg) > -1 Then
            lstMessages.Item(lstMessages.IndexOf(msg)).Read = True
            lstMessages.Sort(New MessageSort)
            Clear()
            For Each m As VoipSMS.Message In lstMessages
                Add(m)
            Next
            Return True
        Else
            Return False
        End If
    End Function

    Public Overrides Function MarkUnread(ByVal msg As VoipSMS.Message) As Boolean
        Dim lstMessages As List(Of VoipSMS.Message)
        lstMessages = Load()
        If lstMessages Is Nothing Then Return False
        If lstMessages.IndexOf(msg) > -1 Then
            lstMessages.Item(lstMessages.IndexOf(msg)).Read = False
            lstMessages.Sort(New MessageSort)
            Clear()
            ' Save opens the file with append False, so it replaces the file contents itself.
            Save(lstMessages)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Writes the whole list in Add's line format, replacing the file; an empty list leaves an
    ''' empty file.
    ''' </summary>
    Public Overrides Function Save(ByVal Messages As System.Collections.Generic.List(Of Message)) As Boolean
        Dim swFile As StreamWriter
        Dim Separate As Char
        swFile = New StreamWriter(FileName, False)
        Separate = arrSeparators(0)
        For Each msg As Message In Messages

            For index = 0 To arrSeparators.Length - 1

                If msg.Body.IndexOf(arrSeparators(index)) < 0 Then
                    Separate = arrSeparators(index)
                    Exit For
                End If
            Next
            swFile.WriteLine(Separate.ToString & msg.DateTime.ToString("ddMMyyyy") & Separate.ToString & msg.DateTime.ToString("HHmm") & Separate.ToString & msg.RecipientNr & Separate.ToString & msg.RecipientName & Separate.ToString & msg.Body & Separate.ToString & IIf(msg.Sent = True, "1", "0").ToString & Separate.ToString & IIf(msg.Read = True, "1", "0").ToString)

        Next
            swFile.Flush()
            swFile.Close()

            Return True
    End Function


End Class
