Imports System.Windows.Forms

Public Class DeParaTests

    ''' <summary>
    ''' Empties the mapping table and the receiving-code table, seeds codes '01' and '02', and opens
    ''' the screen on mapping type 2.
    ''' </summary>
    Private Function AbreDePara() As frmCadDePara
        Sessao.AbreEmpresa()
        Sessao.Sql("DELETE FROM MGA_DEPARA") : Sessao.Sql("DELETE FROM CODRECEB")
        Sessao.Sql("INSERT INTO CODRECEB VALUES ('01', 'Depósito'), ('02', 'Cheque')")
        ' As the menu entry (Cadastros > De/Para) opens it.
        Dim f As frmCadDePara = Sessao.AbreMenu(Of frmCadDePara)("mnuCadOpc_049")
        ' The payment-type mapping.
        EscolheTipo(f, 2)
        Return f
    End Function

    ''' <summary>
    ''' Selects the combo entry whose ItemData equals pTipo, not the entry at that position. If no
    ''' entry matches, ListIndex is left as it was. DoEvents lets the screen handle the change
    ''' before the caller reads the grid.
    ''' </summary>
    Private Sub EscolheTipo(ByVal f As frmCadDePara, ByVal pTipo As Integer)
        For i As Integer = 0 To f.cmbTipoDePara.ListCount - 1
            If f.cmbTipoDePara.ItemData(i) = pTipo Then f.cmbTipoDePara.ListIndex = i
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Joins grid row 1's source code (column 0) and destination (column 2) with "&gt;", for
    ''' example "01&gt;19" after the edit below.
    ''' </summary>
    Private Function Linha1(ByVal f As frmCadDePara) As String
        Return Celula(f.msfDados, 1, 0) & ">" & Celula(f.msfDados, 1, 2)
    End Function

    ''' <summary>
    ''' pLinha is chosen before cmdPList_000 opens the pick-list. Row 0 gives source '01', stored
    ''' under key 'TIPO_RECEBIMENTO.01' with pDestino as its mapped value.
    ''' </summary>
    Private Sub Inclui(ByVal f As frmCadDePara, ByVal pLinha As Integer, ByVal pDestino As String)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Sessao.EscolheNaLista(pLinha)
        f.cmdPList_000.PerformClick()
        f.txtCodDestino.Text = pDestino
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub DePara_IncludeEditDelete()
        Dim f As frmCadDePara = AbreDePara()
        Inclui(f, 0, "11")
        Inclui(f, 1, "22")
        Assert.Equal("11", Sessao.Valor("SELECT mgaPara FROM MGA_DEPARA WHERE mgaChaveComposta = 'TIPO_RECEBIMENTO.01'"))
        Assert.Equal("22", Sessao.Valor("SELECT mgaPara FROM MGA_DEPARA WHERE mgaChaveComposta = 'TIPO_RECEBIMENTO.02'"))

        ' Clicking the grid row loads it for change. SALVA follows with no EDITA click, and the
        ' row's value becomes 19.
        Sessao.ClicaGrade(f.msfDados, 1)
        f.txtCodDestino.Text = "19"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("19", Sessao.Valor("SELECT mgaPara FROM MGA_DEPARA WHERE mgaChaveComposta = 'TIPO_RECEBIMENTO.01'"))

        ' Row 2 is source '02'. After the confirmed delete, one row remains and the grid's first
        ' line still reads "01>19".
        Sessao.ClicaGrade(f.msfDados, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MGA_DEPARA")))
        Assert.Equal("01>19", Linha1(f))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub DePara_OpensWithoutErrorAndListsTheChosenType()
        ' Clearing first makes the empty check below cover only what the screen showed while
        ' opening.
        Sessao.Mensagens.Clear()
        Dim f As frmCadDePara = AbreDePara()
        ' These rows are inserted after the screen opened, so they show only when EscolheTipo
        ' reloads the grid. Type 1 lists the TIPO_PESSOA key 'F' and type 2 lists
        ' 'TIPO_RECEBIMENTO.01'.
        Sessao.Sql("INSERT INTO MGA_DEPARA VALUES ('TIPO_RECEBIMENTO.01', '11'), ('TIPO_PESSOA.F', '1')")
        Assert.Empty(Sessao.Mensagens)
        EscolheTipo(f, 1)
        Assert.Equal("F>1", Linha1(f))
        EscolheTipo(f, 2)
        Assert.Equal("01>11", Linha1(f))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub DePara_CodeNotPickedIsRefused()
        Dim f As frmCadDePara = AbreDePara()
        ' No source code is picked from the list, only a destination typed, so saving fails with
        ' message 13 and nothing is written.
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txtCodDestino.Text = "5"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Mensagem 13", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MGA_DEPARA")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
