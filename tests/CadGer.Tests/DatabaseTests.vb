''' <summary>
''' Checks the SQL translator's quoting and how recordsets return values, running against the
''' PostgreSQL test database. "$[O'Brien]" becomes a quoted string with its apostrophe doubled,
''' "%12" becomes a bare number, and the translated text runs unchanged, so the round trip proves
''' the quoting suits the server. A NULL column reads back as DBNull, not Nothing or an empty
''' string.
''' </summary>
Public Class DatabaseTests

    <Fact>
    Public Sub Translator_QuotesTextAndNumbers_AsPostgreSqlTakesThem()
        Sessao.Conecta()
        Assert.True(CR77Lib.oSQL.CR_Traduz("SELECT $[O'Brien] AS nome, %12 AS nro", False))
        Assert.Equal("SELECT 'O''Brien' AS nome, 12 AS nro", CR77Lib.oSQL.CR_SQLGerado)
        Dim lRs As ADODB.Recordset = Sessao.Sql(CR77Lib.oSQL.CR_SQLGerado)
        Assert.Equal("O'Brien", lRs.Fields("NOME").Value)
        Assert.Equal(12, CInt(lRs.Fields(1).Value))
    End Sub

    <Fact>
    Public Sub NullColumn_ReadsAsDBNull()
        Sessao.Conecta()
        Dim lRs As ADODB.Recordset = Sessao.Sql("SELECT CAST(NULL AS VARCHAR) AS vazio")
        Assert.IsType(Of DBNull)(lRs.Fields("vazio").Value)
    End Sub

End Class
