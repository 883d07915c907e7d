' Edits one branch parameter, identified by a number, together with its denomination and content,
' and exchanges the values through shared P_CAD fields. Form_Load picks edit or insert mode from
' P_CAD.P_ModoOperacao and either fills or clears the boxes. Typing a number, or choosing one from
' f77ParametroFilialLista, fills the denomination and the help panel through sDescrParam and
' sDescrPnl. The SALVA and SAI toolbar buttons go through p_Criticas, which checks the content
' against the rule for that number and unloads the form only when it passes, while CANCELA unloads
' at once. Form_Unload then either copies the three boxes back into P_CAD with P_CodRetorno set to
' -1, or, when lfCancela is set, only sets P_CodRetorno to 0.
Option Strict Off
Option Explicit On

Imports VBLibrary

Friend Class f77ParametroFilialEdita
    ''' <summary>
    ''' Used as a flag in a Short, so True is stored as -1. CANCELA sets it, and so does SAI in
    ''' insert mode; SALVA and the end of Form_Load clear it. Form_Unload reads it to choose between
    ''' discarding the edits and writing them back to P_CAD.
    ''' </summary>
    Dim lfCancela As Short
    ''' <summary>
    ''' True only while Form_Load copies the stored values into the boxes in edit mode. This lets
    ''' txContParam_Change ignore the Change event those assignments raise, so the toolbar keeps its
    ''' initial setting.
    ''' </summary>
    Dim lfLoading As Boolean

    ''' <summary>
    ''' Builds the form through InitializeComponents, which keeps ObjectIsInitializing True only for
    ''' the duration of the designer-generated InitializeComponent.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Lets the user pick a parameter number from f77ParametroFilialLista instead of typing it. The
    ''' list form is shown modally, so the next line runs only after it closes and has left its
    ''' choice in P_CAD.P_ListNrPrFil.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPList.Click
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        f77ParametroFilialLista.Show(1, Nothing)
        txNroParam.Text = P_CAD.P_ListNrPrFil

        ' Pumps pending messages and repaints so the closed list window disappears before the
        ' lookups run. With an empty or non-numeric choice, Val yields 0, which falls into Case
        ' Else in both lookups and clears the denomination and the help text.
        VB6Methods.DoEvents6()
        Refresh()

        Call sDescrParam(Val(txNroParam.Text))
        Call sDescrPnl(Val(txNroParam.Text))

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Validates txContParam against the rule for the parameter number in txNroParam and closes the
    ''' form only if the content passes. On any failure it shows the same message, returns focus to
    ''' the content box and leaves the form open. The Select Case matches the raw, untrimmed text,
    ''' so a number written as '07' or with surrounding spaces matches no Case. Numbers without a
    ''' Case, such as 3, 25, 42 or 70, accept any content, including an empty box.
    ''' </summary>
    Private Sub p_Criticas()
        Select Case txNroParam.Text
            ' Purely numeric parameters: anything IsNumeric6 accepts passes, so size and sign are
            ' not checked here.
            Case "1", "6", "13", "20", "21", "39", "40", "41", "44", "49", "50", "51", "52", "53", "54", "55", "56", "57", "60", "61", "62", "63", "64", "65", "66", "67", "80", "81", "82", "83"
                If Not VB6Methods.IsNumeric6(Trim(txContParam.Text)) Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

            ' Yes/no flags: after trimming, only S or N in either case passes, so 'Sim' or an
            ' empty box is rejected.
            Case "7", "24", "28", "29", "30", "31", "32", "33", "35", "68"
                If Trim(txContParam.Text) <> "S" And Trim(txContParam.Text) <> "s" And Trim(txContParam.Text) <> "N" And Trim(txContParam.Text) <> "n" Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

            ' Same as the yes/no group, but A and P are also allowed, again in either case.
            Case "8"
                If Trim(txContParam.Text) <> "S" And Trim(txContParam.Text) <> "s" And Trim(txContParam.Text) <> "N" And Trim(txContParam.Text) <> "n" And Trim(txContParam.Text) <> "A" And Trim(txContParam.Text) <> "a" And Trim(txContParam.Text) <> "P" And Trim(txContParam.Text) <> "p" Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

            ' With Option Strict Off, the trimmed text is compared with the numbers 1 and 2 as a
            ' number, so '01' passes. OrElse rejects non-numeric text before that conversion is
            ' attempted, because converting such text would raise an error.
            Case "10", "12", "27"
                If Not VB6Methods.IsNumeric6(Trim(txContParam.Text)) OrElse (Trim(txContParam.Text) <> 1 And Trim(txContParam.Text) <> 2) Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

            ' Same scheme as the previous case, but the allowed values are 0 and 1.
            Case "11"
                If Not VB6Methods.IsNumeric6(Trim(txContParam.Text)) OrElse (Trim(txContParam.Text) <> 0 And Trim(txContParam.Text) <> 1) Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

            ' Two separate checks: exactly four characters after trimming, then numeric. So '0012'
            ' passes, while '12' fails the length test.
            Case "14"
                If Not (VB6Methods.Len6(Trim(txContParam.Text)) = 4) Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
                If Not VB6Methods.IsNumeric6(Trim(txContParam.Text)) Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

            ' Only O, R, E or N, in either case.
            Case "15"
                If Trim(txContParam.Text) <> "O" And Trim(txContParam.Text) <> "R" And Trim(txContParam.Text) <> "E" And Trim(txContParam.Text) <> "N" And Trim(txContParam.Text) <> "o" And Trim(txContParam.Text) <> "r" And Trim(txContParam.Text) <> "e" And Trim(txContParam.Text) <> "n" Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

            ' Empty content is rejected first. After that, only the exact two-character strings 00
            ' through 06 pass, so '3' fails even though '03' passes.
            Case "34"
                If Trim(txContParam.Text) = "" Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

                If Trim(txContParam.Text) <> "00" And Trim(txContParam.Text) <> "01" And Trim(txContParam.Text) <> "02" And Trim(txContParam.Text) <> "03" And Trim(txContParam.Text) <> "04" And Trim(txContParam.Text) <> "05" And Trim(txContParam.Text) <> "06" Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

            ' Optional flag: an empty box is accepted; otherwise only S or s.
            Case "58"
                If Trim(txContParam.Text) <> "" Then
                    If Trim(txContParam.Text) <> "S" And Trim(txContParam.Text) <> "s" Then
                        VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                End If

            ' Requires exactly ten characters and a value IsDate6 accepts, which matches the
            ' dd/mm/yyyy layout the help panel asks for. A short form without leading zeros fails
            ' on length alone.
            Case "59"
                If Not (VB6Methods.Len6(Trim(txContParam.Text)) = 10) Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If
                If Not VB6Methods.IsDate6(Trim(txContParam.Text)) Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

            Case "22"
                If Trim(txContParam.Text) = "" Then
                End If
                ' The content must be numeric; no range is enforced.
                If Not VB6Methods.IsNumeric6(Trim(txContParam.Text)) Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

            ' Optional month: an empty box passes. Otherwise the text must be two characters long,
            ' numeric, and between 1 and 12 when compared as a number, so '07' passes, '7' fails
            ' on length and '13' fails on range. OrElse stops at the first failed test, so the
            ' numeric comparisons never see non-numeric text.
            Case "23"
                If Trim(txContParam.Text) <> "" Then
                    If Not (VB6Methods.Len6(Trim(txContParam.Text)) = 2) OrElse Not VB6Methods.IsNumeric6(Trim(txContParam.Text)) OrElse (Trim(txContParam.Text) > 12) OrElse (Trim(txContParam.Text) < 1) Then
                        VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                    If Not VB6Methods.IsNumeric6(Trim(txContParam.Text)) Then
                        VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                        txContParam.SetFocus()
                        Exit Sub
                    End If
                End If

            ' Shared by parameters 71 and 2: content is mandatory and must equal 0, 1 or 2 as a
            ' number. The same OrElse guard runs before the numeric comparison.
            Case "71", "2"
                If Trim(txContParam.Text) = "" Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

                If Not VB6Methods.IsNumeric6(Trim(txContParam.Text)) OrElse (Trim(txContParam.Text) <> 0 And Trim(txContParam.Text) <> 1 And Trim(txContParam.Text) <> 2) Then
                    VB6Methods.MsgBox6("Parâmetro inválido!", MsgBoxStyle.Information, Nothing)
                    txContParam.SetFocus()
                    Exit Sub
                End If

        End Select

        ' Reached only when no check above exited. Unloading runs Form_Unload, which writes the
        ' boxes back to P_CAD or discards them depending on lfCancela.
        VB6Methods.Unload6(Me)

    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by their Key. Any runtime error in a branch jumps to Trata_Erro,
    ''' and every path ends at Saida, which restores the default cursor.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                ' In insert mode SAI discards the new entry, but it still goes through p_Criticas,
                ' so the form closes only if the content passes validation. In any other mode
                ' lfCancela is left as it is, which is False after Form_Load, so leaving through
                ' SAI writes the boxes back.
                If P_CAD.P_ModoOperacao = 1 Then
                    lfCancela = True
                End If
                Call p_Criticas()
            Case "SALVA"
                ' Clears the cancel flag so that a successful validation writes the boxes back.
                ' The number and the denomination must both be non-empty before the content rules
                ' apply, and each failure reports through CR_Msg and returns focus to the box
                ' concerned.
                lfCancela = False
                If Trim(txNroParam.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                    txNroParam.SetFocus()
                    Exit Sub
                End If

                If Trim(txDenom.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If
                Call p_Criticas()
            Case "CANCELA"
                ' Skips validation entirely: the flag makes Form_Unload set P_CodRetorno to 0 and
                ' leave the parameter fields in P_CAD untouched.
                lfCancela = True
                VB6Methods.Unload6(Me)
        End Select

Saida:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' Passes the error number and description to CR_ExibeErros, then continues at Saida so the
        ' cursor is restored.
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Saida

    End Sub

    ''' <summary>
    ''' Prepares the form and chooses the mode from P_CAD.P_ModoOperacao: 0 means editing an
    ''' existing parameter, and any other value means inserting a new one.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon

        Call CR_s76CenterForm(Me)

        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        ' Initial toolbar setting; txContParam_Change replaces it once the content is edited.
        Call CRTBAR1.CR_SetBarra("0002100")
        '-> Testa se é edição ou inclusão de novo parâmetro de filial
        If P_CAD.P_ModoOperacao = 0 Then
            ' Edit mode fixes the number, so its box and the list button are disabled and the
            ' stored number, denomination and content are copied in. Only the help panel is
            ' refreshed here: sDescrParam is not called, so the stored denomination is shown
            ' rather than the built-in one for that number.
            lfLoading = True
            lblTitulo.Caption = "Edita Parâmetros Filial"
            txNroParam.Enabled = False
            cmdPList.Enabled = False
            txNroParam.Text = P_CAD.P_FilNroSeql
            txDenom.Text = P_CAD.P_FilNomeParam
            txContParam.Text = P_CAD.P_FilContParam
            Call sDescrPnl(P_CAD.P_FilNroSeql)
        Else
            ' Insert mode starts with empty boxes and lets the user type a number or pick one from
            ' the list.
            lblTitulo.Caption = "Inclui Parâmetros Filial"
            txNroParam.Enabled = True
            cmdPList.Enabled = True
            txNroParam.Text = ""
            txDenom.Text = ""
            txContParam.Text = ""
        End If
        ' Resets both flags after the boxes are filled, so later edits update the toolbar and a
        ' later save is not treated as a cancel.
        lfCancela = False
        lfLoading = False

    End Sub

    ''' <summary>
    ''' Runs on every unload, whether it comes from p_Criticas or from CANCELA. A cancelled session
    ''' sets P_CodRetorno to 0 and returns without touching the parameter fields. Otherwise the
    ''' three boxes are copied to P_CAD and P_CodRetorno becomes -1. Cancel is never set, so this
    ''' handler never refuses the unload.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        If lfCancela Then
            P_CAD.P_CodRetorno = 0
            Exit Sub
        Else
            P_CAD.P_FilNroSeql = txNroParam.Text
            P_CAD.P_FilNomeParam = txDenom.Text
            P_CAD.P_FilContParam = txContParam.Text
        End If

        P_CAD.P_CodRetorno = -1

    End Sub

    ''' <summary>
    ''' Fills txDenom with the built-in denomination for the parameter number. Numbers without a
    ''' Case, such as 9, 16 to 19 or 69, clear the box, and SALVA then refuses to continue while it
    ''' stays empty. Callers pass Val results, which are Doubles, into this ByRef Short, so they are
    ''' converted on entry and a number beyond the Short range raises an overflow.
    ''' </summary>
    Private Sub sDescrParam(ByRef pNroParam As Short)

        Select Case pNroParam
            Case 1
                txDenom.Text = "SEFIP(Cód. Empresa na C.E.F.)"
            Case 2
                txDenom.Text = "SEFIP(Cód. Central. Recolhim.)"
            Case 3
                txDenom.Text = "SEFIP(Cód. Ativ. Econômica)"
            Case 4
                ' 4 and 5 get a placeholder rather than an empty text, so they still pass the
                ' non-empty denomination check in SALVA.
                txDenom.Text = "<Reserva do Sistema>"
            Case 5
                txDenom.Text = "<Reserva do Sistema>"
            Case 6
                txDenom.Text = "SEFIP(Identif. Grupo Filiais)"
            Case 7
                txDenom.Text = "SEFIP(Ind. Alt. Endereço - S/N)"
            Case 8
                txDenom.Text = "SEFIP(Ind. Alt. CNAE - S/N/A/P)"
            Case 10
                txDenom.Text = "CAGED(Prim. Declaração)"
            Case 11
                txDenom.Text = "CAGED(Última Declaração)"
            Case 12
                txDenom.Text = "CAGED(Alteração de Endereço)"
            Case 13
                txDenom.Text = "CAGED(Cód. Ativ. Econômica)"
            Case 14
                txDenom.Text = "DIRF(CGC Centralizador)"
            Case 15
                txDenom.Text = "DIRF(Sit. Diferenc. - O R E N)"
            Case 20
                txDenom.Text = "RAIS(Natureza Jurídica)"
            Case 21
                txDenom.Text = "RAIS(Cód. Ativ. Econômica)"
            Case 22
                txDenom.Text = "RAIS(Nro. Prop. com Atividade)"
            Case 23
                txDenom.Text = "RAIS(Mês da Princ. Data Base)"
            Case 24
                txDenom.Text = "RAIS(13.Sal. 1/12 ao Mês S/N)"
            Case 25
                txDenom.Text = "RAIS (E-mail Estabelecimento)"
            Case 26
                txDenom.Text = "RAIS (CNPJ Centralizadora)"
            Case 27
                txDenom.Text = "RAIS (Ind. Sindicalizada)"
            Case 28
                txDenom.Text = "RAIS(Processa Filial - S/N)"
            Case 29
                txDenom.Text = "RAIS(Participação P.A.T. - S/N)"
            Case 30
                txDenom.Text = "RAIS(Microempresa - S/N)"
            Case 31
                txDenom.Text = "RAIS(Emp. Pequeno Porte) - S/N)"
            Case 32
                txDenom.Text = "RAIS(Optante Simples - S/N)"
            Case 33
                txDenom.Text = "RAIS(Micro Empr. Indiv. - S/N)"
            Case 34
                txDenom.Text = "RAIS(Tipo Sistema Controle de Ponto)"
            Case 35
                txDenom.Text = "CAGED(Processa Filial - S/N)"
            Case 39
                txDenom.Text = "Cód. Unificador Filial"
            Case 40
                txDenom.Text = "PCMSO(Cód.Ativ.Econômica)"
            Case 41
                txDenom.Text = "PCMSO(Cód.Grupo de Risco)"
            Case 42
                txDenom.Text = "Funcionário Responsável A.S.O."
            Case 43
                txDenom.Text = "Nome Preposto"
            Case 44
                txDenom.Text = "Identidade Preposto"
            Case 45
                txDenom.Text = "Cargo Preposto"
            Case 49
                txDenom.Text = "Agrupador Filial/Calendário"
            Case 50
                txDenom.Text = "Vínculos PAT até 5 S.M."
            Case 51
                txDenom.Text = "Vínculos PAT acima de 5 S.M."
            Case 52
                txDenom.Text = "Porcentual de Serviço Próprio"
            Case 53
                txDenom.Text = "Porcentual de Adm. Cozinha"
            Case 54
                txDenom.Text = "Porcentual de Ref. Convênio"
            Case 55
                txDenom.Text = "Porcentual de Ref. Transp."
            Case 56
                txDenom.Text = "Porcentual de Cesta Alimento"
            Case 57
                txDenom.Text = "Porcentual de Alim. Convênio"
            Case 58
                txDenom.Text = "Ind. Encerramento Atividades"
            Case 59
                txDenom.Text = "Data Encerramento Atividades"
            Case 60
                txDenom.Text = "CNPJ Sind. Contr. Associativa"
            Case 61

                txDenom.Text = "Valor Contribuição Associativa"
            Case 62
                txDenom.Text = "CNPJ Sind. Contr. Sindical"
            Case 63
                txDenom.Text = "Valor Contribuição Sindical"
            Case 64
                txDenom.Text = "CNPJ Sind. Contr. Assistencial"
            Case 65
                txDenom.Text = "Valor Contrib. Assistencial"
            Case 66
                txDenom.Text = "CNPJ Sind. Cont. Confederativa"
            Case 67
                txDenom.Text = "Valor Contrib. Confederativa"
            Case 68
                txDenom.Text = "Indicador de Atividade"
            Case 70
                txDenom.Text = "Inscrição do Contr. na SUFRAMA"
            Case 71
                txDenom.Text = "Indicador de Centralização"
            Case 80
                txDenom.Text = "Número da Filial"
            Case 81
                txDenom.Text = "Cód. do Supervisor da Filial"
            Case 82
                txDenom.Text = "Homolognet-CNPJ/CEES Sind. Patronal"
            Case 83
                txDenom.Text = "Homolognet-Cód.Sindical ou da CEES"
            Case Else
                txDenom.Text = ""
        End Select

    End Sub
    ''' <summary>
    ''' Sets pnlMsg to the help text describing the expected content for the parameter number. It
    ''' covers the same numbers as sDescrParam and shows an empty caption for 4, 5 and any unlisted
    ''' number. The captions are guidance only; the checks actually applied to each number are in
    ''' p_Criticas.
    ''' </summary>
    Private Sub sDescrPnl(ByRef pNroParam As Short)
        Select Case pNroParam
            Case 1
                pnlMsg.Caption = "Código fornecido pela C.E.F."
            Case 2
                pnlMsg.Caption = "Conforme orientação do Manual do SEFIP."
            Case 3
                pnlMsg.Caption = "Código da atividade econômica da filial conforme Manual do SEFIP."
            Case 4
                pnlMsg.Caption = ""
            Case 5
                pnlMsg.Caption = ""
            Case 6
                pnlMsg.Caption = "As filiais que possuem o mesmo identificador são processadas " & _
                                 "conjuntamente, quando todas as filiais são processadas ao " & _
                                 "mesmo tempo o campo deve ser preenchido com '1'."
            Case 7
                pnlMsg.Caption = "Assinalar com 'S' caso tenha alterado do endereço da filial, em caso " & _
                                 "contrário assinalar com 'N'."
            Case 8
                pnlMsg.Caption = "Assinalar com 'S' ou 'N', conforme tenha ou não alterado o " & _
                                 "código da atividade econômica," & _
                                 " ou ainda com 'A' ou 'P' caso tenha ou não alterado o CNAE Preponderante."
            Case 10
                pnlMsg.Caption = "Primeira declaração - '1', não sendo a primeira - '2'."
            Case 11
                pnlMsg.Caption = "0 - Não contem declaração / " & _
                                 " 1 - Contem ultima declaração"
            Case 12
                pnlMsg.Caption = "1 - Há alteração, 2 - Não houve alteração."
            Case 13
                pnlMsg.Caption = "Código da atividade econômica da filial conforme Manual da CAGED."
            Case 14
                pnlMsg.Caption = "Número de ordem da filial centralizadora, ou caso não haja centralização, o número da própria filial."
            Case 15
                pnlMsg.Caption = "Permite que filiais tenham tratamento diferenciado " & _
                                 "'O'-Original 'R'-Retificadora 'E'-Exclui 'N'-Não processa a filial."
            Case 20
                pnlMsg.Caption = "Natureza jurídica da filial conforme Manual da RAIS."
            Case 21
                pnlMsg.Caption = "Código da atividade econômica da filial conforme Manual da RAIS."
            Case 22
                pnlMsg.Caption = "Número de proprietários que exercem atividade na filial " & _
                                 "conforme Manual da RAIS."
            Case 23
                pnlMsg.Caption = "Mês da principal data base da filial."
            Case 24
                pnlMsg.Caption = "Caso o 13.Salário seja pago em 12 parcelas anuais - 'S', " & _
                                 "em caso contrário - 'N'."
            Case 25
                pnlMsg.Caption = "Informe o E-mail do estabelecimento."
            Case 26
                pnlMsg.Caption = "Informe o CNPJ centralizador quando o recolhimento da contribuição sindical e feito de forma" & _
                                 " centralizada. Ex.: 00123456000178."
            Case 27
                pnlMsg.Caption = "Informe se o estabelecimento é sindicalizado, '1'-Sim ou '2'-Não."
            Case 28
                pnlMsg.Caption = "Caso a filial não deva ser processada - 'N', em caso normal 'S'"
            Case 29
                pnlMsg.Caption = "Assinalar com 'S' ou 'N' conforme a empresa participa ou não do " & _
                                 "Programa de Alimentação do Trabalhador - PAT."
            Case 30
                pnlMsg.Caption = "Assinalar com 'S' ou 'N' conforme a empresa seja ou não uma microempresa"
            Case 31
                pnlMsg.Caption = "Assinalar com 'S' ou 'N' conforme a empresa seja ou não uma empresa de pequeno porte"
            Case 32
                pnlMsg.Caption = "Assinalar com 'S' ou 'N' conforme a empresa seja ou não optante pelo Simples"
            Case 33
                pnlMsg.Caption = "Assinalar com 'S' ou 'N' conforme seja ou não um Micro Empreendedor Individual"
            Case 34
                pnlMsg.Caption = "RAIS - Informe o tipo de sistema de controle de ponto" & _
                                 " (00 - Somente empresa sem vínculo (RAIS Negativa);" & _
                                 " (01 - Estabelecimento não adotou sistema de controle de ponto porque em nenhum mês do ano-base possuía mais de 10 trabalhadores celetistas ativos;" & _
                                 " 02 - Estabelecimento adotou sistema manual;" & _
                                 " 03 - Estabelecimento adotou sistema mecânico;" & _
                                 " 04 - Estabelecimento adotou Sistema de Registro Eletrônico de Ponto - SREP (Portaria 1.510/2009);" & _
                                 " 05 - Estabelecimento adotou sistema não eletrônico alternativo previsto no art.1º da Portaria 373/2011;" & _
                                 " 06- Estabelecimento adotou sistema eletrônico alternativo previsto na Portaria 373/2011.)"
            Case 35
                pnlMsg.Caption = "Caso a filial não deva ser processada - 'N', em caso normal 'S'"
            Case 39
                pnlMsg.Caption = "Código da filial unificadora do CAGED, GFIP, RAIS, DIRF."
            Case 40
                pnlMsg.Caption = "Código da atividade econômica para o PCMSO."
            Case 41
                pnlMsg.Caption = "Código do grupo de risco da filial para o PCMSO"
            Case 42
                pnlMsg.Caption = "Informe o nome do funcionário responsável pelo A.S.O."
            Case 43
                pnlMsg.Caption = "Informação do nome do preposto para impressão no Termo de Rescisão"
            Case 44
                pnlMsg.Caption = "Informação da identidade do preposto para impressão no Termo de Rescisão"
            Case 45
                pnlMsg.Caption = "Informação do cargo do preposto para impressão no Termo de Rescisão"
            Case 49
                pnlMsg.Caption = "Informação do código agrupador de filiais para fins de compartilhamento do calendário da rotina de Integração Financeira"
            Case 50
                pnlMsg.Caption = "Número de vínculos participantes do PAT com salário até 5 S.M. Esta informação substitui a apuração automática. Qualquer informação numérica, inclusive zero, será acatada."
            Case 51
                pnlMsg.Caption = "Número de vínculos participantes do PAT com salário acima de 5 S.M. Esta informação substitui a apuração automática. Qualquer informação numérica, inclusive zero, será acatada."
            Case 52
                pnlMsg.Caption = "Informe em número inteiro o porcentual de Serviço Próprio (PAT)."
            Case 53
                pnlMsg.Caption = "Informe em número inteiro o porcentual de Adm. Cozinha (PAT)"
            Case 54
                pnlMsg.Caption = "Informe em número inteiro o porcentual de Ref. Convênio (PAT)"
            Case 55
                pnlMsg.Caption = "Informe em número inteiro o porcentual de Ref. Transp. (PAT)"
            Case 56
                pnlMsg.Caption = "Informe em número inteiro o porcentual de Cesta Alimento (PAT)"
            Case 57
                pnlMsg.Caption = "Informe em número inteiro o porcentual de Alim. Convênio (PAT)"
            Case 58
                pnlMsg.Caption = "Informe se o estabelecimento encerrou suas atividades. Preencha com 'S' ou 's'"
            Case 59
                pnlMsg.Caption = "Informe a data do encerramento das atividades, caso tenha havido encerramento. Preencha no formato dd/mm/yyyy."
            Case 60
                pnlMsg.Caption = "RAIS - Informe o CNPJ da entidade sindical beneficiada pela contribuição associativa somente com números, sem caracteres de edição. Ex.: 00123456000178."
            Case 61
                pnlMsg.Caption = "RAIS - Informe o valor repassado à entidade sindical beneficiada pela contribuição associativa somente com vírgula decimal. Ex.: 12345,67."
            Case 62
                pnlMsg.Caption = "RAIS - Informe o CNPJ da entidade sindical beneficiada pela contribuição sindical somente com números, sem caracteres de edição. Ex.: 00123456000178."
            Case 63
                pnlMsg.Caption = "RAIS - Informe o valor repassado à entidade sindical beneficiada pela contribuição sindical somente com vírgula decimal. Ex.: 12345,67."
            Case 64
                pnlMsg.Caption = "RAIS - Informe o CNPJ da entidade sindical beneficiada pela contribuição assistencial somente com números, sem caracteres de edição. Ex.: 00123456000178."
            Case 65
                pnlMsg.Caption = "RAIS - Informe o valor repassado à entidade sindical beneficiada pela contribuição assistencial somente com vírgula decimal. Ex.: 12345,67."
            Case 66
                pnlMsg.Caption = "RAIS - Informe o CNPJ da entidade sindical beneficiada pela contribuição confederativa somente com números, sem caracteres de edição. Ex.: 00123456000178."
            Case 67
                pnlMsg.Caption = "RAIS - Informe o valor repassado à entidade sindical beneficiada pela contribuição confederativa somente com vírgula decimal. Ex.: 12345,67."
            Case 68
                pnlMsg.Caption = "RAIS - Informe se o estabelecimento exerceu atividade durante o ano-base. Preencha com 'S' ou 's' em caso positivo ou com 'N' ou 'n' em caso negativo."
            Case 70
                pnlMsg.Caption = "MANAD - Informe o número de inscrição do contribuinte na SUFRAMA"
            Case 71
                pnlMsg.Caption = "MANAD - Indicador de centralização da escrituração do estabelecimento: 0 - Sem centralização, 1 - Estabelecimento Centralizador, 2 - Estabelecimento Centralizado"
            Case 80
                pnlMsg.Caption = "Número da Filial (Utilizado pela Integração Financeira)"
            Case 81
                pnlMsg.Caption = "Código do supervisor da Filial (Utilizado pela Integração Financeira)"
            Case 82
                pnlMsg.Caption = "Homolognet - Informe o CNPJ do sindidato patronal ao qual o empregador está " & _
                                 "vinculado ou da CEES-Conta Especial Emprego Salário. " & _
                                 "Informe somente com números, sem caracteres de edição. Ex.: 00123456000178"

            Case 83
                pnlMsg.Caption = "Homolognet - Informe o número do código sindical do sindicato patronal ao qual o empregador está " & _
                                 "vinculado ou da CEES-Conta Especial Emprego Salário." & _
                                 "Informe somente com números, sem caracteres de edição."
            Case Else
                pnlMsg.Caption = ""
        End Select


    End Sub

    ''' <summary>
    ''' Any edit of the content outside Form_Load switches the toolbar to its edited setting;
    ''' changing the number or the denomination does not.
    ''' </summary>
    Private Sub txContParam_Change() Handles txContParam.Change

        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("0001100")
        End If

    End Sub

    ''' <summary>
    ''' Enter (13) is consumed by setting KeyAscii to 0, so the key goes no further. When the number
    ''' box holds a numeric value, the denomination and help text are filled and focus moves to the
    ''' content box. Non-numeric text leaves everything unchanged and keeps the focus where it is.
    ''' </summary>
    Private Sub txNroParam_KeyPress(ByRef KeyAscii As Short) Handles txNroParam.KeyPress

        If KeyAscii = 13 Then
            KeyAscii = 0
            If VB6Methods.IsNumeric6(txNroParam.Text) Then
                Call sDescrParam(Val(txNroParam.Text))
                Call sDescrPnl(Val(txNroParam.Text))
                txContParam.SetFocus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Repeats the Enter-key lookups when the number box loses focus, so tabbing out also fills the
    ''' descriptions. Moving focus from the KeyPress handler fires this handler too, so after Enter
    ''' the lookups run twice with the same result. In edit mode the box is disabled and never gains
    ''' focus, which keeps the stored denomination from being overwritten.
    ''' </summary>
    Private Sub txNroParam_LostFocus() Handles txNroParam.LostFocus
        If VB6Methods.IsNumeric6(txNroParam.Text) Then
            Call sDescrParam(Val(txNroParam.Text))
            Call sDescrPnl(Val(txNroParam.Text))
            txContParam.SetFocus()
        End If

    End Sub

End Class
