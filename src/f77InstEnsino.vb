' Maintains a register of teaching institutions, each with a code, name, street address, CNPJ and
' IBGE municipality code, on a two-tab form whose toolbar drives every action. Tab 0 lists all
' records in grGrid, and a grid click puts the row's code in txCodInst. EDITA then loads that
' record into tab 1 through sBuscaDados, while INCLUI clears tab 1 for a new one. SALVA and EXCLUI
' validate the input and pass it to the single oInstEns object, which also serves listing and
' loading, so its properties always hold the last record touched. The lfLoading flag stops Change
' handlers from resetting the toolbar while code fills the fields, and the PL1 picklist and a CEP
' lookup fill address fields.
Partial Friend Class f77InstEnsino
    Inherits VBLibrary.VB6Form

    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Shared data object for the list, the single-record load, save and delete; Form_Load must
    ''' give it the connection before any of these run.
    ''' </summary>
    Dim oInstEns As New o77EsoInstEnsino
    ''' <summary>
    ''' 1 while adding a new record (set by INCLUI), 0 while editing; passed to Salva and used to
    ''' choose "Inclui" or "Edita" in the audit text.
    ''' </summary>
    Dim liModoEdicao As Short
    ''' <summary>
    ''' True while code writes into the fields, so the Change handlers leave the toolbar state
    ''' alone.
    ''' </summary>
    Dim lfLoading As Boolean
    Dim lsUsrPrivInd As String = "" 'define se usuario tem privilegio para esta rotina
    ''' <summary>
    ''' Edit masks fetched in Form_Load; the mask strings are applied to txeCGC and txeCodMunIBGE.
    ''' </summary>
    Dim CGCFormat As String = "", cgcmask As String = ""
    Dim CodMnIBGEmask As String = ""
    Dim CodMnIBGEFormat As String = ""

    ''' <summary>
    ''' Opens the PL1 picklist for states (Index 1) or street types (Index 2); PL1.Indice carries
    ''' the Index back to PL1_Change so the picked value lands in the right boxes. Any other Index
    ''' keeps whatever Tipo, Titulo and Sql the previous call left.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBConexao = HSIS.BDConexao
        PL1.DBClasse = HSIS.BDClasse
        PL1.Indice = Index
        Select Case Index
            Case 1 'ESTADOS
                PL1.Tipo = 1
                PL1.Titulo = "Estados"
                PL1.Sql = "ESTADO"
            Case 2 'tipo de logradouro
                PL1.Tipo = 1
                PL1.Titulo = "Tipos de Logradouros"
                PL1.Sql = "TPLOGRAD"
        End Select
        PL1.Ativa()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by Key; any runtime error jumps to Trata_Erro, shows the message
    ''' and resumes at Trata_Fim so the cursor is always reset.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Dim Msg As String = ""
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' A failed privilege check leaves the screen untouched.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_INCLUI, 0) Then Exit Sub
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Inclusão"
                SSTab1.TabEnabled(1) = True
                Call sLimpaTela()
                txCodInst.Enabled = True
                txCodInst.SetFocus()
                ' Set after the clears and focus so sLimpaTela and the Change events cannot
                ' overwrite the add mode.
                liModoEdicao = 1
                CRTBAR1.CR_SetBarra("222210")
            Case "EDITA"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_INCLUI, 0) Then Exit Sub
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True
                liModoEdicao = 0
                ' Loads the record whose code was placed in txCodInst by a grid click.
                Call sBuscaDados()
                CRTBAR1.CR_SetBarra("222210")
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_EXCLUI, 0) Then Exit Sub
                Msg = "SELECT pffCodPessoa FROM PESSOA_FIS_FUNC WHERE"
                ' Doubles any single quote so the typed code stays inside the SQL string literal;
                ' the query finds people whose institution is this one.
                Msg = Msg & " pffESESCodInstEnsino='" & Replace(txCodInst.Text, "'", "''") & "'"
                ' A True result blocks deletion because linked "Colaborador" rows exist; otherwise
                ' the user must answer Yes to the confirmation.
                If oModObj.CR_fNaoPodeExcluir(Msg, "Colaborador") Then
                    Exit Sub
                Else
                    If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
                        With oInstEns
                            .CodInstEnsino = txCodInst.Text
                            .Exclui()
                        End With
                        oAudit.CR_Registra("Cad.Inst.Ensino/Exclui/Código: " & txCodInst.Text)
                        CRTBAR1.CR_ClicaBotao(7)
                    End If
                End If
            Case "SALVA"
                ' Code and name are required; each failure shows its own message and puts focus
                ' back on the field at fault.
                If Trim(txCodInst.Text) = "" Then
                    oErr.CR_Msg(13, 64, "Crítica")
                    txCodInst.SetFocus()
                    Exit Sub
                ElseIf Trim(txNomeInst.Text) = "" Then
                    oErr.CR_Msg(14, 64, "Crítica")
                    txNomeInst.SetFocus()
                    Exit Sub
                End If
                ' A filled state is upper-cased and must have a description in the ESTADO table;
                ' an empty description means the state is unknown and the save stops.
                If Trim(txEndEstado.Text) <> "" Then
                    txEndEstado.Text = UCase(txEndEstado.Text)
                    If oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
                        oErr.CR_Msg(24, 64, "Crítica")
                        txEndEstado.SetFocus()
                        Exit Sub
                    End If
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oInstEns
                    .CodInstEnsino = txCodInst.Text
                    .NomeInstEnsino = txNomeInst.Text
                    .TpLogradouroInst = txESCodTpLograd.Text
                    .DescLogradouroInst = txEndRua.Text
                    .NrLogradouroInst = txEndNumero.Text
                    .ComplemLogrInst = txEndComplem.Text
                    .BairroInst = txEndBairro.Text
                    .CidadeInst = txEndCidade.Text
                    .UFInst = txEndEstado.Text
                    ' Masked boxes are read through GetTextBoxValue rather than .Text.
                    .CEPInst = CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep)
                    .CNPJInstEnsino = CRLib80.CRBiblioteca.GetTextBoxValue(txeCGC)
                    .CodMunicipioInst = CRLib80.CRBiblioteca.GetTextBoxValue(txeCodMunIBGE)
                    .BuscaChave()
                    .Salva(liModoEdicao)
                    ' Retorno 0 means the save succeeded; only then is the action audited and
                    ' button 7 triggered, so on failure the form stays in tab 1 with the typed
                    ' data.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Cad.Inst.Ensino/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Código: " & txCodInst.Text)
                        CRTBAR1.CR_ClicaBotao(7)
                    End If
                End With
            Case "CANCELA"
                ' Returns to the list tab, disables the detail tab, clears the fields and reloads
                ' the grid so it shows saved changes.
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "<...>"
                SSTab1.TabEnabled(1) = False
                sLimpaTela()
                liModoEdicao = 0
                Call smostragrid()
                CRTBAR1.CR_SetBarra("122220")
            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_IMPRIME, 0) Then Exit Sub
        End Select
