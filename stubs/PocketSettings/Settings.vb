' Stand-in for the outside settings library PocketSettings: keeps the program's settings as
' "name=value" lines in Settings.txt beside the program, read back when the next start makes
' its Settings.
Imports System.Collections.Generic
Imports System.IO

Namespace PocketSettings
    Public Class Settings
        Private dicSettings As New Dictionary(Of String, String)
        Private strFilename As String = Path.Combine(Path.GetDirectoryName(New Uri(GetType(Settings).Assembly.CodeBase).LocalPath), "Settings.txt")

        Public Sub New()
            If File.Exists(strFilename) Then
                For Each strLine As String In File.ReadAllLines(strFilename)
                    Dim intAt As Integer = strLine.IndexOf("="c)
                    If intAt > 0 Then dicSettings(strLine.Substring(0, intAt)) = strLine.Substring(intAt + 1)
                Next
            End If
        End Sub

        ''' <summary>
        ''' A name never set answers "".
        ''' </summary>
        Public Function getSetting(ByVal name As String) As String
            Dim strValue As String = Nothing
            If dicSettings.TryGetValue(name, strValue) Then Return strValue
            Return ""
        End Function

        Public Sub setSetting(ByVal name As String, ByVal value As String)
            dicSettings(name) = value
        End Sub

        Public Sub SaveSettings()
            Dim lstLines As New List(Of String)
            For Each kvp As KeyValuePair(Of String, String) In dicSettings
                lstLines.Add(kvp.Key & "=" & kvp.Value)
            Next
            File.WriteAllLines(strFilename, lstLines.ToArray())
        End Sub
    End Class
End Namespace
