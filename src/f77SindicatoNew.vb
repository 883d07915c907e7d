' Keeps the union register. The CRTBAR1 toolbar sends every action through CRTBAR1_Clicado. That
' handler checks the user's privilege, moves SSTab1 between the browse tab and the edit tab, and
' copies the controls into oSind before calling Salva or Exclui. liModoEdicao carries the mode set
' by INCLUI (1) or EDITA (0) into Salva and into the audit text, and CANCELA sets it back to 0. A
' second, smaller flow on the excluded-days frame uses oSindDiaExcl: Inclui opens the frame, Salva
' or Cancela closes it, and a successful write is audited before the grid is reloaded through
' smostragridDiasExcl.
Imports VBLibrary
Imports VB = Microsoft.VisualBasic

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class f77SindicatoNew
    Inherits VB6Form

#Disable Warning BC42105, BC42106

    ''' <summary>
    ''' Mode handed to oSind.Salva: 1 while including a new union, 0 while editing. It also picks
    ''' "Inclui" or "Edita" for the audit line.
    ''' </summary>
    Dim liModoEdicao As Short
    ''' <summary>
    ''' While True, chkHabilitado_Click skips its toolbar update.
    ''' </summary>
    Dim lfLoading As Boolean

    Dim bIdFerColetExcl As Boolean
    Dim DtInicio As Object
    Dim DtFinal As Object

#Region "Código gerado pelo Windows Form Designer "
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Date pickers. CRDater1_Click copies only the one at index 1 into txeDiaExcluido.
    ''' </summary>
    Public CRDater1 As VB6ControlArray(Of CRDater80.CRDater)
    ''' <summary>
    ''' fOpcaoEscolhida reads each of these option arrays as a pair, looking only at indexes 0 and
    ''' 1.
    ''' </summary>
    Public opForCalcMedAvPrv As VB6ControlArray(Of VB6OptionButton)
    Public opForCalcMedFer As VB6ControlArray(Of VB6OptionButton)
    Public opForApurBaseFer As VB6ControlArray(Of VB6OptionButton)
    Public opForApurBase13 As VB6ControlArray(Of VB6OptionButton)
    Public opForCalcMed13 As VB6ControlArray(Of VB6OptionButton)
#End Region

    ''' <summary>
    ''' A click made while not loading sets the toolbar string "2221102". It differs from the
    ''' edit-mode string "2222102" only in its fourth position.
    ''' </summary>
    Private Sub chkHabilitado_Click() Handles chkHabilitado.Click
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    ''' <summary>
    ''' Ends the excluded-day entry without saving: the buttons go back to idle and the typed date
    ''' is cleared. The delete button is left as it was.
    ''' </summary>
    Private Sub cmdCancelaDiasExcl_Click() Handles cmdCancelaDiasExcl.Click
        cmdSalvaDiasExcl.Enabled = False
        Me.cmdCancelaDiasExcl.Enabled = False
        Me.cmdIncluiDiasExcl.Enabled = True
        Me.txeDiaExcluido.Text = ""
        Me.frDiaExcluido.Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes the excluded day in dtDiaExcluido for the union in txCodSind, after a yes to the
    ''' confirmation. The delete button is turned off before the question, so it stays off even when
    ''' the answer is no.
    ''' </summary>
    Private Sub cmdExcluiDiasExcl_Click() Handles cmdExcluiDiasExcl.Click
        On Error Resume Next

        Me.cmdExcluiDiasExcl.Enabled = False

        If oErr.CR_Msg(12, 292, "Exclusão") <> vbYes Then
            Exit Sub
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oSindDiaExcl
            .CodSindicato = txCodSind.Text
            .DiaExcluido = dtDiaExcluido

            .Exclui()

            ' Only a zero return, listed as OK in the save code's table, is audited. The grid is
            ' reloaded either way.
            If .Retorno = 0 Then
                oAudit.CR_Registra("Sind.Dias Excl.Fer.Coletivas/Exclui/Sind/Data: " & txCodSind.Text & "/" & dtDiaExcluido)
            End If

        End With

        smostragridDiasExcl()

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exclusão Exame")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Opens the frame for typing a new excluded day. Delete is turned off, so only save or cancel
    ''' can end this entry.
    ''' </summary>
    Private Sub cmdIncluiDiasExcl_Click() Handles cmdIncluiDiasExcl.Click

        Me.frDiaExcluido.Enabled = True

        Me.cmdIncluiDiasExcl.Enabled = False
        Me.cmdSalvaDiasExcl.Enabled = True
        Me.cmdCancelaDiasExcl.Enabled = True
        Me.cmdExcluiDiasExcl.Enabled = False

        Me.txeDiaExcluido.SetFocus()
    End Sub

    ''' <summary>
    ''' Hands the current union code over in P_SindCodSindicato before showing
    ''' f77ParametroSindicato.
    ''' </summary>
    Private Sub cmdParam_Click() Handles cmdParam.Click
        P_SindCodSindicato = Me.txCodSind.Text
        My.Forms.f77ParametroSindicato.Show()

    End Sub

    ''' <summary>
    ''' Opens the PL1 pick list over the ESTADO table, the same table the SALVA branch uses to check
    ''' states.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPList.Click
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With PL1

        .Indice = 0
        .Tipo = CRPLst80.crEnumTipoPickList.crPLST
        .Titulo = "Estados"
        .Sql = "ESTADO"

        .Ativa()

        End With

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Saves a new excluded day. The typed text must form a date; then BuscaChave and Salva(1) run
    ''' for the current union code.
    ''' </summary>
    Private Sub cmdSalvaDiasExcl_Click() Handles cmdSalvaDiasExcl.Click

        On Error GoTo L0

        ' A bad date leaves the buttons as they were, so the user can correct it and save again.
        If Not IsDate(Me.txeDiaExcluido.FormattedText) Then
            oErr.CR_Msg(22, 16, "Crítica")
            Me.txeDiaExcluido.SetFocus()
            Exit Sub
        End If

        ' The buttons go back to idle before the save. A failed save therefore also ends entry
        ' mode, while the typed date stays in the box.
        cmdSalvaDiasExcl.Enabled = False
        Me.cmdCancelaDiasExcl.Enabled = False
        Me.cmdIncluiDiasExcl.Enabled = True

        ' Retorno = 0 -  OK
        '         = 1 - Registro ja Existe
        '         = 2 - Registro Inexistente para esta Data


        With oSindDiaExcl
            .CodSindicato = Me.txCodSind.Text
            .DiaExcluido = Me.txeDiaExcluido.FormattedText

            .BuscaChave()

            .Salva(1)

            If .Retorno = 0 Then
                oAudit.CR_Registra("Sind.Dias Excl.Fer.Coletivas/Inclui/Sind/Data: " & txCodSind.Text & "/" & dtDiaExcluido)

            ' Codes above 2 are message numbers and are shown. Codes 1 and 2 end the save without
            ' a message and leave the frame enabled.
            ElseIf .Retorno > 2 Then
                Call oErr.CR_Msg(.Retorno, 16, "Salva")
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            ElseIf .Retorno <> 0 Then
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            End If

        End With

        ' Reached only on a zero return: the entry is cleared and the frame closed before the grid
        ' reloads.
        Me.txeDiaExcluido.Text = ""
        Me.frDiaExcluido.Enabled = False

        smostragridDiasExcl()

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub


