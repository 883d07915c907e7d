' Windows form for maintaining a company's result centres: a grid lists every record, and a second
' tab adds or edits one record by code and name. The oCenRes object does all data access; callers
' set CodEmpresa and the other key properties, call MontaSet, LeProximo, Salva or Exclui, then
' check Retorno, where 0 is success. Toolbar clicks are routed by button key through
' CRTBAR1_Clicado. That handler shares liModoEdicao with the save path, and lfLoading with the
' name box's change handler. Grid clicks load the code box and then drive the toolbar.
Partial Friend Class f77CentroResultadoCadastro
    Inherits VBLibrary.VB6Form

    Private oCenRes As New o77CentroResultado
    ''' <summary>
    ''' Save mode passed to Salva: 1 after INCLUI, 0 after EDITA or CANCELA.
    ''' </summary>
    Private liModoEdicao As Short
    ''' <summary>
    ''' Set to -1 only while sBuscaDados fills the fields, so txDenominacao_Change does not treat
    ''' the load as a user edit.
    ''' </summary>
    Private lfLoading As Short
    ''' <summary>
    ''' Privilege value read at load and passed to every privilege check and to the link form.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    Private ccustomask As String = ""
    Private ccustoformat As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Copies the selected grid row's code and name, plus the privilege value, into P_CAD for the
    ''' link form. It then opens that form modally, so the lines after Show run only once it closes.
    ''' </summary>
    Private Sub cmdVincCRes_Click() Handles cmdVincCRes.Click

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With Me.grCot
            .Col = 0
            P_CAD.P_vccCodCRes = .Text
            .Col = 1
            P_CAD.P_vccDenominacao = .Text
        End With
        P_CAD.P_lotUsrPriv = lsUsrPrivInd

        f77CentroResultadoVincula.Show(1, Nothing)
        ' Disabled after returning, so another grid row click is needed to enable it again.
        Me.cmdVincCRes.Enabled = False
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_Erros

        Dim lsSql As String = ""

        ' Dispatches on the toolbar button key; keys not listed here do nothing.
        Select Case button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' The privilege check runs first, so without rights the tab is never opened.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub
                Me.SSTab1.Tab = 1
                Me.SSTab1.TabCaption(1) = "Inclusão"
                Me.SSTab1.TabEnabled(1) = True
                Me.txCodCentroResultado.Text = ""
                Me.txDenominacao.Text = ""
                Me.txCodCentroResultado.Enabled = True
                Me.txCodCentroResultado.SetFocus()
                ' Marks the next save as an insert; the code box stays editable only in this mode.
                Me.liModoEdicao = 1

                Me.CRTBAR1.CR_SetBarra("2222101")

            Case "EDITA"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAtualiza, 0) Then Exit Sub
                Me.SSTab1.Tab = 1
                Me.SSTab1.TabCaption(1) = "Edição"
                Me.SSTab1.TabEnabled(1) = True
                ' An edit keeps the code box disabled, so the key that identifies the record
                ' cannot change before Salva.
                liModoEdicao = 0
                Me.txCodCentroResultado.Enabled = False
                ' Loads the name for the code already placed in the box by a grid click or
                ' double-click.
                sBuscaDados()
                Me.CRTBAR1.CR_SetBarra("2222101")

            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub

                ' Looks for link rows with this company and code; if any exist, CR_fNaoPodeExcluir
                ' stops the deletion before the user is asked to confirm.
                lsSql = "SELECT vccCodCentroResultado FROM VINC_CENTRO_RESULTADO WHERE"
                lsSql = lsSql & " vccCodEmpresa='" & P_EmpCCusto & "'"
                lsSql = lsSql & " AND vccCodCentroResultado='" & Replace(Me.txCodCentroResultado.Text, "'", "''") & "'"

                If oModObj.CR_fNaoPodeExcluir(lsSql, "Vinculação") Then Exit Sub

                If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then

                    ' From here on, errors in the delete path are passed over instead of reaching
                    ' Trata_Erros.
                    On Error Resume Next
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                    With oCenRes
                        .CodEmpresa = CStr(P_EmpCCusto)
                        .CodCentroResultado = Me.txCodCentroResultado.Text
                        .Exclui()
                        ' The audit entry and the field reset happen only when Exclui reports
                        ' Retorno 0.
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Centro Resultados/Exclui/Cód.:" & txCodCentroResultado.Text)
                            Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBLimpaCampos)
                        End If
                    End With

                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                End If

            Case "SALVA"

                ' Both fields must be non-blank after trimming; focus goes to the first empty one.
                If Trim(Me.txCodCentroResultado.Text) = "" Then
                    oErr.CR_Msg(13, 64, "Crítica")
                    Me.txCodCentroResultado.SetFocus()
                    Exit Sub
                ElseIf Trim(Me.txDenominacao.Text) = "" Then
                    oErr.CR_Msg(14, 64, "Crítica")
                    Me.txDenominacao.SetFocus()
                    Exit Sub
                End If

                With oCenRes
                    .CodEmpresa = CStr(P_EmpCCusto)
                    .CodCentroResultado = Me.txCodCentroResultado.Text
                    .Denominacao = Me.txDenominacao.Text
                    .Salva(liModoEdicao)
                    ' Codes above 2 are shown as messages. Codes 1 and 2 give no message and no
                    ' audit entry, so the form stays as it is.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        ' The audit text records insert or edit from the same mode flag given to
                        ' Salva.
                        oAudit.CR_Registra("Centro Resultados/" & If(liModoEdicao = 1, "Inclui/", "Edita/") & "Cód.:" & txCodCentroResultado.Text)
                        Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBLimpaCampos)
                    End If
                End With

            ' Returns to the list tab, clears both fields and the mode, then reloads the grid so
            ' saved or deleted rows appear.
            Case "CANCELA"

                Me.SSTab1.Tab = 0
                Me.SSTab1.TabCaption(1) = "..."
                Me.SSTab1.TabEnabled(1) = False
                Me.txCodCentroResultado.Text = ""
                Me.txDenominacao.Text = ""
                liModoEdicao = 0
                Me.cmdVincCRes.Enabled = False
                Call smostragrid()

                Me.CRTBAR1.CR_SetBarra("1222201")

            Case "IMPRIME"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub
                ' Opened with 0, not 1 as for the link form, so this form does not wait for the
                ' print form to close.
                f77CentroResultadoImprime.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()

        End Select

Sai_Rotina:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Any untrapped error is shown, and Resume Sai_Rotina then restores the pointer.
Trata_Erros:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_Rotina
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaption(1) = "..."
        Me.SSTab1.TabEnabled(1) = False

        lsUsrPrivInd = P_CAD.P_Priv.CadCResult

        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("1222201")

        Me.Left = 45
        Me.Top = 45
        Me.Icon = FMDI.Icon
        ' The data object must get its connection and database type before smostragrid calls
        ' MontaSet.
        oCenRes.BD = HSIS.BDConexao
        oCenRes.TipoBanco = HSIS.BDClasse

        With Me.grCot
            .Cols = 2
            ' Row count follows the grid height; for example, a height of 4600 gives 20 rows, a
            ' header plus 19 data rows.
            .Rows = (Me.grCot.Height / 230)
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(0) = 2500
            .ColWidth(1) = 3750
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
        End With

        ' A result above 0 shows a message and leaves the form without loading the grid.
        If oModObj.CR_fGetMascEdicao(10, "global", ccustomask, ccustoformat) > 0 Then
            oErr.CR_Msg(36, 64, "Crítica")
            Exit Sub
        End If

        Call smostragrid()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Column 0 holds the code, so an empty cell means a blank row was clicked, and the fields are
    ''' cleared.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBLimpaCampos)
                CRTBAR1.CR_SetBarra("1222201")
            Else
                Me.txCodCentroResultado.Text = .Text
                Me.cmdVincCRes.Enabled = True
                ' Stretches the selection to the last column so the whole row is highlighted.
                .ColSel = .Cols - 1
                CRTBAR1.CR_SetBarra("2112101")
            End If
        End With
    End Sub

    ''' <summary>
    ''' A double-click on a filled row loads its code and presses Edit, which runs the EDITA branch.
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick
        With grCot
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBLimpaCampos)
            Else
                Me.txCodCentroResultado.Text = .Text
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEditar)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills the grid with every record of the current company, one row per record, in the order
    ''' MontaSet and LeProximo return them.
    ''' </summary>
    Private Sub smostragrid()

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With grCot
            ' Shrinking to the header row first drops the old data rows, so growing again yields
            ' empty ones.
            .Rows = 1
            .Rows = (.Height / 235)
        End With

        Dim i As Short
        With oCenRes
            .CodEmpresa = CStr(P_EmpCCusto)
            ' TotalSet True asks MontaSet for the full set instead of one code.
            .TotalSet = True
            .MontaSet()
            ' A non-zero Retorno straight after MontaSet leaves the grid empty.
            If .Retorno <> 0 Then GoTo Sai_Rotina
            i = 1
            Do While .Retorno = 0
                grCot.Row = i
                grCot.Col = 0
                grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                grCot.Text = .CodCentroResultado
                grCot.Col = 1
                grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                grCot.Text = .Denominacao
                i = i + 1
                ' Adds a row once writing reaches the last one. With 20 rows, after row 19 is
                ' written i becomes 20 and Rows becomes 21, so a blank row stays below the data.
                If i > grCot.Rows - 1 Then
                    grCot.Rows = i + 1
                End If
                ' LeProximo moves to the next record; the loop ends when Retorno stops being 0.
                .LeProximo()
                VBLibrary.VB6Methods.DoEvents6()
            Loop

        End With

Sai_Rotina:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume Sai_Rotina
    End Sub

    Private Sub sBuscaDados()
        On Error GoTo Trata_Erro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        lfLoading = -1
        With oCenRes
            .CodEmpresa = CStr(P_EmpCCusto)
            .CodCentroResultado = Me.txCodCentroResultado.Text
            ' TotalSet False makes MontaSet read only the record whose code is in the box.
            .TotalSet = False
            .MontaSet()
            ' Codes above 2 are reported under the "Salva" caption; 1 or 2 leave the name box
            ' unchanged.
            If .Retorno > 2 Then
                oErr.CR_Msg(.Retorno, 16, "Salva")
            ElseIf .Retorno = 0 Then
                Me.txDenominacao.Text = .Denominacao
            End If
        End With
Sai_Rotina:
        lfLoading = 0
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume Sai_Rotina
    End Sub

    ''' <summary>
    ''' A user edit of the name changes the toolbar state, but not while sBuscaDados is filling the
    ''' box.
    ''' </summary>
    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBarra("2221101")
        End If
    End Sub
End Class
