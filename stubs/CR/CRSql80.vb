' Stand-in for CRSql80, the maker's SQL translator: turns the program's SQL with markers into the
' SQL of the database. $[text] becomes a quoted literal with apostrophes doubled; %number a number;
' the outer-join mark @ after a column (col@) is dropped, the LEFT JOIN already saying it.
Namespace CRSql80

    Public Class CRSql
        Public Property CR_SQLGerado As String = ""
        Public Property CR_MsgErro As String = ""

        ''' <summary>Translates pSql into CR_SQLGerado; False (with CR_MsgErro) when a marker is malformed.</summary>
        Public Function CR_Traduz(ByVal pSql As String, Optional ByVal pExibeErro As Boolean = False) As Boolean
            Dim lOut As New System.Text.StringBuilder
            Dim i As Integer = 0
            Dim lLiteral As Boolean = False
            CR_MsgErro = ""
            Do While i < pSql.Length
                Dim c As Char = pSql(i)
                If c = "'"c Then lLiteral = Not lLiteral
                If lLiteral Then
                    lOut.Append(c)
                    i += 1
                ElseIf c = "@"c AndAlso i > 0 AndAlso (Char.IsLetterOrDigit(pSql(i - 1)) OrElse pSql(i - 1) = "_"c) Then
                    ' The outer-join mark after a column of a join (col@): the join itself says it here.
                    i += 1
                ElseIf c = "$"c AndAlso i + 1 < pSql.Length AndAlso pSql(i + 1) = "["c Then
                    Dim lEnd As Integer = pSql.IndexOf("]"c, i + 2)
                    If lEnd < 0 Then Return Falha(pSql, "Marcador $[ sem fechamento")
                    lOut.Append("'"c).Append(pSql.Substring(i + 2, lEnd - i - 2).Replace("'", "''")).Append("'"c)
                    i = lEnd + 1
                ElseIf c = "%"c Then
                    Dim j As Integer = i + 1
                    Do While j < pSql.Length AndAlso pSql(j) = " "c
                        j += 1
                    Loop
                    Dim lStart As Integer = j
                    If j < pSql.Length AndAlso (pSql(j) = "-"c OrElse pSql(j) = "+"c) Then j += 1
                    Do While j < pSql.Length AndAlso (Char.IsDigit(pSql(j)) OrElse pSql(j) = "."c)
                        j += 1
                    Loop
                    Dim lNum As String = pSql.Substring(lStart, j - lStart)
                    Dim lValue As Double
                    If Not Double.TryParse(lNum, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, lValue) Then
                        Return Falha(pSql, "Número inválido após %")
                    End If
                    lOut.Append(lNum)
                    i = j
                Else
                    lOut.Append(c)
                    i += 1
                End If
            Loop
            CR_SQLGerado = lOut.ToString()
            Return True
        End Function

        Private Function Falha(ByVal pSql As String, ByVal pMsg As String) As Boolean
            CR_MsgErro = pMsg
            CR_SQLGerado = pSql
            Return False
        End Function
    End Class

End Namespace
