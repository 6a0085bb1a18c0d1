' Stand-in for the phone itself: its contacts, the programs registered to be started for an
' incoming SMS, and the SMS it holds for them, kept as files in the folder named by the
' environment variable PHONE_DIR (by default ~/.phone):
'   contacts.txt          one contact a line: name;mobile number
'   launchers.txt         one launcher a line: key, program, arguments, action, separated by tabs
'   held/<key>/*.sms      an SMS held for that launcher: number, name, time received, text
'   inbox.txt             the SMS the phone kept itself
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.PocketOutlook.MessageInterception

Public Class Launcher
    Public Key As String
    Public Program As String
    Public Arguments As String
    Public Action As InterceptionAction
End Class

Public Module Phone

    Public ReadOnly Property Folder As String
        Get
            Dim strFolder As String = Environment.GetEnvironmentVariable("PHONE_DIR")
            If String.IsNullOrEmpty(strFolder) Then strFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".phone")
            Directory.CreateDirectory(strFolder)
            Return strFolder
        End Get
    End Property

    Private ReadOnly Property LauncherFile As String
        Get
            Return Path.Combine(Folder, "launchers.txt")
        End Get
    End Property

    Public Function ReadContacts() As List(Of Contact)
        Dim lstContacts As New List(Of Contact)
        Dim strFile As String = Path.Combine(Folder, "contacts.txt")
        If File.Exists(strFile) Then
            For Each strLine As String In File.ReadAllLines(strFile)
                Dim arrParts() As String = strLine.Split(";"c)
                If arrParts.Length = 2 Then lstContacts.Add(New Contact With {.FileAs = arrParts(0).Trim, .MobileTelephoneNumber = arrParts(1).Trim})
            Next
        End If
        Return lstContacts
    End Function

    Public Function ReadLaunchers() As List(Of Launcher)
        Dim lstLaunchers As New List(Of Launcher)
        If File.Exists(LauncherFile) Then
            For Each strLine As String In File.ReadAllLines(LauncherFile)
                Dim arrParts() As String = strLine.Split(ControlChars.Tab)
                lstLaunchers.Add(New Launcher With {.Key = arrParts(0), .Program = arrParts(1), .Arguments = arrParts(2), .Action = CType([Enum].Parse(GetType(InterceptionAction), arrParts(3)), InterceptionAction)})
            Next
        End If
        Return lstLaunchers
    End Function

    ''' <summary>
    ''' Registers the launcher, or with Nothing for program only removes the one with that key.
    ''' </summary>
    Public Sub SetLauncher(ByVal key As String, ByVal program As String, ByVal arguments As String, ByVal action As InterceptionAction)
        Dim lstLines As New List(Of String)
        For Each lnLauncher As Launcher In ReadLaunchers()
            If lnLauncher.Key <> key Then lstLines.Add(String.Join(ControlChars.Tab, lnLauncher.Key, lnLauncher.Program, lnLauncher.Arguments, lnLauncher.Action.ToString))
        Next
        If program IsNot Nothing Then lstLines.Add(String.Join(ControlChars.Tab, key, program, arguments, action.ToString))
        File.WriteAllLines(LauncherFile, lstLines.ToArray)
    End Sub

    ''' <summary>
    ''' Holds an SMS for the launcher with that key, or keeps it in the phone's own inbox when key
    ''' is Nothing.
    ''' </summary>
    Public Sub Hold(ByVal key As String, ByVal sms As SmsMessage)
        Dim strText As String = String.Join(vbLf, sms.From.Address, sms.From.Name, sms.Received.ToString("o"), sms.Body)
        If key Is Nothing Then
            File.AppendAllText(Path.Combine(Folder, "inbox.txt"), strText.Replace(vbLf, ControlChars.Tab) & vbLf)
        Else
            Dim strFolder As String = Path.Combine(Folder, "held", key)
            Directory.CreateDirectory(strFolder)
            File.WriteAllText(Path.Combine(strFolder, DateTime.Now.Ticks.ToString("D20") & ".sms"), strText)
        End If
    End Sub

    ''' <summary>
    ''' Hands over, oldest first, the SMS held for the launcher with that key.
    ''' </summary>
    Public Function TakeHeld(ByVal key As String) As List(Of SmsMessage)
        Dim lstMessages As New List(Of SmsMessage)
        Dim strFolder As String = Path.Combine(Folder, "held", key)
        If Directory.Exists(strFolder) Then
            Dim arrFiles() As String = Directory.GetFiles(strFolder, "*.sms")
            Array.Sort(arrFiles)
            For Each strFile As String In arrFiles
                Dim arrParts() As String = File.ReadAllText(strFile).Split({vbLf}, 4, StringSplitOptions.None)
                File.Delete(strFile)
                lstMessages.Add(New SmsMessage With {.From = New Recipient With {.Address = arrParts(0), .Name = arrParts(1)}, .Received = DateTime.Parse(arrParts(2), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind), .Body = arrParts(3)})
            Next
        End If
        Return lstMessages
    End Function
End Module
