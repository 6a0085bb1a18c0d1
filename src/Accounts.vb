Imports System.Collections.Generic
Imports System.Text
Imports System.Xml
Imports System.IO

Public Class Accounts

    Private lstAccounts As New List(Of Account)
    ''' <summary>
    ''' Location is the local path of the running assembly. GetDirectoryName strips the file name,
    ''' so Accounts.xml sits beside the executable.
    ''' </summary>
    Private strFilename As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\Accounts.xml"


    Public Property AccountList() As List(Of Account)
        Get
            Return Me.lstAccounts
        End Get
        Set(ByVal value As List(Of Account))
            Me.lstAccounts = value
        End Set
    End Property

    Public Function Save() As Boolean
        Dim strWriter As XmlTextWriter = New XmlTextWriter(strFilename, Encoding.Default)
        If File.Exists(strFilename) Then
            strWriter.WriteStartDocument()
            strWriter.WriteStartElement("accounts")
            ' Each account is written as an account element with a name attribute. Inside it comes
            ' an empty credentials element carrying username, password and sender, then a link
            ' text element. Load reads back in exactly this order.
            For Each accAcc As Account In Me.lstAccounts
                strWriter.WriteStartElement("account")
                strWriter.WriteAttributeString("name", accAcc.Name)

                strWriter.WriteStartElement("credentials")
                strWriter.WriteAttributeString("username", accAcc.Username)
                strWriter.WriteAttributeString("password", accAcc.Password)
                strWriter.WriteAttributeString("sender", accAcc.Sender)
                strWriter.WriteEndElement()

                strWriter.WriteElementString("link", accAcc.Link)

                strWriter.WriteEndElement()
            Next
            strWriter.WriteEndElement()
            strWriter.WriteEndDocument()
            strWriter.Flush()
            strWriter.Close()
            Return True
        Else
            ' fout betreffende het niet aanwezig zijn van het document
        End If
        Return False
    End Function

    ''' <summary>
    ''' Accounts are appended to the list already held, so calling Load twice lists every account
    ''' twice.
    ''' </summary>
    Public Function Load() As List(Of Account)
        Dim accCurrent As Account
        If File.Exists(strFilename) Then
            Using strReader As XmlTextReader = New XmlTextReader(strFilename)

                ' begonnen op het document, laten we dan maar verdergaan
                strReader.Read()
                strReader.ReadStartElement("accounts")
                ' The loop ends at the first node that is not a start element, which is the closing
                ' accounts tag.
                Do Until strReader.EOF
                    accCurrent = New Account

                    ' naar acount gaan
                    If Not strReader.IsStartElement() Then
                        ' als we het einde van de account-lijst bereiken, dan is alles klaar
                        ' er zullen geen andere elementen zijn want dan zou deze fout gelopen zijn
                        Exit Do
                    End If

                    ' naar attribuuten gaan
                    strReader.MoveToContent()
                    ' GetAttribute returns Nothing when the attribute is absent, so a missing
                    ' attribute leaves that property Nothing instead of empty.
                    accCurrent.Name = strReader.GetAttribute("name")

                    ' verder in de account gaan
                    strReader.ReadStartElement("account")

                    ' nog meer attributen
                    strReader.MoveToContent()
                    accCurrent.Username = strReader.GetAttribute("username")
                    accCurrent.Password = strReader.GetAttribute("password")
                    accCurrent.Sender = strReader.GetAttribute("sender")

                    ' verder gaan zonder te lezen dan gaan we naar de volgende account
                    strReader.ReadStartElement("credentials")
                    ' Credentials has no content, so reading its start tag also passes it completely,
                    ' and the reader lands on link.

                    ' oke, we zijn in de tekstelementen, konden we beter reeds doen in het geval van kinderen,
                    ' maar de link zal het enige element zijn. Gewoon de tekst dan maar uitlezen
                    ' An empty link is written as <link />, which ReadElementString reads as "".
                    accCurrent.Link = strReader.ReadElementString("link")

                    ' hier zouden we het einde van de tags moeten voorbij komen..
                    ' ReadElementString closed link, this one closes account. Credentials has no end
                    ' tag to consume.
                    strReader.ReadEndElement()

                    Me.lstAccounts.Add(accCurrent)
                Loop

            End Using
        End If
        ' This is the same list instance that AccountList exposes, so changes made through either
        ' are seen by both.
        Return lstAccounts
    End Function

    ''' <summary>
    ''' Creates basic account file
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CreateFile()
        ' Replaces any existing file with an empty accounts root, dropping all stored accounts.
        Dim strWriter As XmlTextWriter = New XmlTextWriter(strFilename, Encoding.Default)
        strWriter.WriteStartDocument()
        strWriter.WriteStartElement("accounts")
        strWriter.WriteEndElement()
        strWriter.WriteEndDocument()
        strWriter.Flush()
        strWriter.Close()
    End Sub

End Class
