''' <summary>
''' Holds one text message: its body, recipient number and name, timestamp, and sent and read flags.
''' The Body setter turns every line break into a space, so a body assigned through it contains no
''' CR or LF characters. ToString builds a one-line summary of date, time, recipient and body.
''' Equals treats two messages as equal when body, recipient number and timestamp match, and ignores
''' the name and both flags.
''' </summary>
Public Class Message
    Private strBody As String
    Private strRecipientNr, strRecipientName As String
    Private dtDateTime As DateTime
    Private blSent, blRead As Boolean

    Public Property Read() As Boolean
        Get
            Return Me.blRead
        End Get
        Set(ByVal Value As Boolean)
            Me.blRead = Value
        End Set
    End Property


    Public Property Sent() As Boolean
        Get
            Return Me.blSent
        End Get
        Set(ByVal Value As Boolean)
            Me.blSent = Value
        End Set
    End Property


    Public Property DateTime() As DateTime
        Get
            Return Me.dtDateTime
        End Get
        Set(ByVal Value As DateTime)
            Me.dtDateTime = Value
        End Set
    End Property


    Public Property RecipientNr() As String
        Get
            Return Me.strRecipientNr
        End Get
        Set(ByVal Value As String)
            Me.strRecipientNr = Value
        End Set
    End Property

    Public Property RecipientName() As String
        Get
            Return Me.strRecipientName
        End Get
        Set(ByVal Value As String)
            Me.strRecipientName = Value
        End Set
    End Property

    Public Property Body() As String
        Get
            Return Me.strBody
        End Get
        Set(ByVal Value As String)
            ' CrLf is replaced first so a two-character break becomes one space, not two. The
            ' later replacements catch any lone LF or CR. Example: "a" CrLf "b" becomes "a b".
            Value = Value.Replace(vbCrLf, " ")
            Value = Value.Replace(vbNewLine, " ")
            Value = Value.Replace(vbLf, " ")
            Value = Value.Replace(vbCr, " ")
            Me.strBody = Value
        End Set
    End Property

    Public Overrides Function ToString() As String
        ' With a name the result reads "date, time Name (Nr) body". Without one, the number stands
        ' alone. "d" and "t" are the current culture's short date and short time patterns.
        If RecipientName <> "" Then
            Return (DateTime.ToString("d") & ", " & DateTime.ToString("t") & " " & RecipientName & " (" & RecipientNr & ") " & Body)
        Else
            Return (DateTime.ToString("d") & ", " & DateTime.ToString("t") & " " & RecipientNr & " " & Body)
        End If
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If TypeOf obj Is VoipSMS.Message Then
            ' additional check
            Dim msgOther As Message = CType(obj, Message)
            ' A copy of a message that has been marked read or sent still equals the original.
            Return msgOther.Body.Equals(Me.Body) AndAlso msgOther.RecipientNr.Equals(Me.RecipientNr) AndAlso msgOther.DateTime.Equals(Me.DateTime)
        Else
            Return False
        End If

    End Function
End Class
