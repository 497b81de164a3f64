''' <summary>
''' Two obsolete helpers for building SQL text: one rewrites each #-delimited value in a query into
''' a SQL Server CONVERT(DATETIME, '…', 102) call, and the other maps DBNull.Value to Nothing for
''' callers reading database fields.
''' </summary>
Public Class SQL


<Obsolete("")> Public Shared Function SqlStringConverter1(ByVal sqlString) As String

    Dim sqlFinal As String = ""
    ' Splitting on # yields one extra piece per marker, so text without any # gives a single piece
    ' and is returned unchanged.
    Dim sqlSplit() As String = sqlString.Split("#")

    If sqlSplit.Length > 1 Then
        Dim Flag As Long = 1
        Dim Schleife As Long = 0
        Dim arr As String

        For Each arr In sqlSplit
            Schleife += 1
            ' Flag alternates between outside (1) and inside (2) a marked value. For "d > #x#" the
            ' pieces "d > ", "x" and "" produce "d >  CONVERT(DATETIME, 'x', 102)". A lone # still
            ' opens a CONVERT, because only the last piece in state 1 is appended bare.
            Select Case Flag
                Case 1
                    If sqlSplit.Length = Schleife Then
                        sqlFinal &= arr
                    Else
                        sqlFinal &= arr & " CONVERT(DATETIME, '"
                        Flag += 1
                    End If
                Case 2
                    sqlFinal &= arr & "', 102)"
                    Flag = 1
            End Select
        Next

    Else
        sqlFinal = sqlString
    End If

    Return sqlFinal

End Function


<Obsolete("Diese Funktion wurde ersetzt durch Teldato.SQL.Utils.DBNullToNothing")> Public Shared Function DBNullToNothing(ByVal Value) As Object
    If Value Is DBNull.Value Then
        Return Nothing
    Else
        Return Value
    End If
End Function

End Class
