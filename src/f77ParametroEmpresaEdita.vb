' A modal form for adding or editing one company parameter, which has a number, a name and a
' content value. Form_Load reads its starting values from the shared P_ModoOperacao and P_Emp*
' values. Form_Unload writes the result back to them and sets P_CodRetorno to -1 for a save or 0
' for a cancel. Parameters 1 and 29 take their content from a pair of option buttons stored as "1"
' or "2", and every other number uses free text. The toolbar handler checks the required fields,
' then calls p_Criticas, which validates the content and unloads the form only when the content is
' acceptable.
Imports VBLibrary

Friend Class f77ParametroEmpresaEdita
    Inherits VBLibrary.VB6Form 

    ''' <summary>
    ''' When True, Form_Unload leaves the P_Emp values unchanged and returns 0 in P_CodRetorno. It
    ''' is cleared at the end of Form_Load and again just before a successful save check.
    ''' </summary>
    Private lfCancela As Boolean
    ''' <summary>
    ''' Set True only while Form_Load fills the controls in edit mode (P_ModoOperacao 0). This stops
    ''' the Change and Click handlers from switching the toolbar to the "0001100" state because of
    ''' values the form loaded itself.
    ''' </summary>
    Private lfLoading As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opSalDia = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opSalDia_000, opSalDia_001})
        opFracHor = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opFracHor_000, opFracHor_001})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Opens the parameter list modally with Show(1, ...). This sub resumes only after the list
    ''' closes, and then it reads the chosen number from P_ListNrPrEmp.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPList.Click
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Call f77ParametroEmpresaLista.Show(1, Nothing)
        txNroParam.Text = P_ListNrPrEmp
        ' DoEvents6 and Refresh repaint the form after the modal list closes and before the frames
        ' and texts are changed.
        DoEvents6()
        Refresh()
        ' sDescrParam overwrites txDenom with the standard name for the chosen number, so any name
        ' already typed is replaced. Unknown numbers leave the name blank.
        Call sDescrParam(Val(txNroParam.Text))
        Call sDescrPnl(Val(txNroParam.Text))
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar button key. An error in any branch jumps to L4, which shows the
    ''' error and then restores the cursor at L3.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L4

        Select Case button.Key

            ' In insert mode (P_ModoOperacao 1), exit counts as a cancel. In edit mode lfCancela
            ' keeps its loaded value of False, so leaving the form still writes the values back
            ' once p_Criticas accepts the content. In both modes invalid content blocks the exit.
            Case "SAI"
                If P_ModoOperacao = 1 Then
                    lfCancela = True
                End If
                Call p_Criticas()

            Case "SALVA"
                ' The number and the name are required. Each failure shows its message code, moves
                ' focus to the empty field, and keeps the form open.
                If Trim(txNroParam.Text) = "" Then
                    Call oErr.CR_Msg(13, 64, "Crítica")
                    txNroParam.SetFocus()
                    Exit Sub
                End If

                If Trim(txDenom.Text) = "" Then
                    Call oErr.CR_Msg(14, 64, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If

                ' Content is optional for 1 and 29 because those two use option buttons instead of
                ' txContParam. The comparison converts the text to a number.
                If Not txNroParam.Text = 1 And Not txNroParam.Text = 29 Then
                    If Trim(txContParam.Text) = "" Then
                        Call oErr.CR_Msg(24, 64, "Crítica")
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                End If

                ' Clearing lfCancela makes Form_Unload copy the fields back and return -1,
                ' provided p_Criticas accepts the content and unloads the form.
                lfCancela = False
                Call p_Criticas()
                Exit Sub

            Case "CANCELA"
                lfCancela = True
                Unload6(Me)
                Exit Sub

            Case Else
                MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub

        End Select

        Exit Sub
        '*********************************************************************************
L4: 'Tratamento de erros
        ' Shows the error number and description, then Resume L3 leaves the handler so the cursor
        ' is reset.
        oErr.CR_ExibeErros((Err.Number), Err.Description, 16, "Operação", 0)
        Resume L3
        '*********************************************************************************
L3:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Icon = FMDI.Icon
        Call CR_s76CenterForm(Me)
        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        ' Sets the initial toolbar state. Any later edit switches it to "0001100" through the
        ' Change and Click handlers.
        Call CRTBAR1.CR_SetBarra("0002100")

        'ajusta o Tamanho dos textos quando customizado
        If HSIS.CustomID = "CST0050" Then txDenom.MaxLength = 70
        If HSIS.CustomID = "CST0027" Then txContParam.MaxLength = 100

        ' Mode 0 edits an existing parameter. Its number is locked and the list button is
        ' disabled, because the number identifies the record being edited.
        If P_ModoOperacao = 0 Then
            lfLoading = True
            lblTitulo.Caption = "Edita Parâmetros Empresa"
            txNroParam.Enabled = False
            cmdPList.Enabled = False
            txNroParam.Text = CStr(P_EmpNroSeql)
            txDenom.Text = P_EmpNomeParam
            ' Chooses which editor is shown. Parameter 1 uses the opSalDia pair, 29 uses
            ' opFracHor, and all others use the free-text frame. A stored "1" selects the first
            ' button, and any other value, such as "2" or "", selects the second.
            Select Case P_EmpNroSeql
                Case 1
                    frPropSalar.Visible = True
                    frGeral.Visible = False
                    frFracHor.Visible = False
                    If P_EmpContParam = "1" Then
                        opSalDia(0).Value = True
                    Else
                        opSalDia(1).Value = True
                    End If
                Case 29
                    frPropSalar.Visible = False
                    frGeral.Visible = False
                    frFracHor.Visible = True
                    If P_EmpContParam = "1" Then
                        opFracHor(0).Value = True
                    Else
                        opFracHor(1).Value = True
                    End If
                Case Else
                    frPropSalar.Visible = False
                    frFracHor.Visible = False
                    frGeral.Visible = True
                    txContParam.Text = P_EmpContParam
            End Select

            ' Only the help panel is filled here. sDescrParam is not called, so the stored name in
            ' txDenom is kept instead of being replaced by the standard name.
            Call sDescrPnl(P_EmpNroSeql)

        Else
            lblTitulo.Caption = "Inclui Parâmetros Empresa"
            txNroParam.Enabled = True
            cmdPList.Enabled = True
            txNroParam.Text = ""
            txDenom.Text = ""

            frPropSalar.Visible = False
            frFracHor.Visible = False
            frGeral.Visible = True

            txContParam.Text = ""
        End If

        ' Both flags are cleared together. Later user edits then update the toolbar, and a later
        ' unload writes values back unless something sets lfCancela again.
        lfCancela = False
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Runs after every Unload6 call. On cancel it returns 0 in P_CodRetorno and leaves the P_Emp
    ''' values untouched.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        If lfCancela Then
            P_CodRetorno = 0
            Exit Sub
        End If
        ' CShort needs a numeric number that fits in a Short. The SALVA branch only checks that
        ' the field is not blank.
        P_EmpNroSeql = CShort(txNroParam.Text)
        P_EmpNomeParam = txDenom.Text

        ' This mirrors Form_Load. The first option button is saved as "1" and the second as "2",
        ' so reopening the record selects the same button.
        Select Case P_EmpNroSeql
            Case 1
                If opSalDia(0).Value Then
                    P_EmpContParam = "1"
                Else
                    P_EmpContParam = "2"
                End If
            Case 29
                If opFracHor(0).Value Then
                    P_EmpContParam = "1"
                Else
                    P_EmpContParam = "2"
                End If
            Case Else
                P_EmpContParam = txContParam.Text
        End Select
        ' -1 tells the caller that the values in P_EmpNroSeql, P_EmpNomeParam and P_EmpContParam
        ' are the edited ones.
        P_CodRetorno = -1
    End Sub

    ''' <summary>
    ''' Validates txContParam according to the parameter number. A failure shows a message, focuses
    ''' the field, and returns without unloading, so the form stays open. Numbers without a case,
    ''' including non-numeric text that Val turns into 0, are accepted as they are and the form
    ''' unloads.
    ''' </summary>
    Private Sub p_Criticas()
        Select Case Val(txNroParam.Text)
            ' These numbers only need numeric content, with no range or length limit.
            Case 6, 13, 34, 52, 57, 59
                If Not IsNumeric6(Trim(txContParam.Text)) Then
                    MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            ' 87 must parse as an Integer. Numeric text such as "12.5" or "99999999999" is
            ' rejected here even though IsNumeric6 would accept it.
            Case 87
                Dim retorno As Integer = 0
                If Not Integer.TryParse(Trim(txContParam.Text), retorno) Then
                    MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            ' These must be numeric and exactly four characters after trimming. For example,
            ' "0012" passes, while "12" and "12345" are both rejected.
            Case 4, 16, 25, 48, 50
                If Len6(Trim(txContParam.Text)) > 4 Or Len6(Trim(txContParam.Text)) < 4 Or Not IsNumeric6(Trim(txContParam.Text)) Then
                    MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            Case 3, 15
                ' The content must be 1 or 2. OrElse makes sure the numeric comparisons only run
                ' once the text is known to be numeric.
                If Not IsNumeric6(Trim(txContParam.Text)) OrElse (Not Trim(txContParam.Text) = 1 And Not Trim(txContParam.Text) = 2) Then
                    MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            Case 11
                ' The content must be a value from 1 to 6. The same OrElse guard protects the
                ' comparisons.
                If Not IsNumeric6(Trim(txContParam.Text)) OrElse (Not Trim(txContParam.Text) = 1 And Not Trim(txContParam.Text) = 2 And Not Trim(txContParam.Text) = 3 And Not Trim(txContParam.Text) = 4 And Not Trim(txContParam.Text) = 5 And Not Trim(txContParam.Text) = 6) Then
                    MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            Case 18
                ' The content must be a value from 1 to 4.
                If Not IsNumeric6(Trim(txContParam.Text)) OrElse (Not Trim(txContParam.Text) = 1 And Not Trim(txContParam.Text) = 2 And Not Trim(txContParam.Text) = 3 And Not Trim(txContParam.Text) = 4) Then
                    MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            Case 12
                ' The content must be a value from 1 to 3.
                If Not IsNumeric6(Trim(txContParam.Text)) OrElse (Not Trim(txContParam.Text) = 1 And Not Trim(txContParam.Text) = 2 And Not Trim(txContParam.Text) = 3) Then
                    MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            Case 88
                ' The content must be 0 or 1. This is the only check here that allows 0.
                If Not IsNumeric6(Trim(txContParam.Text)) OrElse (Not Trim(txContParam.Text) = 0 And Not Trim(txContParam.Text) = 1) Then
                    MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
            Case Else
        End Select
        ' Reached only when the content passed its check or needed none. This triggers
        ' Form_Unload, which uses lfCancela to decide whether the values are written back.
        Unload6(Me)
    End Sub

    ''' <summary>
    ''' Shows the editor frame for the number and fills txDenom with its standard name. The first
    ''' Select must match Form_Load so that 1 and 29 show their option frames.
    ''' </summary>
    Private Sub sDescrParam(ByRef pNroParam As Short)

        Select Case pNroParam
            Case 1
                frPropSalar.Visible = True
                frGeral.Visible = False
                frFracHor.Visible = False
            Case 29
                frPropSalar.Visible = False
                frFracHor.Visible = True
                frGeral.Visible = False
            Case Else
                frPropSalar.Visible = False
                frFracHor.Visible = False
                frGeral.Visible = True
        End Select

        ' Numbers without a case here, such as 14, 19 or 60, get an empty name, which the SALVA
        ' check then requires the user to fill in.
        Select Case pNroParam
            Case 1 : txDenom.Text = "Tratamento Salário Dia(Férias)"
            Case 2 : txDenom.Text = "<Reserva do Sistema>"
            Case 3 : txDenom.Text = "SEFIP(Tipo Inscr. Empresa)"
            Case 4 : txDenom.Text = "SEFIP(Filial Responsável)"
            Case 5 : txDenom.Text = "SEFIP(Nome Contato)"
            Case 6 : txDenom.Text = "SEFIP(Telefone)"
            Case 7 : txDenom.Text = "<Reserva do Sistema>"
            Case 8 : txDenom.Text = "<Reserva do Sistema>"
            Case 9 : txDenom.Text = "<Reservado do Sistema>"
            Case 10 : txDenom.Text = "SEFIP(E-Mail)"
            Case 11 : txDenom.Text = "SEFIP(Simples)"
            Case 12 : txDenom.Text = "SEFIP(Tipo Inscr.Fornec.Folha)"
            Case 13 : txDenom.Text = "SEFIP(Inscr. Fornecedor Folha)"
            Case 15 : txDenom.Text = "CAGED(Tipo Inscr. Empresa)"
            Case 16 : txDenom.Text = "CAGED(Filial Conveniada)"
            Case 17 : txDenom.Text = "<Reserva do Sistema>"
            Case 18 : txDenom.Text = "CAGED(Empr. Peq. Porte/Micro)"
            Case 20 : txDenom.Text = "<Reservado do Sistema>"
            Case 25 : txDenom.Text = "DIRF(Filial Responsável)"
            Case 29 : txDenom.Text = "Tratamento Fração Horária"
            Case 30 : txDenom.Text = "Cód. Unificador Empresa"
            Case 31 : txDenom.Text = "Dir. de Customizações (Local)"
            Case 33 : txDenom.Text = "Nome Preposto"
            Case 34 : txDenom.Text = "Identidade Preposto"
            Case 35 : txDenom.Text = "Cargo Preposto"
            Case 39 : txDenom.Text = "Ramo de Atividades da Empresa"
            Case 40 : txDenom.Text = "Cód. Empresa Financ. Contábil"
            Case 41 : txDenom.Text = "Código Supervisor da Empresa"
            Case 42 : txDenom.Text = "Razão Social Financ./Contábil"
            Case 43 : txDenom.Text = "Agência da Mantenedora"
            Case 44 : txDenom.Text = "Dígito Agência da Mantenedora"
            Case 45 : txDenom.Text = "Conta da Mantenedora"
            Case 46 : txDenom.Text = "Dígito Conta da Mantenedora"
            Case 47 : txDenom.Text = "Número Convênio do Banco"
            Case 48 : txDenom.Text = "Integração Financeira - Grupo de Rubricas"
            Case 49 : txDenom.Text = "Integração Financeira - Plano de Contas"
            Case 50 : txDenom.Text = "Integração Contábil - Grupo de Rubricas"
            Case 51 : txDenom.Text = "Integração Contábil - Plano de Contas"
            Case 52 : txDenom.Text = "NIT em Lote - CNPJ"
            Case 53 : txDenom.Text = "NIT em Lote - Razão Social"
            Case 54 : txDenom.Text = "Número de Remessa - Brad. 500 posições"
            Case 55 : txDenom.Text = "Número de Pagamento - Brad. 500 posições"
            Case 56 : txDenom.Text = "Rec. Pagto: dia liberação "
            Case 57 : txDenom.Text = "Rec. Pagto: disponibilidade"
            Case 58 : txDenom.Text = "Código do Endereço Alelo"
            Case 59 : txDenom.Text = "Meta para Indicador de Absenteísmo"
            Case 82 : txDenom.Text = "<Reservado do Sistema>"
            Case 83 : txDenom.Text = "<Reservado do Sistema>"
            Case 84 : txDenom.Text = "<Reservado do Sistema>"
            Case 85 : txDenom.Text = "<Reservado do Sistema>"
            Case 86 : txDenom.Text = "Ponto Mais: Código Token da API"
            Case 87 : txDenom.Text = "Consiga Linx: Código da Filial Pagadora"
            Case 88 : txDenom.Text = "Portal: Edição das metas somente gestores"
            Case Else : txDenom.Text = ""
        End Select

    End Sub
    ''' <summary>
    ''' Fills the status panel with help text for the number. Reserved and unknown numbers clear the
    ''' panel, so text from the previous number is never left showing.
    ''' </summary>
    Private Sub sDescrPnl(ByRef pNroParam As Short)

        Select Case pNroParam
            Case 1  : pnlMsg.Caption = "Proporcional ou não aos dias de cada mês."
            Case 2  : pnlMsg.Caption = ""
            Case 3  : pnlMsg.Caption = "Conforme orientação do Manual do SEFIP."
            Case 4  : pnlMsg.Caption = "Número de ordem da filial responsável pela SEFIP."
            Case 5  : pnlMsg.Caption = "Nome da pessoa de contato."
            Case 6  : pnlMsg.Caption = "Telefone para contato (DDDNumeros)."
            Case 7  : pnlMsg.Caption = ""
            Case 8  : pnlMsg.Caption = ""
            Case 9  : pnlMsg.Caption = ""
            Case 10 : pnlMsg.Caption = "Endereço INTERNET."
            ' Longer help texts are built by appending to the caption across several lines.
            Case 11 : pnlMsg.Caption = "Parâmetro Simples (1-Não Optante 2-Optante 3-Optante faturamento anual superior ... "
                      pnlMsg.Caption += " 4-Não Optante Produtor Rural PF... 5-Não Optante Empresa com Liminar ..."
                      pnlMsg.Caption += " 6-Optante Empresa com Liminar faturamento anual superior..."
            Case 12 : pnlMsg.Caption = "Tipo de inscrição do fornecedor da Folha de Pagamento (1-CGC/CNPJ 2-CEI 3-CPF)."
            Case 13 : pnlMsg.Caption = "Inscrição do fornecedor da Folha de Pagamento (Somente números, sem caracter de edição)."
            Case 15 : pnlMsg.Caption = "Conforme orientação do Manual da CAGED(1-CNPJ, 2-CEI)."
            Case 16 : pnlMsg.Caption = "Número de ordem da Filial conveniada."
            Case 17 : pnlMsg.Caption = ""
            Case 18 : pnlMsg.Caption = "Preencher com '1' para Microempresa, '2' para Empresa de Pequeno Porte,"
                      pnlMsg.Caption += " '3' Empresa/Órgão não classificado e '4' para Microenpreendedor Individual."
            Case 20 : pnlMsg.Caption = ""
            Case 25 : pnlMsg.Caption = "Número de ordem da filial responsável pela entrega da DIRF."
            Case 29 : pnlMsg.Caption = "Determina se a fração horária do movimento será informada em minutos ou centésimos."
                      pnlMsg.Caption += " Este parâmetro possui prioridade sobre o parâmetro global 3."
            Case 30 : pnlMsg.Caption = "Código da empresa unificadora do CAGED, GFIP, RAIS, DIRF."
            Case 31 : pnlMsg.Caption = "Diretório de Customizações especifícas da Empresa"
            Case 33 : pnlMsg.Caption = "Informação do nome do preposto para impressão no Termo de Rescisão"
            Case 34 : pnlMsg.Caption = "Informação da identidade do preposto para impressão no Termo de Rescisão"
            Case 35 : pnlMsg.Caption = "Informação do cargo do preposto para impressão no Termo de Rescisão"
            Case 39 : pnlMsg.Caption = "Informação do ramo de atividades da empresa para emissão das etiquetas CTPS."
            Case 40 : pnlMsg.Caption = "Código Empresa Financeiro Contábil (Utilizado pela Integração Financeira)"
            Case 41 : pnlMsg.Caption = "Código do Supervisor da Empresa (Utilizado pela Integração Financeira)"
            Case 42 : pnlMsg.Caption = "Razão Social Financeiro/Contábil (Utilizado pela Integração Financeira)"
            Case 43 : pnlMsg.Caption = "Agência vinculada a empresa, utilizado no programa HBancosCnab"
            Case 44 : pnlMsg.Caption = "Dígito da Agência vinculada a empresa, utilizado no programa HBancosCnab"
            Case 45 : pnlMsg.Caption = "Conta vinculada a empresa, utilizado no programa HBancosCnab"
            Case 46 : pnlMsg.Caption = "Dígito da Conta vinculada a empresa, utilizado no programa HBancosCnab"
            Case 47 : pnlMsg.Caption = "Número do Convênio vinculada a empresa, utilizado no programa HBancosCnab"
            Case 48 : pnlMsg.Caption = "Código do Grupo de Rubricas utilizado pela Integração Financeira"
            Case 49 : pnlMsg.Caption = "Código do Plano de Contas utilizado pela Integração Financeira"
            Case 50 : pnlMsg.Caption = "Código do Grupo de Rubricas utilizado pela Integração Contábil"
            Case 51 : pnlMsg.Caption = "Código do Plano de Contas utilizado pela Integração Contábil"
            Case 52 : pnlMsg.Caption = "Informe CNPJ para geração do arquivo de NIT em Lote sem caracteres especiais (somente números)"
            Case 53 : pnlMsg.Caption = "Informe a Razão Social para geração do arquivo de NIT em Lote."
            Case 54 : pnlMsg.Caption = "Número de Remessa do registro Header - Meio Magnético Brad. 500 posições"
            Case 55 : pnlMsg.Caption = "Número de Pagamento do registro de Transação - Meio Magnético Brad. 500 posições"
            Case 56
                pnlMsg.Caption = "Informe a partir de que dia do mês da competência os recibos de pagamentos já estão liberados para"
                pnlMsg.Caption += " emissão através do Portal Web do Humanus(r). Zero significa qualquer dia."
                pnlMsg.Caption += " Informando o dia seguido do sinal de '+', indica que o dia é referente à competência seguinte."
                pnlMsg.Caption += " É possível determinar dias de liberação diferentes para cada tipo de folha, separando, por exemplo, da seguinte forma: 0111=2+;0501=20;0701=30"
            Case 57
                pnlMsg.Caption = "Informe o número de meses retroativos em que os recibos de pagamento ainda podem ser impressos"
                pnlMsg.Caption += " através do Portal Web do Humanus(r). Zero significa que não há restrição de tempo."
            Case 58 : pnlMsg.Caption = "Informe o número do código de endereço fornecido para sua empresa pela Alelo."
            Case 59
                pnlMsg.Caption = "Informe o percentual de meta para o gráfico de Indicador para Absenteísmo."
                pnlMsg.Caption += " O percentual deve ser informado conforme o exemplo a seguir,"
                pnlMsg.Caption += " para uma meta de 5% deve ser informado 5 ou ser a meta for 6,40%"
                pnlMsg.Caption += " deve ser informado 6,40."
            Case 82 : pnlMsg.Caption = ""
            Case 83 : pnlMsg.Caption = ""
            Case 84 : pnlMsg.Caption = ""
            Case 85 : pnlMsg.Caption = ""
            Case 86 : pnlMsg.Caption = "Informe o Código Token para Comunicação com a API do Ponto Mais."
            Case 87
                pnlMsg.Caption = "Consiga Linx: Informe o Código da filial responsavel pelo pagamento dos funcionários."
                pnlMsg.Caption += " O CNPJ da filial informada será vinculado no cadastro do colaborador na integração."
            Case 88 : pnlMsg.Caption = "Permite somente os gestores editarem as metas da equipe. 0-Desativado (Todos editam) / 1-Ativado (Somente gestores editam)"
            Case Else : pnlMsg.Caption = ""
        End Select

    End Sub

    ''' <summary>
    ''' Outside loading, selecting an option marks the form as edited by switching the toolbar to
    ''' "0001100".
    ''' </summary>
    Private Sub opFracHor_Click(ByRef Index As Short)
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub opSalDia_Click(ByRef Index As Short)
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' Each typed change after loading switches the toolbar to its edited state. The same happens
    ''' for txDenom below.
    ''' </summary>
    Private Sub txContParam_Change() Handles txContParam.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter (KeyAscii 13) is swallowed by setting it to 0. If the number is numeric, the
    ''' frame, name and help text are refreshed. Focus then moves to the content field unless the
    ''' number is 1 or 29, which use option buttons.
    ''' </summary>
    Private Sub txNroParam_KeyPress(ByRef KeyAscii As Short) Handles txNroParam.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
            If IsNumeric6(txNroParam.Text) Then
                Call sDescrParam(Val(txNroParam.Text))
                Call sDescrPnl(Val(txNroParam.Text))
                If Not txNroParam.Text = 1 And Not txNroParam.Text = 29 Then
                    txContParam.SetFocus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same refresh as the Enter key when focus leaves the field. The number field is
    ''' disabled in edit mode, so this applies when adding a parameter. Non-numeric text leaves the
    ''' display unchanged.
    ''' </summary>
    Private Sub txNroParam_LostFocus() Handles txNroParam.LostFocus
        If IsNumeric6(txNroParam.Text) Then
            Call sDescrParam(Val(txNroParam.Text))
            Call sDescrPnl(Val(txNroParam.Text))
            If Not txNroParam.Text = 1 And Not txNroParam.Text = 29 Then
                txContParam.SetFocus()
            End If
        End If
    End Sub
End Class
