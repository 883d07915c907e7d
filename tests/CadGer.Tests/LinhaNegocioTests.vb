Imports System.Windows.Forms

''' <summary>
''' Cadastros > Linhas de Negócio, Linhas de Negócio - Projetos, C.Custo X Linha Neg. X Projeto and
''' Unidades de Negócio (menu entries 35, 36, 37 and 41).
''' </summary>
Public Class LinhaNegocioTests
    Implements IDisposable

    ' The rows picked in the pick lists that open next, in order (-1 closes one without a pick); a
    ' list opening past them is closed without a pick.
    Private ReadOnly mEscolhas As New Queue(Of Integer)

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test and disposes it afterwards, so this
    ''' handler sits on the shared Aberta event for one test only. Without the RemoveHandler in
    ''' Dispose, the handlers of earlier instances would stay on the event and would also answer
    ''' each list.
    ''' </summary>
    Public Sub New()
        AddHandler CRPLst80.PLLista.Aberta, AddressOf ListaAberta
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler CRPLst80.PLLista.Aberta, AddressOf ListaAberta
    End Sub

    Private Sub ListaAberta(ByVal pLista As CRPLst80.PLLista)
        ' Dequeue is called only when something is left, since Queue.Dequeue throws on an empty
        ' queue.
        Dim lLinha As Integer = If(mEscolhas.Count > 0, mEscolhas.Dequeue(), -1)
        If lLinha < 0 Then pLista.Cancela() Else pLista.Escolhe(lLinha)
    End Sub

    Private Sub Escolhas(ParamArray pLinhas As Integer())
        ' Clearing first drops any picks a previous step left unused, so they cannot answer a
        ' later list.
        mEscolhas.Clear()
        For Each l As Integer In pLinhas
            mEscolhas.Enqueue(l)
        Next
    End Sub

    ''' <summary>Company 1 picked; three active lotações (code of one level, three places).</summary>
    Private Sub AbreComLotacoes()
        ' Opens company 1, empties every table the four forms use, and seeds the lotação structure
        ' and lotações shared by all the tests in the class.
        Sessao.AbreEmpresa()
        For Each lTabela As String In {"AUDITORIA", "LINHA_NEGOCIO", "LINHA_NEGOCIO_LOTACAO", "PROJETO_LINHA_NEGOCIO", "LINHA_NEGOCIO_PROJETO",
                                       "UNIDADE_NEGOCIO", "UNIDADE_NEGOCIO_X_LOTACAO", "LOTACAO", "ESTRUTURA_LOTACAO", "CENTRO_CUSTO", "MAPA_CUSTO"}
            Sessao.Sql("DELETE FROM " & lTabela)
        Next
        ' One level of lotação code, starting at position 1 and three characters long, which fits
        ' codes like "001".
        Sessao.Sql("INSERT INTO ESTRUTURA_LOTACAO (eslNroSeql, eslPosInic, eslQtdePos, eslDenominacao) VALUES (1, 1, 3, 'Lotação')")
        ' Company 2's lotação 009 checks that the forms list only company 1's: the lists below
        ' never hold more than company 1's three.
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES " &
                   "('1', '001', 'Sede', 0), ('1', '002', 'Obra Norte', 0), ('1', '003', 'Obra Sul', 0), ('2', '009', 'Outra empresa', 0)")
    End Sub

    Private Function AbreLinhas() As F77LinhaNegocio
        AbreComLotacoes()
        ' As the menu entry (Cadastros > Linhas de Negócio) opens it.
        Dim lForm As F77LinhaNegocio = Sessao.AbreMenu(Of F77LinhaNegocio)("mnuCadOpc_035")
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>
    ''' One inclusion through the toolbar: INCLUI, code and name, then SALVA.
    ''' </summary>
    Private Sub IncluiLinha(ByVal f As F77LinhaNegocio, ByVal pCodigo As String, ByVal pNome As String)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodLinha.Text = pCodigo
        f.txDenominacao.Text = pNome
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Linhas_IncludeEditDisableDelete_Print()
        Dim f As F77LinhaNegocio = AbreLinhas()
        Assert.True(f.Visible)
        IncluiLinha(f, "L01", "Energia")
        IncluiLinha(f, "L02", "Saneamento")
        ' Each line is read as code/name/Habilitado in code order; a new line stores Habilitado 0.
        Assert.Equal("L01/Energia/0,L02/Saneamento/0",
                     Sessao.Valor("SELECT string_agg(CodLinha || '/' || Descricao || '/' || Habilitado, ',' ORDER BY CodLinha) FROM LINHA_NEGOCIO WHERE CodEmpresa = '1'"))
        Assert.Equal("L02", Celula(f.grCot, 2, 0))

        ' Edit: the name, then the line disabled on its own.
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.Equal("Energia", f.txDenominacao.Text)
        f.txDenominacao.Text = "Energia Solar"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        ' Checking Desabilitada stores Habilitado 1, and the grid's column 2 then shows Não for
        ' the line.
        f.chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Energia Solar/1", Sessao.Valor("SELECT Descricao || '/' || Habilitado FROM LINHA_NEGOCIO WHERE CodLinha = 'L01'"))
        Assert.Equal("Energia Solar", Celula(f.grCot, 1, 1))
        Assert.Equal("Não", Celula(f.grCot, 1, 2))

        ' Row 2 is L02. After its deletion only L01 remains and row 2 is empty.
        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal("L01", Sessao.Valor("SELECT string_agg(CodLinha, ',') FROM LINHA_NEGOCIO"))
        Assert.Equal("", Celula(f.grCot, 2, 0))

        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lImp As f77LinhaNegocioImprime = Global.CadGer.My.MyProject.Forms.f77LinhaNegocioImprime
        Assert.True(lImp.Visible)
        ' Option 1 prints company 1's lines, seen in the request as a filter on CODEMPRESA in list
        ' form.
        lImp.optOpc(1).Value = True
        Sessao.Clica(lImp.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rplnlt", lPedido)
        Assert.Contains("{LINHA_NEGOCIO.CODEMPRESA} = ['1']", lPedido)
        VBLibrary.VB6Methods.Unload6(lImp)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Linhas_LinkLotacoes_MarkedRowsSaveOnExit_UnmarkDeletes()
        Dim f As F77LinhaNegocio = AbreLinhas()
        IncluiLinha(f, "L01", "Energia")
        Sessao.ClicaGrade(f.grCot, 1)
        ' Picking a line enables the link button.
        Assert.True(f.cmdVincLinha.Enabled)

        ' The company's active lotações are listed; two are marked, then kept on exit.
        NaJanela(Of f77LotacaoVinculoLinhaNeg)(Sub() f.cmdVincLinha.PerformClick(),
            Sub(v)
                Assert.Equal("L01", v.txCodLinha.Text)
                ' Only company 1's three lotações are listed, in rows 1 to 3, with code in column
                ' 0 and name in column 1.
                Assert.Equal("001", Celula(v.grCot, 1, 0))
                Assert.Equal("Obra Sul", Celula(v.grCot, 3, 1))
                Assert.Equal("", Celula(v.grCot, 4, 0))
                ' A click marks a row, and rows 1 and 3 are 001 and 003. The marks are written
                ' when the window is left with SAI.
                Sessao.ClicaGrade(v.grCot, 1)
                Sessao.ClicaGrade(v.grCot, 3)
                Sessao.Clica(v.CRTBAR1, "SAI")
            End Sub)
        Assert.Equal("001,003", Sessao.Valor("SELECT string_agg(CodLotacao, ',' ORDER BY CodLotacao) FROM LINHA_NEGOCIO_LOTACAO WHERE CodEmpresa = '1' AND CodLinha = 'L01'"))
        ' Once the window closes the link button is disabled again, so the line is picked once
        ' more before the window reopens.
        Assert.False(f.cmdVincLinha.Enabled)

        ' Opened again, it shows the links; unmarking one deletes it at once.
        Sessao.ClicaGrade(f.grCot, 1)
        NaJanela(Of f77LotacaoVinculoLinhaNeg)(Sub() f.cmdVincLinha.PerformClick(),
            Sub(v)
                ' Column 2 shows X on each linked lotação.
                Assert.Equal("X", Celula(v.grCot, 1, 2))
                Assert.Equal("", Celula(v.grCot, 2, 2))
                Assert.Equal("X", Celula(v.grCot, 3, 2))
                Sessao.ClicaGrade(v.grCot, 1)
                ' The count is checked while the window is still open, which shows that the unmark
                ' deleted the link at once rather than on exit.
                Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM LINHA_NEGOCIO_LOTACAO")))
                Sessao.Clica(v.CRTBAR1, "SAI")
            End Sub)
        Assert.Equal("003", Sessao.Valor("SELECT string_agg(CodLotacao, ',') FROM LINHA_NEGOCIO_LOTACAO"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub ProjetosDaLinha_IncludeEditDelete()
        AbreComLotacoes()
        ' As the menu entry (Cadastros > Linhas de Negócio - Projetos) opens it.
        Dim f As f77CadProjetoLinNeg = Sessao.AbreMenu(Of f77CadProjetoLinNeg)("mnuCadOpc_036")
        Application.DoEvents()
        For Each lProj As String() In {New String() {"PN1", "Usina"}, New String() {"PN2", "Estação de tratamento"}}
            Sessao.Clica(f.CRTBAR1, "INCLUI")
            f.txCodProjeto.Text = lProj(0)
            f.txDenominacao.Text = lProj(1)
            Sessao.Clica(f.CRTBAR1, "SALVA")
        Next
        ' New projects store Habilitado 0 and are read back in code order.
        Assert.Equal("PN1/Usina/0,PN2/Estação de tratamento/0",
                     Sessao.Valor("SELECT string_agg(CodProjeto || '/' || Denominacao || '/' || Habilitado, ',' ORDER BY CodProjeto) FROM PROJETO_LINHA_NEGOCIO WHERE CodEmpresa = '1'"))
        Assert.Equal("PN2", Celula(f.grCot, 2, 0))

        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        ' On edit the project code stays disabled.
        Assert.False(f.txCodProjeto.Enabled)
        f.txDenominacao.Text = "Usina Eólica"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Usina Eólica", Sessao.Valor("SELECT Denominacao FROM PROJETO_LINHA_NEGOCIO WHERE CodProjeto = 'PN1'"))

        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal("PN1", Sessao.Valor("SELECT string_agg(CodProjeto, ',') FROM PROJETO_LINHA_NEGOCIO"))
        Assert.Equal("Usina Eólica", Celula(f.grCot, 1, 1))
        Assert.Equal("", Celula(f.grCot, 2, 0))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>Lines, projects, cost centres and the lotação x cost centre map of company 1.</summary>
    Private Sub SemeiaCadastros(ByVal pEmpresaLinhas As String)
        ' Only the lines take the company code passed in; the projects, cost centres and map
        ' always belong to company 1. The map links lotação 001 to CC1 and 002 to CC2, and leaves
        ' 003 with no cost centre.
        Sessao.Sql("INSERT INTO LINHA_NEGOCIO (CodEmpresa, CodLinha, Descricao, Habilitado) VALUES ('" & pEmpresaLinhas & "', 'L01', 'Energia', 0), ('" & pEmpresaLinhas & "', 'L02', 'Saneamento', 0)")
        Sessao.Sql("INSERT INTO PROJETO_LINHA_NEGOCIO (CodEmpresa, CodProjeto, Denominacao, Habilitado) VALUES ('1', 'PN1', 'Usina', 0), ('1', 'PN2', 'Estação', 0)")
        Sessao.Sql("INSERT INTO CENTRO_CUSTO (ccuCodEmpresa, ccuCodCentroCusto, ccuDenominacao) VALUES ('1', 'CC1', 'Custo Um'), ('1', 'CC2', 'Custo Dois')")
        Sessao.Sql("INSERT INTO MAPA_CUSTO (mapCodEmpresa, mapCodLotacao, mapCodCentroCusto) VALUES ('1', '001', 'CC1'), ('1', '002', 'CC2')")
    End Sub

    ''' <summary>The grid row whose cell in column pColuna is pCodigo (these grids list rows as the database returns them).</summary>
    Private Function LinhaDe(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pCodigo As String, Optional ByVal pColuna As Integer = 0) As Integer
        ' Row 0 is skipped, since data rows start at 1 here. A code that is not found throws with
        ' the code in the message, so the test fails instead of clicking a wrong row.
        For lLinha As Integer = 1 To pGrade.Rows - 1
            If Celula(pGrade, lLinha, pColuna) = pCodigo Then Return lLinha
        Next
        Throw New Exception(pCodigo & " não está na grade")
    End Function

    Private Function Alocacoes() As Object
        ' One entry per allocation, as lotação/cost centre/line company/line/project, ordered by
        ' lotação then project, for example "001/CC1/1/L01/PN1".
        Return Sessao.Valor("SELECT string_agg(CodLotacao || '/' || CodCentroCusto || '/' || CodEmpLinha || '/' || CodLinha || '/' || CodProjeto, ',' ORDER BY CodLotacao, CodProjeto) FROM LINHA_NEGOCIO_PROJETO")
    End Function

    <Fact>
    Public Sub Alocacoes_IncludeEditDelete_Layout_Print()
        AbreComLotacoes()
        SemeiaCadastros("1")
        ' As the menu entry (Cadastros > C.Custo X Linha Neg. X Projeto) opens it.
        Dim f As F77LinhaNegocioxProj = Sessao.AbreMenu(Of F77LinhaNegocioxProj)("mnuCadOpc_037")
        Application.DoEvents()

        ' Including starts the chain of lists: lotação, then (its only cost centre filled) line and
        ' project; a save starts the next inclusion, whose first list is closed.
        Escolhas(0, 0, 0)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Assert.Equal("001/CC1/L01/PN1", f.txLotacao.Text & "/" & f.txCentroCusto.Text & "/" & f.txCodLinha.Text & "/" & f.txProjeto.Text)
        Assert.Equal("Custo Um", f.lblCC.Caption)
        Sessao.Clica(f.CRTBAR1, "SALVA")
        ' The picks for the second allocation are queued first. CANCELA then ends the inclusion
        ' the save started, and INCLUI opens the chain again, taking 002, its cost centre CC2, L02
        ' and PN2. The save after it starts another inclusion, whose list finds the queue empty,
        ' and that inclusion is cancelled too.
        Escolhas(1, 1, 1)
        Sessao.Clica(f.CRTBAR1, "CANCELA")
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Sessao.Clica(f.CRTBAR1, "CANCELA")
        ' Both allocations store line company 1, taken from the lines seeded for company 1.
        Assert.Equal("001/CC1/1/L01/PN1,002/CC2/1/L02/PN2", Alocacoes())
        ' The allocation is found by its lotação in column 0, and its project is read from column
        ' 3.
        Assert.Equal("PN2", Celula(f.grCot, LinhaDe(f.grCot, "002"), 3))

        ' Edit: the project of the first allocation.
        Sessao.ClicaGrade(f.grCot, LinhaDe(f.grCot, "001"))
        Sessao.Clica(f.CRTBAR1, "EDITA")
        ' EDITA loads the current project's name into lblProj.
        Assert.Equal("Usina", f.lblProj.Caption)
        ' Only one pick is queued because cmdPLst(2) opens the project list alone, and its row 1
        ' gives PN2.
        Escolhas(1)
        f.cmdPLst(2).PerformClick()
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Sessao.Clica(f.CRTBAR1, "CANCELA")
        Assert.Equal("001/CC1/1/L01/PN2,002/CC2/1/L02/PN2", Alocacoes())
        Assert.Equal("PN2", Celula(f.grCot, LinhaDe(f.grCot, "001"), 3))

        Sessao.ClicaGrade(f.grCot, LinhaDe(f.grCot, "002"))
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        ' After 002's deletion, only 001 is left, now in row 1, and row 2 is empty.
        Assert.Equal("001/CC1/1/L01/PN2", Alocacoes())
        Assert.Equal("001", Celula(f.grCot, 1, 0))
        Assert.Equal("", Celula(f.grCot, 2, 0))

        ' The layout of the import file, in a modal window.
        NaJanela(Of f77LayoutLinhNegProj)(Sub() f.cmdLayout.PerformClick(),
            Sub(l)
                ' Nine rows: a header and one row for each of the eight fields of an import line.
                ' Row 6 describes the sixth field, the new cost centre, which the import log below
                ' names as Campo 006.
                Assert.Equal(9, l.Grid1.Rows)
                Assert.Equal("Código Centro de Custo(Novo)", Celula(l.Grid1, 6, 2))
                Assert.Equal("N", Celula(l.Grid1, 6, 1))
                Sessao.Clica(l.CRTBAR1, "SAI")
            End Sub)

        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lImp As f77RelLinhNegProj = Global.CadGer.My.MyProject.Forms.f77RelLinhNegProj
        ' Option 0 is preselected, and the request carries company 1 and OptExportar = 0.
        Assert.True(lImp.optOpc(0).Value)
        Sessao.Clica(lImp.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("RelLinhaNegProjeto", lPedido)
        Assert.Contains("Empresa = '1'", lPedido)
        Assert.Contains("OptExportar = 0", lPedido)
        VBLibrary.VB6Methods.Unload6(lImp)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Alocacoes_ImportValidatesTheFile_ReportsABadLine_ThenImports()
        AbreComLotacoes()
        ' The import reads the business lines and the allocations' line company as '000'.
        SemeiaCadastros("000")
        ' The values are given by position, so they must follow the table's column order;
        ' Alocacoes reads them back as 001/CC1/000/L01/PN1 and 002/CC2/000/L02/PN2.
        Sessao.Sql("INSERT INTO LINHA_NEGOCIO_PROJETO VALUES ('1', '001', '1', 'CC1', '000', 'L01', '1', 'PN1'), ('1', '002', '1', 'CC2', '000', 'L02', '1', 'PN2')")
        ' A new folder under the temp path, named with a GUID, so each run reads its own file.
        Dim lDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "cadger_lnp_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(lDir)
        ' The file name is the one the validation message cites.
        Dim lArquivo As String = IO.Path.Combine(lDir, "LinhaNegProj.TXT")
        ' company;lotação;cost centre;line;project (current);cost centre;line;project (new).
        IO.File.WriteAllLines(lArquivo, {"1;001;CC1;L01;PN1;;;PN2", "1;002;CC2;L02;PN2;CC9;;"})

        Dim f As F77LinhaNegocioxProj = Sessao.AbreMenu(Of F77LinhaNegocioxProj)("mnuCadOpc_037")
        Application.DoEvents()
        f.cmdImpVal.PerformClick()
        Application.DoEvents()
        Dim lImp As f77ImpLinhaNegProj = Global.CadGer.My.MyProject.Forms.f77ImpLinhaNegProj
        Assert.True(lImp.Visible)
        ' The path given is the folder, ending in the directory separator.
        lImp.TxtCaminho.Text = lDir & IO.Path.DirectorySeparatorChar

        ' The messages are cleared so that the checks see only this validation's messages; the
        ' last one is the log.
        Sessao.Mensagens.Clear()
        ' cmdComando(0) validates the file, and cmdComando(1) imports it.
        lImp.cmdComando(0).PerformClick()
        Application.DoEvents()
        Assert.Contains(Sessao.Mensagens, Function(m) m.StartsWith("Ocorreram erros na validação do arquivo LinhaNegProj.TXT."))
        Dim lLog As String = Sessao.Mensagens.Last()
        Assert.Contains("Linha Processada: 2" & vbCrLf & "Campo 006: Centro de Custo Não Cadastrado!", lLog)
        Assert.DoesNotContain("Linha Processada: 1", lLog)
        ' A failed validation keeps the import button disabled and leaves the allocations as
        ' seeded.
        Assert.False(lImp.cmdComando(1).Enabled)
        Assert.Equal("001/CC1/000/L01/PN1,002/CC2/000/L02/PN2", Alocacoes())

        ' Mended, the file validates and is imported.
        IO.File.WriteAllLines(lArquivo, {"1;001;CC1;L01;PN1;;;PN2", "1;002;CC2;L02;PN2;CC1;L01;"})
        Sessao.Mensagens.Clear()
        lImp.cmdComando(0).PerformClick()
        Application.DoEvents()
        Assert.Empty(Sessao.Mensagens)
        Assert.True(lImp.cmdComando(1).Enabled)
        lImp.cmdComando(1).PerformClick()
        Application.DoEvents()
        Assert.Empty(Sessao.Mensagens)
        Assert.Equal("001/CC1/000/L01/PN2,002/CC1/000/L01/PN2", Alocacoes())
        VBLibrary.VB6Methods.Unload6(lImp)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Unidades_IncludeWithLotacoes_EditDelete_Print()
        AbreComLotacoes()
        ' As the menu entry (Cadastros > Unidades de Negócio) opens it.
        Dim f As F77CadUnidadeNegocio = Sessao.AbreMenu(Of F77CadUnidadeNegocio)("mnuCadOpc_041")
        Application.DoEvents()

        Sessao.Clica(f.CRTBAR1, "INCLUI")
        ' The company's active lotações, none linked yet.
        Assert.Equal(3, f.lstLotacao(0).ListCount)
        Assert.Equal(0, f.lstLotacao(1).ListCount)
        f.txtCod.Text = "UN1"
        f.txtDen.Text = "Unidade Norte"
        ' All selected, none, then two picked and added.
        f.cmdTodSel(0).PerformClick()
        ' cmdTodSel and cmdTodDes select and deselect every entry of the list with the same index.
        Assert.Equal(3, f.lstLotacao(0).SelCount)
        f.cmdTodDes(0).PerformClick()
        Assert.Equal(0, f.lstLotacao(0).SelCount)
        f.lstLotacao(0).Selected(0) = True
        f.lstLotacao(0).Selected(1) = True
        ' cmdInclui moves the selected 001 and 002 to the unit, which leaves 003 as the only
        ' lotação available.
        f.cmdInclui.PerformClick()
        Assert.Equal(1, f.lstLotacao(0).ListCount)
        Sessao.Clica(f.CRTBAR1, "SALVA")

        Sessao.Clica(f.CRTBAR1, "INCLUI")
        ' The next inclusion offers only 003, because a lotação already in a unit is not offered
        ' again.
        Assert.Equal(1, f.lstLotacao(0).ListCount)
        f.txtCod.Text = "UN2"
        f.txtDen.Text = "Unidade Sede"
        f.cmdTodSel(0).PerformClick()
        f.cmdInclui.PerformClick()
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("1/UN1/Unidade Norte,1/UN2/Unidade Sede",
                     Sessao.Valor("SELECT string_agg(CodEmpresaLotacao || '/' || CodUnidade || '/' || Denominacao, ',' ORDER BY CodUnidade) FROM UNIDADE_NEGOCIO"))
        Assert.Equal("001/UN1,002/UN1,003/UN2",
                     Sessao.Valor("SELECT string_agg(CodLotacao || '/' || CodUnidade, ',' ORDER BY CodLotacao) FROM UNIDADE_NEGOCIO_X_LOTACAO WHERE CodEmpresaLotacao = '1' AND CodEmpresaLotacaoUnidade = '1'"))
        ' In msfDados the unit code is in column 1 and the name in column 2.
        Assert.Equal("Unidade Sede", Celula(f.msfDados, LinhaDe(f.msfDados, "UN2", 1), 2))

        ' Edit UN1: a new name, and lotação 002 given back.
        Sessao.ClicaGrade(f.msfDados, LinhaDe(f.msfDados, "UN1", 1))
        ' Picking a unit fills the second list with its two lotações, before EDITA.
        Assert.Equal(2, f.lstLotacao(1).ListCount)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txtDen.Text = "Unidade Norte e Sul"
        ' The unit's list is cleared of selections, its index 1 (lotação 002) is selected, and
        ' cmdRemove gives that lotação back.
        f.cmdTodDes(1).PerformClick()
        f.lstLotacao(1).Selected(1) = True
        f.cmdRemove.PerformClick()
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Unidade Norte e Sul", Sessao.Valor("SELECT Denominacao FROM UNIDADE_NEGOCIO WHERE CodUnidade = 'UN1'"))
        Assert.Equal("001/UN1,003/UN2", Sessao.Valor("SELECT string_agg(CodLotacao || '/' || CodUnidade, ',' ORDER BY CodLotacao) FROM UNIDADE_NEGOCIO_X_LOTACAO"))
        Assert.Equal("Unidade Norte e Sul", Celula(f.msfDados, LinhaDe(f.msfDados, "UN1", 1), 2))

        Sessao.ClicaGrade(f.msfDados, LinhaDe(f.msfDados, "UN2", 1))
        Sessao.Responder(DialogResult.Yes)
        ' Deleting UN2 also removes its link to 003, which leaves only 001/UN1.
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal("UN1", Sessao.Valor("SELECT string_agg(CodUnidade, ',') FROM UNIDADE_NEGOCIO"))
        Assert.Equal("001/UN1", Sessao.Valor("SELECT string_agg(CodLotacao || '/' || CodUnidade, ',') FROM UNIDADE_NEGOCIO_X_LOTACAO"))

        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lImp As F77CadUnidadeNegocioImprime = Global.CadGer.My.MyProject.Forms.F77CadUnidadeNegocioImprime
        ' Option 1 selects report 02 and passes OptRel = 1, together with company 1's filter.
        lImp.optRel(1).Value = True
        Sessao.Clica(lImp.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("CadGerUnidadeNegocio02.rpt", lPedido)
        Assert.Contains("OptRel = 1", lPedido)
        Assert.Contains("{EMPRESA.EMPCODEMPRESA} = '1'", lPedido)
        VBLibrary.VB6Methods.Unload6(lImp)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Unidades_EmptyNameIsRefused_AndNothingWritten()
        AbreComLotacoes()
        Dim f As F77CadUnidadeNegocio = Sessao.AbreMenu(Of F77CadUnidadeNegocio)("mnuCadOpc_041")
        Application.DoEvents()
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txtCod.Text = "UN9"
        ' With a code and no name, the save is refused with the message below and no unit is
        ' written.
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Informe a denominação da Unidade de Negócio", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM UNIDADE_NEGOCIO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
