Imports System.Windows.Forms

''' <summary>
''' Works the edit-mask register through its toolbar and grid, and checks the rows written to
''' MASCARA_EDICAO, the audit entries, the privilege refusals and the column-existence lookup.
''' </summary>
Public Class MascaraTests

    Private Function AbreMascaras() As f77MascaraEdicaoCadastro
        Sessao.AbreEmpresa()
        ' Both tables are cleared so the row and audit counts in each test start from zero.
        Sessao.Sql("DELETE FROM MASCARA_EDICAO")
        Sessao.Sql("DELETE FROM AUDITORIA")
        ' As the menu entry (Cadastros > Máscara de Edição) opens it.
        Dim lForm As f77MascaraEdicaoCadastro = Sessao.AbreMenu(Of f77MascaraEdicaoCadastro)("mnuCadOpc_027")
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>
    ''' Adds one mask through the toolbar; judging by the later assertions, list item 11 is stored
    ''' as masNroCampo 12 and item 3 as masNroCampo 4.
    ''' </summary>
    Private Sub Inclui(ByVal f As f77MascaraEdicaoCadastro, ByVal pItem As Integer, ByVal pMascara As String)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.cbCmpEdicao.ListIndex = pItem
        ' Typing in the mask enables Salvar; an emptied mask stays empty.
        f.txMascara.Text = "D"
        f.txMascara.Text = pMascara
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Mascaras_IncludeEditDeletePrint_WithAuditTrail()
        Dim f As f77MascaraEdicaoCadastro = AbreMascaras()
        Inclui(f, 11, "DDDDDDD")
        Inclui(f, 3, "DD\.DDD\.DDD\/DDDD\-DD")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MASCARA_EDICAO WHERE masCampoDesemp = 'global'")))
        ' masEdicaoMask is derived from the typed mask with each D written as #, so "DDDDDDD"
        ' becomes "#######".
        Assert.Equal("#######", Sessao.Valor("SELECT masEdicaoMask FROM MASCARA_EDICAO WHERE masNroCampo = 12"))
        ' Grid row 1 holds field 4 and row 2 holds field 12, as the later edit and delete checks
        ' show; column 3 shows the mask as it was typed.
        f.grCot.Row = 2 : f.grCot.Col = 3
        Assert.Equal("DDDDDDD", f.grCot.Text)

        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txMascara.Text = "DDDDD\-DD"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("DDDDD\-DD", Sessao.Valor("SELECT masEdicao FROM MASCARA_EDICAO WHERE masNroCampo = 12"))

        Sessao.ClicaGrade(f.grCot, 1)
        ' The answer is queued before EXCLUI so the delete confirmation is answered Yes without a
        ' person.
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MASCARA_EDICAO WHERE masNroCampo = 4")))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MASCARA_EDICAO")))

        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Assert.Contains("rpMasc", Sessao.UltimoRelatorio())
        ' Because the audit table was cleared when the form opened, exactly four 'Máscaras de
        ' Edição/' entries for company '1' come from the actions in this test.
        Assert.Equal(4L, CLng(Sessao.Valor("SELECT COUNT(*) FROM AUDITORIA WHERE Texto LIKE 'Máscaras de Edição/%' AND CodEmpresa = '1'")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Mascaras_IncludedAfterABankRowIsPicked_AreGlobal()
        Dim f As f77MascaraEdicaoCadastro = AbreMascaras()
        Sessao.Sql("INSERT INTO MASCARA_EDICAO (masNroCampo, masCampoDesemp, masDenominacaoCampo, masEdicao, masEdicaoFormat, masEdicaoMask) VALUES " &
                   "(1, '001', 'Banco', 'DDD', '@@@', '###')")
        ' The form is reopened so that its grid loads the bank row inserted directly into the
        ' table.
        VBLibrary.VB6Methods.Unload6(f)
        f = Sessao.AbreMenu(Of f77MascaraEdicaoCadastro)("mnuCadOpc_027")
        ' The bank row picked, then Cancelar, then Incluir.
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Clica(f.CRTBAR1, "CANCELA")
        Inclui(f, 3, "DD\.DDD\.DDD\/DDDD\-DD")
        Assert.Equal("global", Sessao.Valor("SELECT masCampoDesemp FROM MASCARA_EDICAO WHERE masNroCampo = 4"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Mascaras_EmptyMaskIsRefused_AndNothingWritten()
        Dim f As f77MascaraEdicaoCadastro = AbreMascaras()
        Inclui(f, 0, "")
        Assert.Contains("Mensagem 24", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MASCARA_EDICAO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Mascaras_UserWithoutDeletePrivilege_IsRefused()
        Dim f As f77MascaraEdicaoCadastro = AbreMascaras()
        Inclui(f, 11, "DDDDDDD")
        Try
            CR77LibLogin.HSIS.UsrNivel = 1
            ' The privilege is changed before the form is reopened so the new form reads the
            ' restricted privilege.
            P_CAD.P_Priv.ParMscEdicao = "1110"
            VBLibrary.VB6Methods.Unload6(f)
            f = Sessao.AbreMenu(Of f77MascaraEdicaoCadastro)("mnuCadOpc_027")
            f.Show()
            Sessao.ClicaGrade(f.grCot, 1)
            Sessao.Clica(f.CRTBAR1, "EXCLUI")
            Assert.Contains("Usuário sem privilégio para esta operação!", Sessao.Mensagens)
            ' The mask added before the privilege change is still present, so the refused delete
            ' wrote nothing.
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MASCARA_EDICAO")))
        Finally
            CR77LibLogin.HSIS.UsrNivel = 0
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub ColumnCheck_ReadsTheDatabaseCatalogue()
        Sessao.Conecta()
        Assert.True(CR77Lib.oModObj.CR_f77ExisteColunaTabela("MASCARA_EDICAO", "masEdicao"))
        Assert.False(CR77Lib.oModObj.CR_f77ExisteColunaTabela("MASCARA_EDICAO", "masNaoExiste"))
        ' A table that does not exist is reported as having no columns, even for "*".
        Assert.False(CR77Lib.oModObj.CR_f77ExisteColunaTabela("TABELA_QUE_NAO_HA", "*"))
    End Sub

End Class
