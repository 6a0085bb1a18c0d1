''' <summary>
''' Holds one account's name, link, username, password and sender as plain strings. ToString returns
''' only Name, so wherever the framework displays an Account through ToString, such as in a list
''' box, just the name appears.
''' </summary>
Public Class Account
    ''' <summary>
    ''' All five fields start as empty strings, so a property read before any assignment returns ""
    ''' rather than Nothing.
    ''' </summary>
    Private strName As String = ""
    Private strLink As String = ""
    Private strUsername As String = ""
    Private strPassword As String = ""
    Private strSender As String = ""

    Public Property Name() As String
        Get
            Return Me.strName
        End Get
        Set(ByVal value As String)
            Me.strName = value
        End Set
    End Property

    Public Property Link() As String
        Get
            Return Me.strLink
        End Get
        Set(ByVal value As String)
            Me.strLink = value
        End Set
    End Property

    Public Property Username() As String
        Get
            Return Me.strUsername
        End Get
        Set(ByVal value As String)
            Me.strUsername = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return Me.strPassword
        End Get
        Set(ByVal value As String)
            Me.strPassword = value
        End Set
    End Property

    Public Property Sender() As String
        Get
            Return Me.strSender
        End Get
        Set(ByVal value As String)
            Me.strSender = value
        End Set
    End Property

    ''' <summary>
    ''' An account whose name was never set shows as empty text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class
