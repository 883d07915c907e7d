Imports System.Windows.Forms

''' <summary>Cadastros > Disciplinas (menu entry 33, shown for custom CST0047).</summary>
Public Class DisciplinaTests

    ''' <summary>Company 1 picked, with three active lotações, one disabled and one of company 2; the
    ''' screen opened as its menu entry opens it.</summary>
    Private Function AbreDisciplinas() As f77CadDisciplina
        Sessao.AbreEmpresa()
        ' All three tables are emptied, links included, so list contents and link strings depend
        ' only on this seed.
        For Each lTabela As String In {"CST_DISCIPLINA", "CST_DISCIPLINA_X_LOTACAO", "LOTACAO"}
            Sessao.Sql("DELETE FROM " & lTabela)
        Next
        ' lotHabilitado 0 and NULL both count as active and 1 as disabled, and company '2' is not
        ' offered. The include step therefore expects exactly 001, 002 and 003 in the available
        ' list.
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES " &
                   "('1', '001', 'Sede', 0), ('1', '002', 'Obra Norte', 0), ('1', '003', 'Obra Sul', NULL), ('1', '004', 'Desativada', 1), ('2', '009', 'Outra empresa', 0)")
        Dim f As f77CadDisciplina = Sessao.AbreMenu(Of f77CadDisciplina)("mnuCadOpc_033")
        Application.DoEvents()
        ' When the screen fails to open, the assertion text carries every message shown, joined by
        ' " | ".
        Assert.True(f.Visible, String.Join(" | ", Sessao.Mensagens))
        Return f
    End Function

    ''' <summary>
    ''' Each link reads company/lotação/discipline, ordered by lotação, for example
    ''' "1/001/D01,1/002/D01". With no links, string_agg returns NULL.
    ''' </summary>
    Private Function Links() As Object
        Return Sessao.Valor("SELECT string_agg(CodEmpresaLotacao || '/' || CodLotacao || '/' || cadCodDetAssunto, ',' ORDER BY CodLotacao) FROM CST_DISCIPLINA_X_LOTACAO")
    End Function

    <Fact>
    Public Sub Disciplinas_IncludeLinkLotacoes_EditDelete()
        Dim f As f77CadDisciplina = AbreDisciplinas()

        ' The first, linked to two of the company's active lotações (all selected, none, then two).
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        ' lstLotacao(0) holds lotações still available and lstLotacao(1) those linked to the
        ' discipline being edited.
        Assert.Equal(3, f.lstLotacao(0).ListCount)
        Assert.Equal(0, f.lstLotacao(1).ListCount)
        ' The code is padded to a fixed width before " - " and the name.
        Assert.Equal("001               - Sede", f.lstLotacao(0).List(0))
        f.txtCod.Text = "D01"
        f.txtDen.Text = "Matemática"
        f.cmdTodSel(0).PerformClick()
        Assert.Equal(3, f.lstLotacao(0).SelCount)
        f.cmdTodDes(0).PerformClick()
        Assert.Equal(0, f.lstLotacao(0).SelCount)
        f.lstLotacao(0).Selected(0) = True
        f.lstLotacao(0).Selected(1) = True
        ' cmdInclui moves the selected entries from list 0 to list 1: 3 available, 2 moved, 1
        ' left.
        f.cmdInclui.PerformClick()
        Assert.Equal(2, f.lstLotacao(1).ListCount)
        Assert.Equal(1, f.lstLotacao(0).ListCount)
        Sessao.Clica(f.CRTBAR1, "SALVA")

        ' The second: only the lotação no discipline holds is offered; saved with none.
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Assert.Equal(1, f.lstLotacao(0).ListCount)
        Assert.Equal("003               - Obra Sul", f.lstLotacao(0).List(0))
        f.txtCod.Text = "D02"
        f.txtDen.Text = "Física"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        ' No message means a discipline with no lotação is accepted.
        Assert.Empty(Sessao.Mensagens)
        Assert.Equal("D01/Matemática,D02/Física",
                     Sessao.Valor("SELECT string_agg(cadCodDetAssunto || '/' || cadDenominacao, ',' ORDER BY cadCodDetAssunto) FROM CST_DISCIPLINA"))
        Assert.Equal("1/001/D01,1/002/D01", Links())
        ' The grid is ordered by code, with the code in column 0 and the name in column 1.
        Assert.Equal("D01", Celula(f.msfDados, 1, 0))
        Assert.Equal("Física", Celula(f.msfDados, 2, 1))

        ' Edit D01: a new name, and lotação 002 given back.
        Sessao.ClicaGrade(f.msfDados, 1)
        ' Clicking the grid loads the record and its two links into lstLotacao(1) before EDITA.
        Assert.Equal("Matemática", f.txtDen.Text)
        Assert.Equal(2, f.lstLotacao(1).ListCount)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txtDen.Text = "Matemática Aplicada"
        ' Index 1 of the linked list is 002 (001 comes first), so removing it leaves only
        ' "1/001/D01".
        f.lstLotacao(1).Selected(1) = True
        f.cmdRemove.PerformClick()
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Matemática Aplicada", Sessao.Valor("SELECT cadDenominacao FROM CST_DISCIPLINA WHERE cadCodDetAssunto = 'D01'"))
        Assert.Equal("1/001/D01", Links())
        Assert.Equal("Matemática Aplicada", Celula(f.msfDados, 1, 1))

        ' Delete D01: its links go with it.
        Sessao.ClicaGrade(f.msfDados, 1)
        ' No answer is queued, and the next line expects no message at all, so this delete runs
        ' without showing one.
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Empty(Sessao.Mensagens)
        Assert.Equal("D02", Sessao.Valor("SELECT string_agg(cadCodDetAssunto, ',') FROM CST_DISCIPLINA"))
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CST_DISCIPLINA_X_LOTACAO")))
        Assert.Equal("D02", Celula(f.msfDados, 1, 0))
        ' Once D01 is deleted, the grid shrinks to one row and row 2 reads empty.
        Assert.Equal("", Celula(f.msfDados, 2, 0))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Disciplinas_EmptyCodeIsRefused_AndNothingWritten()
        Dim f As f77CadDisciplina = AbreDisciplinas()
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txtDen.Text = "Química"
        ' A lotação is linked even though the code is blank. The count checks below show that
        ' neither the discipline nor its links are written when the code is refused.
        f.lstLotacao(0).Selected(0) = True
        f.cmdInclui.PerformClick()
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Informe o código da Disciplina", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CST_DISCIPLINA")))
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CST_DISCIPLINA_X_LOTACAO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
