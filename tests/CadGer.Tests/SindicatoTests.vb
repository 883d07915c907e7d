Imports System.Windows.Forms

''' <summary>
''' Drives the union register form end to end through its toolbar, grid and sub-windows, and checks
''' each action against the SINDICATO tables. Every test starts from AbreSindicatos, which empties
''' the union tables, reseeds states and a mask, and opens the form through its menu entry. Inclui
''' then fills a new record without saving it. Confirmations and list picks are queued (Responder,
''' EscolheNaLista) or wrapped in NaJanela, because the answer must be in place before the click
''' that opens the dialog. Each test unloads the forms it opened at its end.
''' </summary>
Public Class SindicatoTests

    Private Function AbreSindicatos(Optional ByVal pComSindicato As Boolean = False) As f77SindicatoNew
        Sessao.AbreEmpresa()
        ' The union tables are emptied before SINDICATO itself, so every test starts with no
        ' unions, days or parameters, whatever an earlier test left.
        Sessao.Sql("DELETE FROM SINDICATO_DIAS_EXCL_FCOLET")
        Sessao.Sql("DELETE FROM SINDICATO_PARAM_GERAIS")
        Sessao.Sql("DELETE FROM SINDICATO")
        Sessao.Sql("DELETE FROM ESTADO")
        ' States are reseeded in this order because the list rows map to them: row 0 gives RJ and
        ' row 1 gives SP in the assertions below.
        Sessao.Sql("INSERT INTO ESTADO VALUES ('RJ', 'Rio de Janeiro'), ('SP', 'São Paulo')")
        Sessao.Sql("DELETE FROM MASCARA_EDICAO")
        ' Seeds a single CNPJ edit-mask row. The first test later expects the 14 digits typed into
        ' txeCGC to be stored unformatted in sinCGCCompleto.
        Sessao.Sql("INSERT INTO MASCARA_EDICAO (masNroCampo, masCampoDesemp, masDenominacaoCampo, masEdicao, masEdicaoFormat, masEdicaoMask) VALUES (4, 'global', 'CNPJ', 'DD\.DDD\.DDD\/DDDD\-DD', '@@.@@@.@@@/@@@@-@@', '##.###.###/####-##')")
        If pComSindicato Then
            ' The seeded union 001 is disabled (sinHabilitado 0). The duplicate-code,
            ' excluded-days and parameter tests rely on it already being in the grid.
            Sessao.Sql("INSERT INTO SINDICATO (sinCodSindicato, sinNomeSindicato, sinHabilitado) VALUES ('001', 'Sind. Comerciários', 0)")
        End If
        ' As the menu entry (Cadastros > Sindicatos) opens it, once the columns it checks exist.
        Assert.True(CR77Lib.oModObj.CR_f77ExisteColunaTabela("SINDICATO", "sinEstabilDirSindic"))
        Assert.True(CR77Lib.oModObj.CR_f77ExisteColunaTabela("SINDICATO_PARAM_GERAIS", "spgParametro"))
        Dim lForm As f77SindicatoNew = Sessao.AbreMenu(Of f77SindicatoNew)("mnuCadOpc_017")
        ' Lets the freshly opened form finish its pending load events before the test touches its
        ' controls.
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>
    ''' Leaves the record unsaved so callers can set more fields before clicking SALVA. The
    ''' empty-name test also relies on this, passing "" as the name.
    ''' </summary>
    Private Sub Inclui(ByVal f As f77SindicatoNew, ByVal pCodigo As String, ByVal pNome As String, ByVal pLinhaEstado As Integer)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodSind.Text = pCodigo
        f.txNomeSind.Text = pNome
        f.txDirigSind.Text = "Dirigente de " & pNome
        ' The row is queued before cmdPList is clicked, so the list that click opens is answered
        ' with it.
        Sessao.EscolheNaLista(pLinhaEstado)
        f.cmdPList.PerformClick()
    End Sub

    <Fact>
    Public Sub Sindicatos_IncludeEditDeletePrint_WithAveragingRules()
        Dim f As f77SindicatoNew = AbreSindicatos()
        Assert.True(f.Visible)

        Inclui(f, "001", "Sind. Comerciários", 0)
        Sessao.Clica(f.CRTBAR1, "SALVA")

        Inclui(f, "002", "Sind. Metalúrgicos", 1)
        f.txeDtUltDissidio.Text = "01/05/2024"
        f.txeCGC.Text = "12345678000195"
        ' 13th: agreed average over the last 12 months, the 6 highest; vacations: agreed, on the
        ' acquisition period; notice: agreed, 12 months, the 3 highest.
        f.opForCalcMed13(1).Value = True
        f.opForApurBase13(0).Value = True
        f.txQtdeMeses13.Text = "12"
        f.txMaioresMeses13.Text = "6"
        f.opForCalcMedFer(1).Value = True
        f.opForApurBaseFer(1).Value = True
        f.opForCalcMedAvPrv(1).Value = True
        f.txQtdeMesesAvPrv.Text = "12"
        f.txMaioresMesesAvPrv.Text = "3"
        Sessao.Clica(f.CRTBAR1, "SALVA")

        ' An empty message list means neither save was refused.
        Assert.Empty(Sessao.Mensagens)
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SINDICATO")))
        Dim lRs = Sessao.Sql("SELECT * FROM SINDICATO WHERE sinCodSindicato = '002'")
        Assert.Equal("SP", lRs.Fields("sinEndEstado").Value)
        Assert.Equal(New Date(2024, 5, 1), CDate(lRs.Fields("sinDataDissidio").Value))
        Assert.Equal("12345678000195", lRs.Fields("sinCGCCompleto").Value)
        Assert.Equal({2, 1, 12, 6}, {lRs.Fields("sinForCalcMed13").Value, lRs.Fields("sinForApurBase13").Value, lRs.Fields("sinQtdeMeses13").Value, lRs.Fields("sinMaioresMeses13").Value})
        Assert.Equal({2, 2}, {lRs.Fields("sinForCalcMedFer").Value, lRs.Fields("sinForApurBaseFer").Value})
        Assert.Equal({2, 12, 3}, {lRs.Fields("sinForCalcMedAvPrv").Value, lRs.Fields("sinQtdeMesesAvPrv").Value, lRs.Fields("sinMaioresMesesAvPrv").Value})
        Assert.Equal(1, CInt(Sessao.Valor("SELECT sinForCalcMed13 FROM SINDICATO WHERE sinCodSindicato = '001'")))
        Assert.Equal("RJ", Sessao.Valor("SELECT sinEndEstado FROM SINDICATO WHERE sinCodSindicato = '001'"))
        f.grGrid.Row = 2 : f.grGrid.Col = 1
        Assert.Equal("Sind. Metalúrgicos", f.grGrid.Text)

        ' Editing reads the options back as saved.
        Sessao.ClicaGrade(f.grGrid, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.True(f.opForCalcMed13(1).Value)
        Assert.True(f.opForApurBase13(0).Value)
        Assert.Equal("12", f.txQtdeMeses13.Text)
        Assert.Equal("6", f.txMaioresMeses13.Text)
        Assert.True(f.opForCalcMedFer(1).Value)
        Assert.True(f.opForApurBaseFer(1).Value)
        Assert.True(f.opForCalcMedAvPrv(1).Value)
        Assert.Equal("3", f.txMaioresMesesAvPrv.Text)
        Assert.Equal("01/05/2024", f.txeDtUltDissidio.FormattedText)
        Assert.Equal("SP", f.txEndEstado.Text)
        f.txNomeSind.Text = "Sind. Metalúrgicos ABC"
        f.opForCalcMed13(0).Value = True
        Sessao.Clica(f.CRTBAR1, "SALVA")
        lRs = Sessao.Sql("SELECT * FROM SINDICATO WHERE sinCodSindicato = '002'")
        Assert.Equal("Sind. Metalúrgicos ABC", lRs.Fields("sinNomeSindicato").Value)
        ' CLT on the 13th clears its base and months.
        Assert.Equal({1, 0, 0}, {lRs.Fields("sinForCalcMed13").Value, lRs.Fields("sinForApurBase13").Value, lRs.Fields("sinQtdeMeses13").Value})
        ' Only the 13th options are cleared; the notice averaging saved earlier stays at 2.
        Assert.Equal(2, lRs.Fields("sinForCalcMedAvPrv").Value)

        Sessao.ClicaGrade(f.grGrid, 1)
        ' The Yes is queued before EXCLUI so the delete confirmation is accepted.
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SINDICATO")))
        ' Row 1 now showing 002 shows the grid was reloaded after the delete.
        f.grGrid.Row = 1 : f.grGrid.Col = 0
        Assert.Equal("002", f.grGrid.Text)

        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpSind", lPedido)
        ' The company name comes from the session AbreEmpresa opened, company 1.
        Assert.Contains("NomEmpr= 'Matriz Teste'", lPedido)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Sindicatos_EmptyNameIsRefused_AndNothingWritten()
        Dim f As f77SindicatoNew = AbreSindicatos()
        ' The name is empty but the other fields are filled, so the refusal can only come from the
        ' name.
        Inclui(f, "003", "", 1)
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SINDICATO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Sindicatos_ExistingCodeIsRefused_AndTheUnionKept()
        Dim f As f77SindicatoNew = AbreSindicatos(True)
        Inclui(f, "001", "Outro Sindicato", 0)
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Mensagem 15", Sessao.Mensagens)
        ' The original name is unchanged, so the refused save did not overwrite union 001.
        Assert.Equal("Sind. Comerciários", Sessao.Valor("SELECT sinNomeSindicato FROM SINDICATO WHERE sinCodSindicato = '001'"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Sindicatos_DaysExcludedFromCollectiveVacations_AddedAndRemoved()
        Dim f As f77SindicatoNew = AbreSindicatos(True)
        ' Dates are typed as day/month plus the current year, so they fall in the year the grid
        ' shows.
        Dim lAno As String = CStr(Today.Year)
        Sessao.ClicaGrade(f.grGrid, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        ' Tab 2 holds the excluded-days controls; DoEvents lets the tab switch finish before they
        ' are clicked.
        f.SSTab2.Tab = 2
        Application.DoEvents()
        ' Entered out of order (20th, then 10th) so the grid assertion below proves sorting rather
        ' than insertion order.
        For Each lDia As String In {"20/01/", "10/01/"}
            f.cmdIncluiDiasExcl.PerformClick()
            f.txeDiaExcluido.Text = lDia & lAno
            f.cmdSalvaDiasExcl.PerformClick()
        Next
        Assert.Empty(Sessao.Mensagens)
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SINDICATO_DIAS_EXCL_FCOLET WHERE sdfCodSindicato = '001'")))
        ' The grid lists the union's days of the year shown, in date order.
        f.grDiasExcl.Row = 1 : f.grDiasExcl.Col = 0
        Assert.Equal("10/01/" & lAno, f.grDiasExcl.Text)

        ' Row 1 is the 10th, so after the delete only the 20th remains, both in the table and at
        ' grid row 1.
        Sessao.ClicaGrade(f.grDiasExcl, 1)
        Sessao.Responder(DialogResult.Yes)
        f.cmdExcluiDiasExcl.PerformClick()
        Assert.Equal(New Date(Today.Year, 1, 20), CDate(Sessao.Valor("SELECT sdfDiaExcluido FROM SINDICATO_DIAS_EXCL_FCOLET")))
        f.grDiasExcl.Row = 1 : f.grDiasExcl.Col = 0
        Assert.Equal("20/01/" & lAno, f.grDiasExcl.Text)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Sindicatos_ParametersIncludedEditedDeleted()
        Dim f As f77SindicatoNew = AbreSindicatos(True)
        Sessao.ClicaGrade(f.grGrid, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.cmdParam.PerformClick()
        ' The parameters window opened by cmdParam is the default instance reached through
        ' My.Forms.
        Dim p As f77ParametroSindicato = Global.CadGer.My.MyProject.Forms.f77ParametroSindicato
        Assert.True(p.Visible)

        ' The first typed, the second picked from the list of the union's parameters.
        NaJanela(Of f77ParametroSindicatoEdita)(Sub() Sessao.Clica(p.CRTBAR1, "INCLUI"),
                                                Sub(e)
                                                    e.txNroParam.Text = "10"
                                                    e.txDenom.Text = "Estabilidade de Férias"
                                                    e.txContParam.Text = "30"
                                                    Sessao.Clica(e.CRTBAR1, "SALVA")
                                                End Sub)
        NaJanela(Of f77ParametroSindicatoEdita)(Sub() Sessao.Clica(p.CRTBAR1, "INCLUI"),
                                                Sub(e)
                                                    NaJanela(Of f77ParametroSindicatoLista)(Sub() e.cmdPList.PerformClick(), Sub(l) Sessao.ClicaGrade(l.grCot, 2))
                                                    e.txContParam.Text = "60"
                                                    Sessao.Clica(e.CRTBAR1, "SALVA")
                                                End Sub)
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SINDICATO_PARAM_GERAIS WHERE spgCodSindicato = '001'")))
        Assert.Equal("Estabilidade por Data Base (dissidio)", Sessao.Valor("SELECT spgDescricao FROM SINDICATO_PARAM_GERAIS WHERE spgCodParam = 20"))
        ' Row 2, column 2 is the value of the second parameter, code 20, entered as 60.
        p.grCot.Row = 2 : p.grCot.Col = 2
        Assert.Equal("60", p.grCot.Text)

        ' Row 1 is parameter 10, so the edit below changes its value from 30 to 45.
        Sessao.ClicaGrade(p.grCot, 1)
        NaJanela(Of f77ParametroSindicatoEdita)(Sub() Sessao.Clica(p.CRTBAR1, "EDITA"),
                                                Sub(e)
                                                    e.txContParam.Text = "45"
                                                    Sessao.Clica(e.CRTBAR1, "SALVA")
                                                End Sub)
        Assert.Equal("45", Sessao.Valor("SELECT spgParametro FROM SINDICATO_PARAM_GERAIS WHERE spgCodParam = 10"))

        ' Deleting row 2 removes parameter 20, leaving only code 10.
        Sessao.ClicaGrade(p.grCot, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(p.CRTBAR1, "EXCLUI")
        Assert.Equal(10, CInt(Sessao.Valor("SELECT spgCodParam FROM SINDICATO_PARAM_GERAIS")))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SINDICATO_PARAM_GERAIS")))
        ' The parameters window is unloaded before the union form that opened it.
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