L0:
        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Inclusão Dia Excl.Fer.Coletivas")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Writes the heading "Data" into row 0, column 0 of grDiasExcl, moving the grid's current cell
    ''' to do so.
    ''' </summary>
    Private Sub sMontaCabecDiasExcl()
        Me.grDiasExcl.Row = 0

        Me.grDiasExcl.Col = 0
        Me.grDiasExcl.Text = "Data"
    End Sub


    ''' <summary>
    ''' Only the picker at index 1 fills the excluded-day box; every other index is ignored. For
    ''' example, choosing a date in CRDater1(1) copies its Data text into txeDiaExcluido.
    ''' </summary>
    Private Sub CRDater1_Click(ByRef Index As Short)

        Dim sDate As String = CRDater1(Index).Data

        Select Case Index
            Case 1 : Me.txeDiaExcluido.Text = sDate
        End Select

    End Sub

    ''' <summary>
    ''' Errors in any branch go to L1, which shows them and then resumes at L0 to reset the pointer.
    ''' The privilege and validation exits leave before the hourglass is set.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L1

        Select Case button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' INCLUI, EDITA and SALVA need Atualizar, EXCLUI needs ExcluirReg, and IMPRIME
                ' needs Imprimir.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Atualizar, 0) Then Exit Sub
                liModoEdicao = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
                SSTab1.Tab = 1
                sLimpaTela()
                ' A union not saved yet has no parameters and no excluded days.
                cmdParam.Enabled = False
                SSTab2.TabEnabled(2) = False
                txCodSind.SetFocus()
                CRTBAR1.CR_SetBarra("2222102")

            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Atualizar, 0) Then Exit Sub
                liModoEdicao = 0
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.Tab = 1
                ' Loads the union whose code is in txCodSind, which a grid click fills in.
                sBuscaDados()
                txCodSind.Enabled = False
                cmdParam.Enabled = True
                CRTBAR1.CR_SetBarra("2222102")

            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.ExcluirReg, 0) Then Exit Sub
                ' A "no" answer leaves the Select, so the flow continues at L0 and the pointer is
                ' reset.
                If oErr.CR_Msg(12, 292, "Exclusão") <> vbYes Then Exit Select
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oSind
                    .CodSindicato = txCodSind.Text
                    .Exclui()
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Cad. Sindicato/Exclui/Código: " & txCodSind.Text)
                        ' On success the toolbar's cancel button is pressed, taking the form back
                        ' to browse and reloading the grid.
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With

            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Atualizar, 0) Then Exit Sub
                ' Code and name are required; the save stops at the first empty one.
                If Trim(txCodSind.Text) = "" Then
                    oErr.CR_Msg(13, 64, "Crítica")
                    txCodSind.SetFocus()
                    Exit Sub
                ElseIf Trim(txNomeSind.Text) = "" Then
                    oErr.CR_Msg(14, 64, "Crítica")
                    txNomeSind.SetFocus()
                    Exit Sub
                End If
                ' A date typed in the settlement box must be a whole date.
                If Trim(txeDtUltDissidio.Text) <> "" And Not IsDate(txeDtUltDissidio.FormattedText) Then
                    oErr.CR_Msg(22, 16, "Crítica")
                    txeDtUltDissidio.SetFocus()
                    Exit Sub
                End If
                ' A blank state is accepted; a filled-in one must exist in the ESTADO table.
                If Trim(txEndEstado.Text) <> "" Then
                    ' The state is upper-cased before the lookup, so "sp" is both checked and
                    ' stored as "SP".
                    txEndEstado.Text = UCase(txEndEstado.Text)
                    If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
                        oErr.CR_Msg(24, 64, "Crítica")
                        txEndEstado.SetFocus()
                        Exit Sub
                    End If
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oSind
                    .CodSindicato = txCodSind.Text
                    .NomeSindicato = txNomeSind.Text
                    ' An empty or invalid settlement box stores an empty string rather than a
                    ' date.
                    .DataDissidio = If(IsDate(txeDtUltDissidio.FormattedText), txeDtUltDissidio.FormattedText, "")
                    .DirigenteSindical = txDirigSind.Text
                    ' Val gives 0 for blank text and stops at the first non-numeric character, so
                    ' "12x" stores 12.
                    .MesContribSind = Val(txMesContrib.Text)
                    .EstabilLicMater = Val(txEstMater.Text)
                    .EstabilDirSindic = Val(txEstSind.Text)
                    .EndRua = txEndRua.Text
                    .EndNumero = txEndNumero.Text
                    .EndComplem = txEndComplem.Text
                    .EndBairro = txEndBairro.Text
                    .EndCidade = txEndCidade.Text
                    .EndEstado = txEndEstado.Text
                    .EndCEP = CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep)
                    .Telefone = txTelefone.Text
                    .Ramal = txRamal.Text
                    .Fax = txFax.Text
                    .CGCCompleto = CRLib80.CRBiblioteca.GetTextBoxValue(txeCGC)
                    .CodigoSindical = txCodSindical.Text
                    .Habilitado = chkHabilitado.Value
                    ' Stored as sBuscaDados reads them: 1 for index 0, 2 for index 1, 0 for none.
                    .ForCalcMed13 = fOpcaoEscolhida(opForCalcMed13)
                    .ForApurBase13 = fOpcaoEscolhida(opForApurBase13)
                    .QtdeMeses13 = Val(txQtdeMeses13.Text)
                    .MaioresMeses13 = Val(txMaioresMeses13.Text)
                    .ForCalcMedFer = fOpcaoEscolhida(opForCalcMedFer)
                    .ForApurBaseFer = fOpcaoEscolhida(opForApurBaseFer)
                    .QtdeMesesFer = Val(txQtdeMesesFer.Text)
                    .MaioresMesesFer = Val(txMaioresMesesFer.Text)
                    .ForCalcMedAvPrv = fOpcaoEscolhida(opForCalcMedAvPrv)
                    .QtdeMesesAvPrv = Val(txQtdeMesesAvPrv.Text)
                    .MaioresMesesAvPrv = Val(txMaioresMesesAvPrv.Text)
                    ' liModoEdicao tells Salva whether this is an inclusion (1) or an edit (0).
                    .Salva(liModoEdicao)
                    ' Codes above 2 (15 code exists, 45 code missing) are shown as message numbers.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        oAudit.CR_Registra("Cad. Sindicato/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Código: " & txCodSind.Text & "-" & txNomeSind.Text)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With

            Case "CANCELA"
                ' The toolbar goes back to browse first, so the tab change below does not cancel again.
                CRTBAR1.CR_SetBarra("1202201")
                liModoEdicao = 0
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                ' Clearing the fields and reloading the grid leaves the form as it is at the start
                ' of browsing.
                sLimpaTela()
                smostragrid()

            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Imprimir, 0) Then Exit Sub
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' Logs on with the connection's data source, user and password before the formula
                ' and the file name are set.
                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                ' Single quotes in the company name are doubled to keep the formula string valid,
                ' so a'b becomes a''b.
                Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpSind", False, 0)
                ' If Action(1) returns False, the report's own error code and message are shown.
                If Not Report1.Action(1) Then CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)

        End Select

' Common exit. Paths that fall out of the Select, and every error handled at L1, reset the pointer
' here.
L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        ' Resume L0 clears the error state and continues at the pointer reset.
        Resume L0
    End Sub

    ''' <summary>
    ''' The stored value of an option pair: 1 when index 0 is set, 2 when index 1 is, 0 for neither.
    ''' </summary>
    Private Function fOpcaoEscolhida(ByVal pOpcoes As VB6ControlArray(Of VB6OptionButton)) As Short
        ' Index 0 is checked first, so if both options were set the result would be 1.
        If pOpcoes(0).Value Then Return 1
        If pOpcoes(1).Value Then Return 2
        Return 0
    End Function

End Class
#Enable Warning BC42105, BC42106
