Option Strict Off
Option Explicit On
Partial Friend Class f77Subordinados
    Inherits VBLibrary.VB6Form

    Public opAtiv As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    ' objeto de classe OLOTCHEFIAS
    Dim oChefias As New oLotChefias

    ' array que armazena se houve alteração nos subordinados
    ' da Chefia - limpo a OCX a cada exibição da lista
    Dim vSubAlterados() As Boolean

    ' código da nova Chefia ao efetuar uma substituição
    Dim lCodNovoSup As Integer

    ' indicação de processamento de Lista (Load da OCX)
    Dim ldLoading As Boolean

    ' indicação do privilégio de um usuário para este sub-sistema
    Dim lsUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opAtiv = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAtiv_002, opAtiv_001, opAtiv_000})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub cmdAtualiza_Click() Handles cmdAtualiza.Click ' VB6 OK!!!
        Dim liSupervisor As Integer
        Dim li As Short
        Dim lbHouveAlteracao As Boolean

        ' checa privilégio, pois muda base de dados
        ' Stops before any database change when the user lacks the privilege read in
        ' Form_Load.
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then
            Exit Sub
        End If

        Me.MousePointer = vbHourglass

        lbHouveAlteracao = False
        With List1
            ' Only rows flagged in List1_Click are written; unchanged rows are left as they are in
            ' the database.
            For li = 0 To UBound(vSubAlterados)
                If vSubAlterados(li) Then
                    If .Selected(li) Then
                        ' Ticked rows go to the chief on this form, unticked rows get -1.
                        liSupervisor = P_CAD.P_chf.CodPessoa
                    Else
                        ' supervisor = desativado
                        liSupervisor = -1
                    End If
                    With oChefias
                        .CodPessoa = List1.ItemData(li)
                        If .SetSupervisor(0, liSupervisor) Then
                            lbHouveAlteracao = True
                        End If
                    End With
                End If
            Next
        End With
        If lbHouveAlteracao Then
            ' Reloading also resets every change flag, so an unsaved tick is lost if no save
            ' succeeded.
            Call sBuscaSubordinados()
        End If
        cmdAtualiza.Enabled = False
        Me.MousePointer = vbDefault
    End Sub

    Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click ' VB6 OK!!!
        Dim li As Short
        With List1
            For li = 0 To .ListCount - 1
                .Selected(CInt(li)) = False
            Next
        End With
    End Sub

    Private Sub cmdPlist_Click() Handles cmdPlist.Click ' VB6 OK!!!
        Dim ls As String = ""

        Me.MousePointer = vbHourglass

        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
            .Tipo = 0
            .Titulo = "Supervisores"
            .Campo1 = "mteNroMatrExterno"
            .Campo2 = "mteNomeExtenso"
            .Campo3 = "mteCodPessoa"
            .TituloCol1 = "Matricula"
            .TituloCol2 = "Nome"
            .TituloCol3 = "ID Pessoa"
            ls = "LOTACAO_RESPONSAVEL,MATRICULA_EXTERNA "
            ls = ls & " WHERE ltrCodPessoa=mteCodPessoa"
            ' Quotes are doubled so text values stay inside their SQL literals.
            ls = ls & " AND mteCodEmpresa='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
            ls = ls & " AND ltrNroFilial=" & CStr(P_CAD.P_chf.NroFilial)
            ls = ls & " AND ltrCodLotacao='" & Replace(P_CAD.P_chf.CodLotacao, "'", "''") & "'"
            ' The current chief is left out of the candidates for replacement.
            ls = ls & " AND ltrCodPessoa <> " & CStr(P_CAD.P_chf.CodPessoa)
            .Sql = ls
            .MatrInicial = 1
            .SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
            .SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
            Call .Ativa()
        End With
    End Sub

    Private Sub cmdSelecionaTodos_Click() Handles cmdSelecionaTodos.Click ' VB6 OK!!!
        Dim li As Short
        With List1
            For li = 0 To .ListCount - 1
                .Selected(li) = True
            Next
        End With
    End Sub

    Private Sub cmdSubstitui_Click() Handles cmdSubstitui.Click ' VB6 OK!!!

        ' checa privilégio, pois modifica base de dados
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then
            Exit Sub
        End If

        Me.MousePointer = vbHourglass

        ' The list is cleared first; if SetSupervisor returns False it is rebuilt for the current
        ' chief.
        List1.Clear()

        With oChefias
            ' seta supervisor atual (a ser substituido)
            .CodPessoaSuperv = P_CAD.P_chf.CodPessoa
            ' código da lotação
            .CodLotacao = P_CAD.P_chf.CodLotacao
            ' filial
            .NroFilial = P_CAD.P_chf.NroFilial
            ' efetua substituição
            If .SetSupervisor(1, lCodNovoSup) Then
                With P_CAD.P_chf
                    ' txMatric is only filled by PL1_Change, which is also the only place that
                    ' enables this button.
                    .Matricula = CInt(txMatric.Text)
                    .NomePessoa = lblNome.Caption
                    ' From here on the new chief is the one the form works with, for the reload
                    ' below and for the next picklist query.
                    .CodPessoa = lCodNovoSup
                    lblSuperv.Caption = .Matricula & "-" & .NomePessoa
                    Call sBuscaSubordinados()
                End With
            Else
                Call sBuscaSubordinados()
            End If
        End With

        Me.MousePointer = vbDefault
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado ' VB6 OK!!!
        On Error GoTo TrataErro

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
        End Select
