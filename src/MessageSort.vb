' Orders messages newest first: Compare returns 1 when x is earlier than y, so sorting puts later
' timestamps ahead.
Imports System.Collections.Generic
Public Class MessageSort
    Implements IComparer(Of Message)

    Public Function Compare(ByVal x As Message, ByVal y As Message) As Integer Implements System.Collections.Generic.IComparer(Of Message).Compare
        If x.DateTime < y.DateTime Then
            Return 1
        ElseIf x.DateTime > y.DateTime Then
            Return -1
        Else
            Return 0
        End If
    End Function
End Class
