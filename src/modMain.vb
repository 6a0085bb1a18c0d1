' Holds the program's shared state as module fields behind properties, so every form reaches one
' instance each of the settings, accounts, favorites, contact list and SMS interceptor. Main runs
' the window that Start builds. Start must load accounts, favorites and contacts before it creates
' frmMain. It wires the interceptor to that form only when -received is among the arguments.
' getString reads named text from the embedded strings resource, and the enums and Recipient are
' types the rest of the program shares.
Option Strict On
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports Microsoft.WindowsMobile
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.PocketOutlook.MessageInterception
Imports System.Resources

Module modMain

    Private frm As frmMain

    Public strApplicationName As String = "VoipSMS 2.4.0"
    Public strApplicationVersion As String = "2.4.0"
    Public strApplicationKey As String = "VoipSMS"
    ''' <summary>
    ''' The interceptor made at module start has no handler; Start swaps in a keyed one on
    ''' -received, and only that replacement is wired to the form.
    ''' </summary>
    Private miInterceptor As New MessageInterceptor
    Private clsSettings As New PocketSettings.Settings
    Private clsAccounts As New Accounts
    Private clsFavorites As New Favorites
    Private lstContacts As New List(Of Contact)
    ''' <summary>
    ''' Directory of the running assembly's local file, read once when the module starts.
    ''' </summary>
    Private strApplicationPath As String = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly.Location)
    Private strUpdateURL As String = "http://updates.example/VoipSMS.xml"

    Public ReadOnly Property ApplicationPath() As String
        Get
            Return strApplicationPath
        End Get
    End Property

    Public ReadOnly Property Settings() As PocketSettings.Settings
        Get
            Return clsSettings
        End Get
    End Property

    Public ReadOnly Property Accounts() As Accounts
        Get
            Return clsAccounts
        End Get
    End Property

    Public ReadOnly Property Favorites() As Favorites
        Get
            Return clsFavorites
        End Get
    End Property

    Public Property MessageInterceptor() As MessageInterceptor
        Get
            Return miInterceptor
        End Get
        Set(ByVal value As MessageInterceptor)
            miInterceptor = value
        End Set
    End Property

    Public Property OutlookContacts() As List(Of Contact)
        Get
            Return lstContacts
        End Get
        Set(ByVal value As List(Of Contact))
            lstContacts = value
        End Set
    End Property

    Public ReadOnly Property UpdateURL() As String
        Get
            Return strUpdateURL
        End Get
    End Property

    ''' <summary>
    ''' The program's start; the phone's interceptor starts it with -received for an incoming SMS.
    ''' </summary>
    Public Sub Main(ByVal args() As String)
        Application.Run(Start(args))
    End Sub

    ''' <summary>
    ''' Loads the accounts, favorites and contacts and makes the main window, which with -received
    ''' takes each SMS that the interceptor for strApplicationKey hands over.
    ''' </summary>
    Friend Function Start(ByVal args() As String) As frmMain
        Accounts.Load()
        Favorites.Load()
        OutlookContacts = Contact.GetContacts()
        System.Net.ServicePointManager.CertificatePolicy = New TrustAllCertificatePolicy
        frm = New frmMain
        ' Array.IndexOf compares each argument by string equality, so only an exact, case-matching
        ' "-received" gives an index of 0 or more; otherwise it returns -1 and no handler is
        ' attached.
        If Array.IndexOf(args, "-received") >= 0 Then
            MessageInterceptor = New MessageInterceptor(strApplicationKey, True)
            ' The handler is a method of frm, which is why the form is created first.
            AddHandler MessageInterceptor.MessageReceived, AddressOf frm.MessageReceived
        End If
        Return frm
    End Function

    Public Function getString(ByVal name As String) As String
        Dim ApplicationAssembly As [Assembly] = [Assembly].GetExecutingAssembly()
        ' A new ResourceManager is built on every call; GetString returns Nothing when no resource
        ' has the given name.
        Dim rm As New ResourceManager("VoipSMS.strings", ApplicationAssembly)

        Return rm.GetString(name)
    End Function

    Public Enum IncomingActionEnum
        None
        ViewMessage
        Notification
    End Enum

    Public Enum InterceptOptionEnum
        None
        SaveCopy
        Intercept
    End Enum

    Public Enum LanguageEnum
        English
    End Enum

    ''' <summary>
    ''' Pairs a display name with a phone number for one message recipient.
    ''' </summary>
    Public Structure Recipient
        Public Name As String
        Public Number As String
    End Structure
End Module