Trata_Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Trata_Fim
    End Sub

    ''' <summary>
    ''' Sets up the toolbar, the report preview, privileges, the data connections and the grid
    ''' headers. It then shows and repaints the form before fetching the edit masks and filling the
    ''' grid.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        On Error GoTo Trata_Erro

        Me.Icon = FMDI.Icon
        Me.Left = 45
        Me.Top = 45
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("120220")
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, Me.Caption)
        lsUsrPrivInd = P_Priv.CadEstagio
        SSTab1.Tab = 0
        SSTab1.TabEnabled(1) = False
        With oInstEns
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        With grGrid
            .Cols = 2
            ' The number of visible rows comes from the grid height; for example a height of 2300
            ' gives 10 rows, a fixed header and nine data rows.
            .Rows = .Height / 230
            .Row = 0
            .Col = 0
            .ColWidth(0) = 1200
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Código"
            .Col = 1
            .ColWidth(1) = 7750
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Denominação"
        End With
        ' Showing, pumping events and refreshing first lets the form paint before the slower mask
        ' and grid loads.
        Me.Show(0, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()

        lfLoading = True


        ' A result above zero means no mask was found; the load then stops before the grid is
        ' filled.
        If oModObj.CR_fGetMascEdicao(4, "global", cgcmask, CGCFormat) > 0 Then
            oErr.CR_Msg(30, 64, "Crítica")
            Exit Sub
        End If
        Me.txeCGC.Mask = cgcmask

        If oModObj.CR_fGetMascEdicao(12, "global", CodMnIBGEmask, CodMnIBGEFormat) > 0 Then
            VBLibrary.VB6Methods.MsgBox6("Não há máscara de edição para o código do município (IBGE)!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        Me.txeCodMunIBGE.Mask = CodMnIBGEmask
        Call smostragrid()
        lfLoading = False
        Exit Sub
Trata_Erro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carga Sindicato")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Lists every record: MontaSet with TotalSet True opens the full set, and LeProximo advances
    ''' until Retorno is nonzero.
    ''' </summary>
    Private Sub smostragrid()
        On Error GoTo Trata_Erro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With grGrid
            ' Dropping to one row clears the previous contents before the grid is resized to its
            ' height.
            .Rows = 1
            .Rows = .Height / 235
        End With
        With oInstEns
            .TotalSet = True
            .MontaSet()
            Dim i As Short = 1
            Do While .Retorno = 0
                grGrid.Row = i
                grGrid.Col = 0
                grGrid.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                grGrid.Text = .CodInstEnsino
                grGrid.Col = 1
                grGrid.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                grGrid.Text = .NomeInstEnsino
                i = i + 1
                ' Grows the grid one row ahead of the writes; with rows 0 to 9, writing row 9
                ' makes i 10 and Rows 11, so row 10 exists for the next record.
                If i > grGrid.Rows - 1 Then grGrid.Rows = i + 1
                .LeProximo()
                ' Lets the form repaint during long lists.
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With
Trata_Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Trata_Fim
    End Sub

    ''' <summary>
    ''' When button 6 is enabled and the user answers Yes, the form presses it and cancels the
    ''' close; any other answer lets the close go ahead.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If CRTBAR1.CR_BotaoAtivo(6) Then
            If oErr.CR_Msg(1, 36, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(6)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Fetches one record by the code in txCodInst (TotalSet False) and copies its properties into
    ''' the fields; lfLoading keeps this from changing the toolbar, and Trata_Fim clears it even
    ''' after an error.
    ''' </summary>
    Private Sub sBuscaDados()
        On Error GoTo Trata_Erro
        lfLoading = True
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With oInstEns
            .CodInstEnsino = txCodInst.Text
            .TotalSet = False
            .MontaSet()
            txCodInst.Text = .CodInstEnsino
            txNomeInst.Text = .NomeInstEnsino
            txESCodTpLograd.Text = .TpLogradouroInst
            ' The street type description is not stored in the record, so it is looked up from the
            ' code.
            txESDenTpLograd.Text = oModObj.CR_fGetDescrCarac("TPLOGRAD", txESCodTpLograd.Text)
            txEndRua.Text = .DescLogradouroInst
            txEndNumero.Text = .NrLogradouroInst
            txEndComplem.Text = .ComplemLogrInst
            txEndBairro.Text = .BairroInst
            txEndCidade.Text = .CidadeInst
            txeEndCep.Text = .CEPInst
            txEndEstado.Text = .UFInst
            txeCGC.Text = .CNPJInstEnsino
            txeCodMunIBGE.Text = .CodMunicipioInst
        End With
Trata_Fim:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Busca Instituição de Ensino", 0)
        Resume Trata_Fim
    End Sub
    ''' <summary>
    ''' Reads column 0 of the clicked row. A blank row triggers button 7; otherwise the code goes to
    ''' txCodInst and the whole row is selected.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .Col = 0
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(7)
                Exit Sub
            Else
                txCodInst.Text = .Text
            End If
            .ColSel = .Cols - 1
            ' Must come after the txCodInst assignment, whose Change handler has just set a
            ' different toolbar state.
            CRTBAR1.CR_SetBarra("211210")
        End With
    End Sub

    ''' <summary>
    ''' Same row handling as a single click, then presses toolbar button 4 instead of setting the
    ''' toolbar.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            .Col = 0
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(7)
                Exit Sub
            Else
                txCodInst.Text = .Text
            End If
            .ColSel = .Cols - 1
            CRTBAR1.CR_ClicaBotao(4)
        End With
    End Sub

    ''' <summary>
    ''' Status True means an entry was picked: Retorno1 is its code and Retorno2 its description.
    ''' Status False clears the boxes for that picklist.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status Then
            If Indice = 1 Then
                txEndEstado.Text = PL1.Retorno1
            ElseIf Indice = 2 Then
                txESCodTpLograd.Text = PL1.Retorno1
                txESDenTpLograd.Text = PL1.Retorno2
            End If
        Else
            If Indice = 1 Then
                txEndEstado.Text = ""
            ElseIf Indice = 2 Then
                txESCodTpLograd.Text = ""
                txESDenTpLograd.Text = ""
            End If
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    End Sub

    ''' <summary>
    ''' Empties every detail field under lfLoading so the clears do not change the toolbar.
    ''' </summary>
    Private Sub sLimpaTela()
        lfLoading = True
        txCodInst.Enabled = True
        txeCGC.Text = ""
        txCodInst.Text = ""
        txNomeInst.Text = ""
        txESCodTpLograd.Text = ""
        txESDenTpLograd.Text = ""
        txEndRua.Text = ""
        txEndNumero.Text = ""
        txEndComplem.Text = ""
        txEndBairro.Text = ""
        txEndCidade.Text = ""
        txEndEstado.Text = ""
        txeEndCep.Text = ""
        txeCodMunIBGE.Text = ""
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Leaving the detail tab by its tab header triggers button 7, as a blank grid row does.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If SSTab1.Tab = 0 Then
            CRTBAR1.CR_ClicaBotao(7)
        End If
    End Sub

    ''' <summary>
    ''' Each field's Change handler follows this pattern: a user edit, with lfLoading False,
    ''' switches the toolbar to the same "edited" state.
    ''' </summary>
    Private Sub txCodInst_Change() Handles txCodInst.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub

    Private Sub txeCGC_Change() Handles txeCGC.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub

    Private Sub txeCodMunIBGE_Change() Handles txeCodMunIBGE.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub

    Private Sub txeEndCep_Change() Handles txeEndCep.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub

    ''' <summary>
    ''' On Enter, searches the address by street and CEP; if found, fills street type, street,
    ''' district, city, state and IBGE code from I_LogrCep. Each fill fires its Change handler.
    ''' </summary>
    Private Sub txeEndCep_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeEndCep.KeyDown
        If KeyCode = Keys.Return Then
            If CR_f77BuscaLogradouro(txEndRua.Text, CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep), I_LogrCep) Then
                txESCodTpLograd.Text = I_LogrCep.TpLogr
                txESDenTpLograd.Text = oModObj.CR_fGetDescrCarac("TPLOGRAD", txESCodTpLograd.Text)
                txEndRua.Text = I_LogrCep.NoLogr
                txEndBairro.Text = I_LogrCep.Bairro
                txEndCidade.Text = I_LogrCep.Cidade
                txEndEstado.Text = I_LogrCep.UnidFed
                txeCodMunIBGE.Text = I_LogrCep.CodMun
            End If
        End If

    End Sub

    Private Sub txEndBairro_Change() Handles txEndBairro.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub

    Private Sub txEndCidade_Change() Handles txEndCidade.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub

    Private Sub txEndComplem_Change() Handles txEndComplem.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub

    Private Sub txEndEstado_Change() Handles txEndEstado.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub

    ''' <summary>
    ''' On Enter, runs the same state check as SALVA, so an unknown state is reported before saving.
    ''' </summary>
    Private Sub txEndEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEndEstado.KeyDown
        If KeyCode = Keys.Return Then
            If Trim(txEndEstado.Text) <> "" Then
                txEndEstado.Text = UCase(txEndEstado.Text)
                If oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txEndEstado.SetFocus()
                End If
            End If
        End If
    End Sub

    Private Sub txEndNumero_Change() Handles txEndNumero.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub

    Private Sub txEndRua_Change() Handles txEndRua.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub

    ''' <summary>
    ''' Also fires when the KeyDown handler below rewrites the code with padding.
    ''' </summary>
    Private Sub txESCodTpLograd_Change() Handles txESCodTpLograd.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub

    Private Sub txESCodTpLograd_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txESCodTpLograd.KeyDown
        Dim lsTpLogr As String = ""
        If KeyCode = Keys.Return Then
            If Trim(txESCodTpLograd.Text) <> "" Then
                ' Left-pads to two characters: "5" becomes "05", "12" stays "12", and "123"
                ' becomes "23", since only the last two characters of "0123" are kept.
                txESCodTpLograd.Text = Microsoft.VisualBasic.Right("0" & txESCodTpLograd.Text, 2)
                lsTpLogr = oModObj.CR_fGetDescrCarac("TPLOGRAD", txESCodTpLograd.Text)
                ' An unknown code shows a message and keeps the old description in
                ' txESDenTpLograd.
                If lsTpLogr = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txESCodTpLograd.SetFocus()
                    Exit Sub
                End If
                txESDenTpLograd.Text = lsTpLogr
            End If
        End If
    End Sub

    Private Sub txNomeInst_Change() Handles txNomeInst.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("222110")
        End If
    End Sub
End Class
