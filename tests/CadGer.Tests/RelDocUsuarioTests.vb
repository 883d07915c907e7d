Imports System.Windows.Forms

''' <summary>
''' The tests here do not set option 13, so the class needs no Dispose.
''' </summary>
Public Class RelDocUsuarioTests

    Private Function AbreRelDoc() As f77RelDocUsuario
        ' AbreEmpresa runs Conecta, which clears Mensagens and the answer queue, so each test
        ' starts with no recorded messages.
        Sessao.AbreEmpresa()
        ' Details are deleted before headers, and user-profile links before profiles, so each
        ' table is emptied after the rows that refer to it.
        Sessao.Sql("DELETE FROM RELDOC_DETAL")
        Sessao.Sql("DELETE FROM RELDOC_HEADER")
        Sessao.Sql("DELETE FROM SEG_USUARIO_PERFIL")
        Sessao.Sql("DELETE FROM SEG_PERFIL")
        Sessao.Sql("INSERT INTO SEG_PERFIL VALUES ('FOLHA'), ('RH')")
        ' As the menu entry (Cadastros > Relatórios e Documentos de Usuário) opens it.
        Dim lForm As f77RelDocUsuario = Sessao.AbreMenu(Of f77RelDocUsuario)("mnuCadOpc_021")
        Application.DoEvents()
        Return lForm
    End Function

    Private Sub IncluiCabecalho(ByVal f As f77RelDocUsuario, ByVal pCodigo As String, ByVal pNome As String)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodIdent.Text = pCodigo
        f.txDenominacao.Text = pNome
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    Private Sub IncluiDocumento(ByVal d As f77RelDocUsuarioDetalhe, ByVal pCodigo As String, ByVal pNome As String, ByVal pArquivo As String)
        Sessao.Clica(d.CRTBAR1, "INCLUI")
        d.txCodDetalhe.Text = pCodigo
        d.txDenom.Text = pNome
        d.txNomeExt.Text = pArquivo
        Sessao.Clica(d.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Cabecalhos_IncludeEditDelete()
        Dim f As f77RelDocUsuario = AbreRelDoc()
        IncluiCabecalho(f, "CONTR", "Contratos")
        IncluiCabecalho(f, "DECL", "Declarações")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RELDOC_HEADER")))
        ' Row 0 is the header, and column 1 holds the name.
        f.grCot.Row = 2 : f.grCot.Col = 1
        Assert.Equal("Declarações", f.grCot.Text)

        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txDenominacao.Text = "Declarações Anuais"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Declarações Anuais", Sessao.Valor("SELECT rlhDenominacao FROM RELDOC_HEADER WHERE rlhCodIdent = 'DECL'"))

        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RELDOC_HEADER WHERE rlhCodIdent = 'CONTR'")))
        ' With CONTR gone, DECL moves up to row 1.
        f.grCot.Row = 1 : f.grCot.Col = 0
        Assert.Equal("DECL", f.grCot.Text)
        ' Only the delete confirmation was shown: no error on the way.
        Assert.All(Sessao.Mensagens, Sub(m) Assert.Equal("Mensagem 12", m))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Cabecalho_EmptyNameIsRefused_AndNothingWritten()
        Dim f As f77RelDocUsuario = AbreRelDoc()
        IncluiCabecalho(f, "CONTR", "")
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RELDOC_HEADER")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Documentos_OfAHeader_WithScopeAndModule_ThenPrinted()
        Dim f As f77RelDocUsuario = AbreRelDoc()
        IncluiCabecalho(f, "CONTR", "Contratos")
        Sessao.ClicaGrade(f.grCot, 1)
        ' Selecting a header enables the button that opens its documents.
        Assert.True(f.cmdRelat.Enabled)

        ' The detail form is modal. NaJanela runs the block from a timer while cmdRelat's click
        ' waits, so the block must close the form with SAI, or the click would never return.
        NaJanela(Of f77RelDocUsuarioDetalhe)(
            Sub() f.cmdRelat.PerformClick(),
            Sub(d)
                IncluiDocumento(d, "EXP", "Contrato de Experiência", "C:\Relatorios\exp.doc")
                IncluiDocumento(d, "IND", "Contrato Indeterminado", "C:\Relatorios\ind.doc")

                ' The first document: private to one user.
                Sessao.ClicaGrade(d.grCot, 1)
                Sessao.Clica(d.CRTBAR1, "EDITA")
                NaJanela(Of f77RelDocUsuarioVinculo)(
                    Sub() d.cmdVinculo.PerformClick(),
                    Sub(v)
                        ' Scope 2 with owner "ana" is stored as rldEscopo 2 and rldIdDono "ANA",
                        ' upper-cased on save.
                        v.optEscopo(2).Checked = True
                        v.txDono.Text = "ana"
                        ' SAI returns to the detail form, still in edit mode, and SALVA there
                        ' writes the link's values.
                        Sessao.Clica(v.CRTBAR1, "SAI")
                    End Sub)
                Sessao.Clica(d.CRTBAR1, "SALVA")

                ' The second one: for the members of a profile, in a module.
                Sessao.ClicaGrade(d.grCot, 2)
                Sessao.Clica(d.CRTBAR1, "EDITA")
                NaJanela(Of f77RelDocUsuarioVinculo)(
                    Sub() d.cmdVinculo.PerformClick(),
                    Sub(v)
                        ' Scope 1 with profile index 1 (RH) and module index 0 is stored as
                        ' rldEscopo 1, rldIdDono "RH" and rldNroModulo 1.
                        v.optEscopo(1).Checked = True
                        v.cbPerfil.ListIndex = 1
                        v.cbModulo.ListIndex = 0
                        Sessao.Clica(v.CRTBAR1, "SAI")
                    End Sub)
                Sessao.Clica(d.CRTBAR1, "SALVA")
                ' Column 2 of the detail grid shows the file name.
                d.grCot.Row = 2 : d.grCot.Col = 2
                Assert.Equal("C:\Relatorios\ind.doc", d.grCot.Text)
                Sessao.Clica(d.CRTBAR1, "SAI")
            End Sub)

        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RELDOC_DETAL WHERE rldCodIdent = 'CONTR'")))
        Dim lRs = Sessao.Sql("SELECT rldEscopo, rldIdDono, rldDenominacao, rldNomeExt FROM RELDOC_DETAL WHERE rldCodDetal = 'EXP'")
        Assert.Equal(2, CInt(lRs.Fields(0).Value))
        Assert.Equal("ANA", lRs.Fields(1).Value)
        Assert.Equal("C:\Relatorios\exp.doc", lRs.Fields(3).Value)
        lRs = Sessao.Sql("SELECT rldEscopo, rldIdDono, rldNroModulo FROM RELDOC_DETAL WHERE rldCodDetal = 'IND'")
        Assert.Equal(1, CInt(lRs.Fields(0).Value))
        Assert.Equal("RH", lRs.Fields(1).Value)
        Assert.Equal(1, CInt(lRs.Fields(2).Value))

        ' A header in use cannot be deleted.
        Sessao.ClicaGrade(f.grCot, 1)
        ' CONTR now has two details, so the delete is expected to be refused.
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Contains(Sessao.Mensagens, Function(m) m.StartsWith("Exclusão não permitida"))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM RELDOC_HEADER")))

        ' Print the current header.
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        ' Single() fails unless exactly one print form is open.
        Dim p As f77RelDocUsuarioImprime = Application.OpenForms.OfType(Of f77RelDocUsuarioImprime)().Single()
        p.optOpc(1).Checked = True
        Sessao.Clica(p.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpRlDc", lPedido)
        Assert.Contains("{RELDOC_HEADER.rlhCodIdent} = 'CONTR'", lPedido)
        ' The company name comes from company 1, which AbreEmpresa picked.
        Assert.Contains("NomEmpr= 'Matriz Teste'", lPedido)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Documentos_AUserSeesPublicOnesHisOwnAndThoseOfHisProfiles()
        Dim f As f77RelDocUsuario = AbreRelDoc()
        IncluiCabecalho(f, "CONTR", "Contratos")
        ' This link makes ADMIN a member of RH.
        Sessao.Sql("INSERT INTO SEG_USUARIO_PERFIL VALUES ('ADMIN', 'RH')")
        ' The expected result A, B, D is made up of A, which is public (scope 0); B, through the
        ' ADMIN-RH link; and D, owned by ADMIN. C, of profile FOLHA, and E, owned by ANA, are left
        ' out.
        Sessao.Sql("INSERT INTO RELDOC_DETAL (rldCodIdent, rldCodDetal, rldDenominacao, rldNomeExt, rldNroTabelas, rldEscopo, rldNroModulo, rldNivelAcesso, rldIdDono) VALUES " &
                   "('CONTR', 'A', 'Público', 'a.doc', 1, 0, -1, 0, ''), ('CONTR', 'B', 'Do perfil RH', 'b.doc', 1, 1, 1, 0, 'RH'), " &
                   "('CONTR', 'C', 'Do perfil FOLHA', 'c.doc', 1, 1, 1, 0, 'FOLHA'), ('CONTR', 'D', 'Meu', 'd.doc', 1, 2, -1, 0, 'ADMIN'), " &
                   "('CONTR', 'E', 'De outro', 'e.doc', 1, 2, -1, 0, 'ANA')")
        Dim lVistos As New List(Of String)
        Try
            ' UsrNivel is put back to 0 in Finally even if the dialog step fails, so later tests
            ' do not run at level 1.
            CR77LibLogin.HSIS.UsrNivel = 1
            P_CAD.P_Priv.CadRDUsr = "111111111"
            Sessao.ClicaGrade(f.grCot, 1)
            NaJanela(Of f77RelDocUsuarioDetalhe)(
                Sub() f.cmdRelat.PerformClick(),
                Sub(d)
                    ' The check starts at row 1, after the header, and skips blank code cells, so
                    ' only real documents are collected.
                    For i As Integer = 1 To d.grCot.Rows - 1
                        d.grCot.Row = i : d.grCot.Col = 0
                        If d.grCot.Text <> "" Then lVistos.Add(d.grCot.Text)
                    Next
                    Sessao.Clica(d.CRTBAR1, "SAI")
                End Sub)
        Finally
            CR77LibLogin.HSIS.UsrNivel = 0
            VBLibrary.VB6Methods.Unload6(f)
        End Try
        ' The assertion runs after Finally, so the form is already unloaded even when the list is
        ' wrong.
        Assert.Equal({"A", "B", "D"}, lVistos)
    End Sub

End Class
