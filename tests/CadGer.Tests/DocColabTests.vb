Imports System.Windows.Forms

Public Class DocColabTests

    ''' <summary>
    ''' Empties the parameter, detail and group tables used by both document screens.
    ''' </summary>
    Private Sub Limpa()
        Sessao.AbreEmpresa()
        Sessao.Sql("DELETE FROM DOCUMENTO_PARAMETRO")
        Sessao.Sql("DELETE FROM DOCUMENTO_DETALHE")
        Sessao.Sql("DELETE FROM DOCUMENTO_GRUPO")
    End Sub

    ''' <summary>The next folder picker that opens takes the folder it starts at, as the user's OK does.</summary>
    Private Sub AceitaPasta()
        ' The folder dialog is modal and blocks the code that opens it. A timer polls every 50 ms
        ' from the message loop and clicks the dialog's accept button once it is visible.
        ' AceitaPasta must therefore be called before the click that opens the picker.
        Dim lTimer As New Timer With {.Interval = 50}
        AddHandler lTimer.Tick, Sub()
                                    ' The dialog is found among the open forms by its visible
                                    ' state and type name "DialogForm". Until it appears, each
                                    ' tick returns and the timer keeps polling.
                                    Dim lDialogo = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "DialogForm")
                                    If lDialogo Is Nothing Then Return
                                    ' The timer is stopped and disposed before the click, so a
                                    ' later tick cannot accept another dialog.
                                    lTimer.Stop()
                                    lTimer.Dispose()
                                    CType(lDialogo.AcceptButton, Button).PerformClick()
                                End Sub
        lTimer.Start()
    End Sub

    ''' <summary>
    ''' Clears the three tables and opens the file-type parameters screen. DoEvents lets its loading
    ''' finish before the test acts on it.
    ''' </summary>
    Private Function AbreParametros() As f77DocColabParametros
        Limpa()
        ' As the menu entry (Cadastros > Estrutura dos Documentos do Colaborador > Parâmetros) opens it.
        Dim lForm As f77DocColabParametros = Sessao.AbreMenu(Of f77DocColabParametros)("mnuDocColOpc_000")
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>
    ''' Fills the type code, name and viewer program path, then saves. An empty pPrograma is refused
    ''' with message 24, as the second test checks.
    ''' </summary>
    Private Sub IncluiTipo(ByVal f As f77DocColabParametros, ByVal pTipo As String, ByVal pNome As String, ByVal pPrograma As String)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodDetalhe.Text = pTipo
        f.txDenom.Text = pNome
        f.txNomeExt.Text = pPrograma
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub TiposDeArquivo_IncludeEditDelete()
        Dim f As f77DocColabParametros = AbreParametros()
        IncluiTipo(f, "PDF", "Documento PDF", "C:\Programas\leitor.exe")
        IncluiTipo(f, "TIF", "Imagem digitalizada", "C:\Programas\imagens.exe")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM DOCUMENTO_PARAMETRO")))
        ' The grid's Text reads the cell at Row and Col. Row 2, column 2 is the TIF type's program
        ' path.
        f.grCot.Row = 2 : f.grCot.Col = 2
        Assert.Equal("C:\Programas\imagens.exe", f.grCot.Text)

        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txDenom.Text = "Documento em PDF"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Documento em PDF", Sessao.Valor("SELECT Denominacao FROM DOCUMENTO_PARAMETRO WHERE TipoArquivo = 'PDF'"))

        ' Row 2 is TIF. Its confirmed delete leaves only PDF.
        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM DOCUMENTO_PARAMETRO WHERE TipoArquivo = 'TIF'")))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM DOCUMENTO_PARAMETRO")))
        ' Only the delete confirmations were shown: no error on the way.
        Assert.All(Sessao.Mensagens, Sub(m) Assert.Equal("Mensagem 12", m))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub TipoDeArquivo_WithoutViewer_IsRefused_AndNothingWritten()
        Dim f As f77DocColabParametros = AbreParametros()
        IncluiTipo(f, "PDF", "Documento PDF", "")
        Assert.Contains("Mensagem 24", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM DOCUMENTO_PARAMETRO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' Same cleanup as AbreParametros, opening the document-group screen instead.
    ''' </summary>
    Private Function AbreGrupos() As f77DocColabCadastro
        Limpa()
        ' As the menu entry (Cadastros > Estrutura dos Documentos do Colaborador > Estrutura dos Documentos) opens it.
        Dim lForm As f77DocColabCadastro = Sessao.AbreMenu(Of f77DocColabCadastro)("mnuDocColOpc_001")
        Application.DoEvents()
        Return lForm
    End Function

    Private Sub IncluiGrupo(ByVal f As f77DocColabCadastro, ByVal pCodigo As String, ByVal pNome As String)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodIdent.Text = pCodigo
        f.txDenominacao.Text = pNome
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    ''' <summary>
    ''' Starts an include and fills the three fields without saving, so the caller can set the
    ''' folder in txNomeExt first.
    ''' </summary>
    Private Sub IncluiCategoria(ByVal d As f77DocColabDetalhe, ByVal pCodigo As String, ByVal pNome As String, ByVal pNomeBasico As String)
        Sessao.Clica(d.CRTBAR1, "INCLUI")
        d.txCodDetalhe.Text = pCodigo
        d.txDenom.Text = pNome
        d.txNomeBasico.Text = pNomeBasico
    End Sub

    <Fact>
    Public Sub Grupos_WithCategories_IncludeEditDeletePrint()
        Dim f As f77DocColabCadastro = AbreGrupos()
        IncluiGrupo(f, "ADM", "Admissão")
        IncluiGrupo(f, "DEM", "Demissão")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM DOCUMENTO_GRUPO")))

        ' Rows follow the code order, so row 2 is DEM.
        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txDenominacao.Text = "Desligamento"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Desligamento", Sessao.Valor("SELECT Denominacao FROM DOCUMENTO_GRUPO WHERE CodGrupo = 'DEM'"))

        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM DOCUMENTO_GRUPO")))

        Sessao.ClicaGrade(f.grCot, 1)
        Assert.True(f.cmdRelat.Enabled)
        ' Clicking cmdRelat with group ADM selected opens the category window. The second block
        ' runs against that window, whose status-bar panel 1 shows the group code.
        NaJanela(Of f77DocColabDetalhe)(
            Sub() f.cmdRelat.PerformClick(),
            Sub(d)
                Assert.Equal("ADM", d.stBar.Panels(1).Text)
                ' The folder picked with the picker ends in a backslash.
                IncluiCategoria(d, "CTPS", "Carteira de Trabalho", "ctps")
                ' Trailing separators are trimmed so that the folder the picker returns, plus one
                ' backslash, matches txNomeExt exactly.
                d.DirList1.CR_Diretorio = IO.Path.GetTempPath().TrimEnd("/"c, "\"c)
                AceitaPasta()
                d.cmdAbre.PerformClick()
                Assert.Equal(d.DirList1.CR_Diretorio & "\", d.txNomeExt.Text)
                Sessao.Clica(d.CRTBAR1, "SALVA")
                IncluiCategoria(d, "EXAME", "Exame Admissional", "exame")
                ' The second category's folder is typed directly as a network path, with no
                ' picker.
                d.txNomeExt.Text = "\\servidor\exames\"
                Sessao.Clica(d.CRTBAR1, "SALVA")

                ' Categories sort by code (CTPS, then EXAME), so row 2 is EXAME and row 1, deleted
                ' next, is CTPS. Afterwards row 1 holds the renamed EXAME.
                Sessao.ClicaGrade(d.grCot, 2)
                Sessao.Clica(d.CRTBAR1, "EDITA")
                d.txDenom.Text = "Exame Médico Admissional"
                Sessao.Clica(d.CRTBAR1, "SALVA")

                Sessao.ClicaGrade(d.grCot, 1)
                Sessao.Responder(DialogResult.Yes)
                Sessao.Clica(d.CRTBAR1, "EXCLUI")
                d.grCot.Row = 1 : d.grCot.Col = 1
                Assert.Equal("Exame Médico Admissional", d.grCot.Text)
                Sessao.Clica(d.CRTBAR1, "SAI")
            End Sub)

        ' Only EXAME should remain under ADM. MoveNext reaching EOF proves there is no second row.
        Dim lRs = Sessao.Sql("SELECT CodDocumento, Denominacao, CodIdentificacao, NomeExt FROM DOCUMENTO_DETALHE WHERE CodGrupo = 'ADM'")
        Assert.Equal("EXAME", lRs.Fields(0).Value)
        Assert.Equal("Exame Médico Admissional", lRs.Fields(1).Value)
        Assert.Equal("exame", lRs.Fields(2).Value)
        Assert.Equal("\\servidor\exames\", lRs.Fields(3).Value)
        lRs.MoveNext()
        Assert.True(lRs.EOF)

        ' The print request must name the report and carry the name of the company opened by
        ' AbreEmpresa.
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpdccl", lPedido)
        Assert.Contains("NomEmpr= 'Matriz Teste'", lPedido)
        ' Only the delete confirmations were shown: no error on the way.
        Assert.All(Sessao.Mensagens, Sub(m) Assert.Equal("Mensagem 12", m))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Grupo_WithCategories_CannotBeDeleted()
        Dim f As f77DocColabCadastro = AbreGrupos()
        IncluiGrupo(f, "ADM", "Admissão")
        ' The category is inserted straight into the table, so the group already has a child when
        ' deletion is tried.
        Sessao.Sql("INSERT INTO DOCUMENTO_DETALHE (CodGrupo, CodDocumento, Denominacao, CodIdentificacao, NomeExt) VALUES ('ADM', 'CTPS', 'Carteira de Trabalho', 'ctps', 'C:\Docs\')")
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        ' The delete is refused with a message starting "Exclusão não permitida", and the group
        ' stays.
        Assert.Contains(Sessao.Mensagens, Function(m) m.StartsWith("Exclusão não permitida"))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM DOCUMENTO_GRUPO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Grupos_Closed_LeaveTheUserReportsWindowOpen()
        Dim f As f77DocColabCadastro = AbreGrupos()
        ' Cadastros > Relatórios e Documentos de Usuário, opened alongside.
        Dim r As f77RelDocUsuario = Sessao.AbreMenu(Of f77RelDocUsuario)("mnuCadOpc_021")
        ' Unloading the document-group screen and letting queued events run must not dispose the
        ' other window opened from the menu.
        VBLibrary.VB6Methods.Unload6(f)
        Application.DoEvents()
        Assert.False(r.IsDisposed)
        VBLibrary.VB6Methods.Unload6(r)
    End Sub

End Class
