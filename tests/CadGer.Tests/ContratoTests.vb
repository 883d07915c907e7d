Imports System.Windows.Forms

Public Class ContratoTests

    ''' <summary>
    ''' Empties both tables and seeds three GPS rows, two for company '1' and one for company '2',
    ''' so each test starts with no contracts and a known pick-list.
    ''' </summary>
    Private Function AbreContratos() As f77CadContratoGPS
        Sessao.AbreEmpresa()
        ' Contracts go first and GPS rows second, leaving both tables empty before the seed
        ' insert.
        Sessao.Sql("DELETE FROM CONTRATO_GPS") : Sessao.Sql("DELETE FROM GPRS")
        Sessao.Sql("INSERT INTO GPRS VALUES ('1', 2100, 'GPS Matriz'), ('1', 2200, 'GPS Obras'), ('2', 2300, 'GPS Filial')")
        ' As the menu entry (Cadastros > Contratos, custom CST0117) opens it.
        Return Sessao.AbreMenu(Of f77CadContratoGPS)("mnuCadOpc_046")
    End Function

    ''' <summary>
    ''' pLinhaGPS is a zero-based row of the GPS pick-list. It is chosen before cmdPickList is
    ''' clicked, so the list that opens takes that row, and the contract is saved with the linked
    ''' GPS code.
    ''' </summary>
    Private Sub Inclui(ByVal f As f77CadContratoGPS, ByVal pCodigo As String, ByVal pNome As String, ByVal pLinhaGPS As Integer)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodContrato.Text = pCodigo
        f.txDenominacao.Text = pNome
        Sessao.EscolheNaLista(pLinhaGPS)
        f.cmdPickList.PerformClick()
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Contratos_IncludeEditDeletePrint()
        Dim f As f77CadContratoGPS = AbreContratos()
        ' Pick-list row 1 is expected to be 2200, 'GPS Obras'. The SQL check below reads the code,
        ' and the edit step later shows the same name in lblDenominacaoGPS.
        Inclui(f, "C01", "Contrato Obras", 1)
        Inclui(f, "C02", "Contrato Serviços", 0)
        Assert.Equal(2200, CInt(Sessao.Valor("SELECT cttCodGPSVinc FROM CONTRATO_GPS WHERE cttCodContrato = 'C01'")))
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CONTRATO_GPS")))

        ' Grid rows are one-based. Row 1 is C01, loaded into the fields before EDITA.
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.Equal("GPS Obras", f.lblDenominacaoGPS.Caption)
        f.txDenominacao.Text = "Contrato Obras 2"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Contrato Obras 2", Sessao.Valor("SELECT cttDenominacao FROM CONTRATO_GPS WHERE cttCodContrato = 'C01'"))

        ' Row 2 is C02. The Yes answer is queued before EXCLUI so the delete confirmation takes
        ' it, and C01 is left as the only contract.
        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal("C01", Sessao.Valor("SELECT cttCodContrato FROM CONTRATO_GPS"))

        ' IMPRIME only records a report request here, and the test checks that its text names the
        ' contract report.
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Assert.Contains("rpcontrato", Sessao.UltimoRelatorio())
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Contratos_EmptyNameIsRefused()
        Dim f As f77CadContratoGPS = AbreContratos()
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodContrato.Text = "C09"
        ' The field is filled and then cleared so that its change to an empty value is seen.
        ' Saving must then fail with message 14 and write no row.
        f.txDenominacao.Text = "X"
        f.txDenominacao.Text = ""
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CONTRATO_GPS")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
