Imports VBLibrary
Imports VB = Microsoft.VisualBasic

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class f77SindicatoNew
    Inherits VB6Form

#Disable Warning BC42105, BC42106

    Dim liModoEdicao As Short
    Dim lfLoading As Boolean

    Dim bIdFerColetExcl As Boolean
    Dim DtInicio As Object
    Dim DtFinal As Object

#Region "Código gerado pelo Windows Form Designer "
    Private components As System.ComponentModel.IContainer

    Public CRDater1 As VB6ControlArray(Of CRDater80.CRDater)
    Public opForCalcMedAvPrv As VB6ControlArray(Of VB6OptionButton)
    Public opForCalcMedFer As VB6ControlArray(Of VB6OptionButton)
    Public opForApurBaseFer As VB6ControlArray(Of VB6OptionButton)
    Public opForApurBase13 As VB6ControlArray(Of VB6OptionButton)
    Public opForCalcMed13 As VB6ControlArray(Of VB6OptionButton)
#End Region

    Private Sub chkHabilitado_Click() Handles chkHabilitado.Click
        If Not lfLoading Then
            ' The toolbar changes only on user clicks, not while the form sets the box during
            ' loading.
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    ''' <summary>
    ''' This puts the buttons back in browse state without saving. Delete is not re-enabled here.
    ''' </summary>
    Private Sub cmdCancelaDiasExcl_Click() Handles cmdCancelaDiasExcl.Click
        cmdSalvaDiasExcl.Enabled = False
        Me.cmdCancelaDiasExcl.Enabled = False
        Me.cmdIncluiDiasExcl.Enabled = True
        Me.txeDiaExcluido.Text = ""
        Me.frDiaExcluido.Enabled = False
    End Sub

    Private Sub cmdExcluiDiasExcl_Click() Handles cmdExcluiDiasExcl.Click
        ' With Resume Next, a failure in any step is skipped, so the grid refresh and the cursor
        ' reset below still run even if Exclui raises.
        On Error Resume Next

        ' The button is disabled before the question and stays disabled whether or not the user
        ' confirms.
        Me.cmdExcluiDiasExcl.Enabled = False

        If oErr.CR_Msg(12, 292, "Exclusão") <> vbYes Then
            Exit Sub
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oSindDiaExcl
            .CodSindicato = txCodSind.Text
            ' The date comes from dtDiaExcluido, not from the text box, so that field must already
            ' hold the date to delete.
            .DiaExcluido = dtDiaExcluido

            .Exclui()

            ' An audit entry is written only when Exclui reports success; any other Retorno leaves
            ' no trace.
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

    Private Sub cmdIncluiDiasExcl_Click() Handles cmdIncluiDiasExcl.Click

        ' While a date is being typed, Delete is disabled, so only save or cancel can end the
        ' edit.
        Me.frDiaExcluido.Enabled = True

        Me.cmdIncluiDiasExcl.Enabled = False
        Me.cmdSalvaDiasExcl.Enabled = True
        Me.cmdCancelaDiasExcl.Enabled = True
        Me.cmdExcluiDiasExcl.Enabled = False

        Me.txeDiaExcluido.SetFocus()
    End Sub

    Private Sub cmdParam_Click() Handles cmdParam.Click
        ' The union code is passed in the shared P_SindCodSindicato, which is assigned before Show
        ' opens the screen.
        P_SindCodSindicato = Me.txCodSind.Text
        My.Forms.f77ParametroSindicato.Show()

    End Sub

    Private Sub cmdPlist_Click() Handles cmdPList.Click
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With PL1

        .Indice = 0
        .Tipo = CRPLst80.crEnumTipoPickList.crPLST
        .Titulo = "Estados"
        .Sql = "ESTADO"

        .Ativa()

        End With

        ' The cursor is restored only after Ativa returns.
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub cmdSalvaDiasExcl_Click() Handles cmdSalvaDiasExcl.Click

        ' Any runtime error jumps to L0, which reports it and restores the cursor.
        On Error GoTo L0

        ' FormattedText includes the mask literals, so a partly typed date fails IsDate and the
        ' edit stays open.
        If Not IsDate(Me.txeDiaExcluido.FormattedText) Then
            oErr.CR_Msg(22, 16, "Crítica")
            Me.txeDiaExcluido.SetFocus()
            Exit Sub
        End If

        ' The buttons go back to browse state before the result is known. A rejected save keeps
        ' the typed date in the enabled frame, but Save is already off.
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

            ' Codes above 2 are shown to the user, using the code itself as the message number.
            ElseIf .Retorno > 2 Then
                Call oErr.CR_Msg(.Retorno, 16, "Salva")
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            ' Codes 1 and 2 end the save without any message, and the typed date is kept.
            ElseIf .Retorno <> 0 Then
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            End If

        End With

        Me.txeDiaExcluido.Text = ""
        Me.frDiaExcluido.Enabled = False

        smostragridDiasExcl()

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub


L0:
        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Inclusão Dia Excl.Fer.Coletivas")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub sMontaCabecDiasExcl()
        ' Row 0 is the header row of grDiasExcl. Column 0 holds the single date column.
        Me.grDiasExcl.Row = 0

        Me.grDiasExcl.Col = 0
        Me.grDiasExcl.Text = "Data"
    End Sub


    Private Sub CRDater1_Click(ByRef Index As Short)

        Dim sDate As String = CRDater1(Index).Data

        ' Only the picker at index 1 fills the excluded-day box. Other indices are ignored.
        Select Case Index
            Case 1 : Me.txeDiaExcluido.Text = sDate
        End Select

    End Sub

End Class
#Enable Warning BC42105, BC42106