FimTratErro:
        Me.MousePointer = vbDefault
        Exit Sub
TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Operação")
        Resume FimTratErro
    End Sub

    Private Sub Form_Load() Handles MyBase.Load ' VB6 OK!!!

        ' seta HelpContext
        Call CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon

        'checa privilégio do usuário neste sub-sistema
        lsUsrPrivInd = P_CAD.P_Priv.CadChefias

        ' Centres the form inside the main MDI window.
        Me.Top = (CR77LibView.FMDI.Height - Me.Height) / 2
        Me.Left = (CR77LibView.FMDI.Width - Me.Width) / 2

        Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        ' seta botões na barra de ferramentas
        Call CRTBAR1.CR_SetBarra("0000000")

        With P_CAD.P_chf
            lblSuperv.Caption = .Matricula & "-" & .NomePessoa
            ' lotação e filial
            If .ModoBusca = 1 Then
                'MODO "DIRETO"
                Label4.Caption = "Os nomes assinalados são subordinados diretos da Chefia"
                lblModo.Caption = "MODO DIRETO"
                frSubst.Enabled = False
                List1.Enabled = False
                cmdSelecionaTodos.Enabled = False
                cmdDesmarcaTodos.Enabled = False
                lblFilial.Caption = ""
                lblLotac.Caption = ""

            Else
                'MODO "MAPEADO"
                lblFilial.Caption = CStr(.NroFilial)
                lblLotac.Caption = .CodLotacao & "-" & .NomeLotacao

                lblModo.Caption = "MODO MAPEADO"
                ' habilita substituição e lista
                frSubst.Enabled = True
                List1.Enabled = True
            End If
        End With

        With oChefias
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        txMatric.Text = ""
        lblNome.Caption = ""

        Call sBuscaSubordinados()
    End Sub

    Private Sub sBuscaSubordinados() ' VB6 OK!!!
        Dim liIndice As Short
        Dim lsSituacao As String = ""

        On Error GoTo TrataErro

        Me.MousePointer = vbHourglass

        ' prepara lista
        List1.Clear()
        ldLoading = True
        ' One element is kept even when no subordinate is found, so UBound in cmdAtualiza_Click
        ' stays valid and the loop sees a single False flag.
        ReDim vSubAlterados(0)

        With oChefias
            ' Dados de Filtro
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            ' filial
            .NroFilial = P_CAD.P_chf.NroFilial
            ' lotacao
            .CodLotacao = P_CAD.P_chf.CodLotacao
            ' ativos
            If opAtiv(0).Value Then
                .Ativos = 1
            Else
                If opAtiv(1).Value Then
                    ' inativos
                    .Ativos = 2
                Else
                    ' todos
                    .Ativos = 3
                End If
            End If
            ' fim , dados de filtro
            '
            ' dados de retorno
            Call .BuscaSubordinados(P_CAD.P_chf.CodPessoa, P_CAD.P_chf.ModoBusca)
            liIndice = -1


            While .Retorno = 0
                liIndice = liIndice + 1
                ' The first row reuses element 0; later rows grow the array so vSubAlterados(i)
                ' always matches list row i.
                If liIndice > 0 Then
                    ReDim Preserve vSubAlterados(liIndice)
                End If
                vSubAlterados(liIndice) = False

                ' Only situation "3" is shown as dismissed; any other value is shown as active.
                If Trim(.UltSituacao) <> "3" Then
                    lsSituacao = "(Ativ.)"
                Else
                    lsSituacao = "(Dem.)"
                End If

                ' inclui na lista - HISTÓRICO: em 07/10/06 - mudança de leitura de chefes
                ' pois antes usava as lotações do SCT, e, apesar de elas serem as mesmas, utilizaremos
                ' as lotações do cadastro de chefes!
                List1.AddItem(.Matricula & "-" & .NomePessoa & "   " & lsSituacao)
                List1.ItemData(List1.NewIndex) = .CodPessoa
                ' marca se for o chefia
                If P_CAD.P_chf.CodPessoa = .CodPessoaSuperv Then
                    List1.Selected(List1.NewIndex) = True
                Else
                    List1.Selected(List1.NewIndex) = False
                End If
                ' fim , dados de retorno
                '
                ' próximo
                .LeProximoSub()
            End While

            'libera objeto
        End With


