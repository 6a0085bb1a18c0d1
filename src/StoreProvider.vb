''' <summary>
''' Each folder gets its own provider instance. Callers obtain one through getProvider.
''' </summary>
Public MustInherit Class StoreProvider
    Enum Folder
        Inbox
        SentItems
    End Enum

    ''' <summary>
    ''' Returns an instance of the StoreProvider to use
    ''' </summary>
    ''' <param name="Folder">The folder</param>
    ''' <returns>Storeprovider to use</returns>
    Public Shared Function getProvider(ByVal Folder As Folder) As StoreProvider
        ' The setting is compared in lowercase. "text" or "1" selects the text store, "xml" or "2"
        ' selects XML. Any other value falls back to the text store.
        Dim [Type] As String = Settings.getSetting("store_location").ToLower
        Select Case ([Type])
            Case "text", "1"
                Return New StoreText(Folder)
            Case "xml", "2"
                Return New StoreXML(Folder)
            Case Else
                Return New StoreText(Folder)
        End Select
    End Function

    ''' <summary>
    ''' Returns the filename currently used by the provider
    ''' </summary>
    Public MustOverride ReadOnly Property FileName() As String
    ''' <summary>
    ''' Load messages in current storage
    ''' </summary>
    ''' <returns>List containing all messages in storage.</returns>
    ''' <remarks></remarks>
    Public MustOverride Function Load() As System.Collections.Generic.List(Of VoipSMS.Message)
    ''' <summary>
    ''' Save messages in Messages to storage.
    ''' </summary>
    ''' <param name="Messages">List containing all messages to be saved.</param>
    ''' <remarks></remarks>
    Public MustOverride Function Save(ByVal Messages As System.Collections.Generic.List(Of VoipSMS.Message)) As Boolean
    Public MustOverride Function Add(ByVal msg As VoipSMS.Message) As Boolean
    Public MustOverride Function Export(ByVal Filename As String) As Boolean
    Public MustOverride Function Import(ByVal Filename As String) As Boolean
    Public MustOverride Function Delete(ByVal msg As VoipSMS.Message) As Boolean
    Public MustOverride Function MarkRead(ByVal msg As VoipSMS.Message) As Boolean
    Public MustOverride Function MarkUnread(ByVal msg As VoipSMS.Message) As Boolean
    Public MustOverride Function Clear() As Boolean
End Class
