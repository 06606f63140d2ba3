''' <summary>
''' Holds a three-state yes/no flag and shared string helpers: Pad brings a string to a fixed length
''' with a repeated character, optionally cutting longer input, and TrimNull drops everything from
''' the first null character on.
''' </summary>
Public Enum enumBooleanTriState
    NotSpecified = 0
    No = 1
    Yes = 2
End Enum

Public Class clsString
    Public Shared Function Pad(source As String, padChar As String, padBefore As Boolean, padLength As Integer, Optional limitOutputIfExceedsPadLength As Boolean = False) As String
        If source.Length < padLength Then
            If padBefore Then
                ' Only the first character of padChar is used, e.g. "7", "0", before, length 3
                ' gives "007".
                Return New String(CChar(padChar), padLength - source.Length) & source
            Else
                Return source & New String(CChar(padChar), padLength - source.Length)
            End If
        Else
            ' Longer input comes back unchanged unless the limit flag is set.
            If (Len(source) > padLength) And limitOutputIfExceedsPadLength Then
                Return Left(source, padLength)
            Else
                Return source
            End If
        End If
    End Function
    Public Shared Function TrimNull(sourceString As String) As String
        ' VB treats Nothing as equal to "", so both are returned untouched.
        If sourceString <> "" Then
            Dim nullPos As Integer = sourceString.IndexOf(Char.MinValue)
            If nullPos >= 0 Then
                Return sourceString.Substring(0, nullPos)
            End If
        End If

        Return sourceString
    End Function
End Class
