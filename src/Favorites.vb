' Keeps a list of favorite names in memory and stores it in Favorites.xml as favorite elements,
' each with a name attribute, under a favorites root. CreateFile writes an empty root, Load reads
' every saved name into the list, and Save rewrites the file from the list. All three use the same
' strFilename, and Load appends to whatever the list already holds.
Imports System.Collections.Generic
Imports System.Text
Imports System.Xml
Imports System.IO
Public Class Favorites

    Private lstFavorites As New List(Of String)
    ''' <summary>
    ''' GetDirectoryName drops the executable's own file name from Location, so the file sits in the
    ''' assembly's folder.
    ''' </summary>
    Private strFilename As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\Favorites.xml"

    Public Property FavoriteList() As List(Of String)
        Get
            Return Me.lstFavorites
        End Get
        Set(ByVal value As List(Of String))
            Me.lstFavorites = value
        End Set
    End Property

    ''' <summary>
    ''' Each name becomes its own empty favorite element, so two entries give two sibling elements
    ''' in list order. Returns True once the document is written and closed.
    ''' </summary>
    Public Function Save() As Boolean
        Dim strWriter As XmlTextWriter = New XmlTextWriter(strFilename, Encoding.Default)
        If File.Exists(strFilename) Then
            strWriter.WriteStartDocument()
            strWriter.WriteStartElement("favorites")
            For Each strFav As String In lstFavorites
                strWriter.WriteStartElement("favorite")
                strWriter.WriteAttributeString("name", strFav)
                strWriter.WriteEndElement()
            Next
            strWriter.WriteEndElement()
            strWriter.WriteEndDocument()
            strWriter.Flush()
            strWriter.Close()
            Return True
        End If
        Return False
    End Function

    Public Function Load() As List(Of String)
        Dim xdocFavorites As New XmlDocument
        If File.Exists(strFilename) Then
            xdocFavorites.Load(strFilename)
            ' The XPath matches favorite elements under any favorites element in document order,
            ' so the loaded list keeps the saved order.
            For Each xnodFavorite As XmlNode In xdocFavorites.SelectNodes("//favorites/favorite")
                lstFavorites.Add(xnodFavorite.Attributes("name").Value)
            Next
            xdocFavorites = Nothing
        End If
        Return lstFavorites
    End Function

    ''' <summary>
    ''' The root is written with no children, so a later Load finds nothing to add and returns the
    ''' list unchanged.
    ''' </summary>
    Public Sub CreateFile()
        Dim strWriter As XmlTextWriter = New XmlTextWriter(strFilename, Encoding.Default)
        strWriter.WriteStartDocument()
        strWriter.WriteStartElement("favorites")
        strWriter.WriteEndElement()
        strWriter.WriteEndDocument()
        strWriter.Flush()
        strWriter.Close()
    End Sub
End Class
