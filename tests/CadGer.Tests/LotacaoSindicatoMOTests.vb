Imports System.Windows.Forms

''' <summary>Cadastros > Centro Custo x Sindicato x Mão de Obra (menu entry 43, custom CST0083).</summary>
Public Class LotacaoSindicatoMOTests

    ''' <summary>Company 1 picked; two lotações of it (one of company 2), two unions, two labour
    ''' types and the run of service 620; the screen opened as its menu entry opens it.</summary>
    Private Function AbreLotSindMO() As F77CadLOT_SDT_MO
        Sessao.AbreEmpresa()
        For Each lTabela As String In {"LOTACAO_X_SINDICATO_X_MO", "LOTACAO", "SINDICATO", "MAOOBRA", "SIS_CONTROLE_SERVICO"}
            Sessao.Sql("DELETE FROM " & lTabela)
        Next
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES " &
                   "('1', '001', 'Sede', 0), ('1', '002', 'Obra Norte', 0), ('2', '009', 'Outra empresa', 0)")
        Sessao.Sql("INSERT INTO SINDICATO (sinCodSindicato, sinNomeSindicato) VALUES ('S1', 'Sind. Metalúrgicos'), ('S2', 'Sind. Comerciários')")
        Sessao.Sql("INSERT INTO MAOOBRA (cadCodDetAssunto, cadDenominacao) VALUES ('M1', 'Direta'), ('M2', 'Indireta')")
        Sessao.Sql("INSERT INTO SIS_CONTROLE_SERVICO (CodSistema, NroServico, DataExecucao) VALUES ('7770', 620, LOCALTIMESTAMP)")
        ' The menu entry opens the screen once service 620 of system 7770 has a recorded run.
        Assert.True(CR77Lib.oModObj.CR_f77ExisteColunaTabela("SIS_CONTROLE_SERVICO", "*") AndAlso CR77Lib.oModObj.CR_f77ExecutouServico("7770", 620))
        Dim f As F77CadLOT_SDT_MO = Sessao.AbreMenu(Of F77CadLOT_SDT_MO)("mnuCadOpc_043")
        Application.DoEvents()
        Assert.True(f.Visible, String.Join(" | ", Sessao.Mensagens))
        Return f
    End Function

    Private Function Vinculos() As Object
        Return Sessao.Valor("SELECT string_agg(CodEmpresaLotacao || '/' || CodLotacao || '/' || CodSindicato || '/' || CodMO, ',' ORDER BY CodLotacao) FROM LOTACAO_X_SINDICATO_X_MO")
    End Function

    ''' <summary>Include: the rows picked in the lotação, union and labour-type lists (-1 none).</summary>
    Private Sub Inclui(ByVal f As F77CadLOT_SDT_MO, ByVal pLotacao As Integer, ByVal pSindicato As Integer, ByVal pMO As Integer)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Dim lLinhas As Integer() = {pLotacao, pSindicato, pMO}
        For i As Short = 0 To 2
            If lLinhas(i) < 0 Then Continue For
            Sessao.EscolheNaLista(lLinhas(i))
            f.cmdPL1(i).PerformClick()
        Next
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub LotacaoSindicatoMO_IncludePicked_EditDelete()
        Dim f As F77CadLOT_SDT_MO = AbreLotSindMO()

        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Sessao.EscolheNaLista(0)
        f.cmdPL1(0).PerformClick()
        Sessao.EscolheNaLista(1)
        f.cmdPL1(1).PerformClick()
        Sessao.EscolheNaLista(0)
        f.cmdPL1(2).PerformClick()
        Assert.Equal("001", f.txtCod(0).Text)
        Assert.Equal("Sind. Comerciários", f.lblDen(1).Caption)
        Assert.Equal("Direta", f.lblDen(2).Caption)
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Inclui(f, 1, 0, 1)
        Assert.Empty(Sessao.Mensagens)
        Assert.Equal("1/001/S2/M1,1/002/S1/M2", Vinculos())
        Assert.Equal("001", Celula(f.msfDados, 1, 1))
        Assert.Equal("Sede", Celula(f.msfDados, 1, 2))
        Assert.Equal("Sind. Comerciários", Celula(f.msfDados, 1, 4))
        Assert.Equal("Indireta", Celula(f.msfDados, 2, 6))

        ' Edit: the link read back from its row. Its three codes are its key: the picks are off
        ' and Salvar stays disabled, so the edit tab only shows it; Cancelar goes back.
        Sessao.ClicaGrade(f.msfDados, 2)
        Assert.Equal("002", f.txtCod(0).Text)
        Assert.Equal("Obra Norte", f.lblDen(0).Caption)
        Assert.Equal("Sind. Metalúrgicos", f.lblDen(1).Caption)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.Equal(1, f.SSTab1.Tab)
        Assert.False(f.cmdPL1(0).Enabled)
        Assert.False(f.CRTBAR1.CR_BotaoAtivo(6))
        Sessao.Clica(f.CRTBAR1, "CANCELA")
        Assert.Equal(0, f.SSTab1.Tab)
        Assert.Equal("1/001/S2/M1,1/002/S1/M2", Vinculos())

        Sessao.ClicaGrade(f.msfDados, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal("1/002/S1/M2", Vinculos())
        Assert.Equal("002", Celula(f.msfDados, 1, 1))
        Assert.Equal("", Celula(f.msfDados, 2, 1))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub LotacaoSindicatoMO_MissingLabourTypeIsRefused_AndNothingWritten()
        Dim f As F77CadLOT_SDT_MO = AbreLotSindMO()
        Inclui(f, 0, 0, -1)
        Assert.Contains("Informe o Código da Mão de Obra.", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM LOTACAO_X_SINDICATO_X_MO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