' The error path also passes here, so ldLoading is cleared and later clicks are recorded again.
FimBusPis:
        ldLoading = False
        Me.MousePointer = vbDefault
        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Lista Subordinados")
        Resume FimBusPis
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload ' VB6 OK!!!

        'libera array
        On Error Resume Next
        Erase vSubAlterados
    End Sub

    Private Sub List1_Click() Handles List1.Click ' VB6 OK!!!
        ' controla se houve algum evento de alteração
        If List1.ListCount Then
            ' ldLoading is True while the list is rebuilt, so ticks set by code are not counted as
            ' user changes.
            If Not ldLoading Then
                ' In direct mode (ModoBusca 1) changes are never recorded; Form_Load also disables
                ' the list there.
                If P_CAD.P_chf.ModoBusca <> 1 Then
                    ' ListIndex is the clicked row, and it lines up with vSubAlterados because
                    ' both are filled in the same order in sBuscaSubordinados.
                    vSubAlterados(List1.ListIndex) = True
                    cmdAtualiza.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any filter change rebuilds the list and discards unsaved ticks.
    ''' </summary>
    Private Sub opAtiv_Click(ByRef Index As Short) ' VB6 OK!!!
        Call sBuscaSubordinados()
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change ' VB6 OK!!!
        If Status Then
            txMatric.Text = CStr(PL1.Retorno1)
            lblNome.Caption = CStr(PL1.Retorno2)
            ' This code is what cmdSubstitui_Click passes as the new supervisor.
            lCodNovoSup = CInt(PL1.Retorno3)
            cmdSubstitui.Enabled = True
        Else
            ' A cancelled pick clears the fields and disables Substitui, so an earlier pick cannot
            ' be applied.
            txMatric.Text = ""
            lblNome.Caption = ""
            cmdSubstitui.Enabled = False
        End If
        Me.MousePointer = vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError ' VB6 OK!!!
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = vbDefault
    End Sub

End Class
