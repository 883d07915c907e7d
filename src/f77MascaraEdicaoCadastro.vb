''' <summary>
''' Maintains the edit masks stored per field number and scope, listing them in a grid and letting
''' the user insert, edit, delete and print them from the toolbar. Form_Load connects the data
''' object, fills the field combo and the grid, and CRTBAR1_Clicado then handles every toolbar
''' action. Grid clicks copy the selected row's field number and scope into txNroCampo and
''' lsAbrangencia, and these two values key the record that EDITA, EXCLUI and SALVA act on. Before a
''' save, fConvMascara turns the typed mask into two derived strings, lsMascEdMask and
''' lsMascEdFormat, which are stored with it. liModoEdicao tells Salva whether to insert (1) or
''' update (0); in insert mode it also lets the scope option open a picklist, and after a successful
''' save or delete the reload button is clicked in code.
''' </summary>
Friend Class f77MascaraEdicaoCadastro
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Record access object. The form treats Retorno = 0 as success, and while iterating it treats
    ''' that value as a row being available.
    ''' </summary>
    Private oMasEdc As New o77MascaraEdicao
    Private Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Privilege key loaded in Form_Load and checked before insert, edit, delete and print.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Set while sLimpaTela clears the mask, so that txMascara_Change leaves the toolbar state
    ''' alone for that change made in code.
    ''' </summary>
    Private lfLoading As Boolean
    Private liModoEdicao As Short '1 = inclui 0 = edita
    ''' <summary>
    ''' Scope of the current record: either "global" or the value read from grid column 2 or picked
    ''' in the picklist. It is sent as CampoDesemp on lookup, save and delete.
    ''' </summary>
    Private lsAbrangencia As String = ""
    ''' <summary>
    ''' Filled by fConvMascara from txMascara or read back by sBuscaMascara. It is saved as
    ''' EdicaoMask, and lsMascEdFormat is saved as EdicaoFormat.
    ''' </summary>
    Private lsMascEdMask As String = ""
    Private lsMascEdFormat As String = ""

    ''' <summary>
    ''' Writes the headers into fixed row 0. It must run after grCot.Clear, because Clear erases
    ''' them.
    ''' </summary>
    Private Sub sMontaCabec()

        With grCot
            .Row = 0 : .Col = 0 : .Text = "#"
            .Col = 1 : .Text = "Denominação"
            .Col = 2 : .Text = "Vinculação"
            .Col = 3 : .Text = "Máscara"
        End With

    End Sub

    Private Sub cbCmpEdicao_Click() Handles cbCmpEdicao.Click

        With cbCmpEdicao
            ' Combo items are built as a four-digit number, a space and a name. For example, "0003
            ' Conta Bancária" gives "0003" and "Conta Bancária".
            txNroCampo.Text = Mid(.Text, 1, 4)
            txDenom.Text = Mid(.Text, 6)
            ' Fields 1, 2, 3 and 15 allow the non-global scope option. Every other field is left
            ' with only the global option enabled.
            Select Case Val(txNroCampo.Text)
                Case 1
                    opAbrang(1).Enabled = True
                    Label2.Enabled = True
                Case 2
                    opAbrang(1).Enabled = True
                    Label2.Enabled = True
                Case 3
                    opAbrang(1).Enabled = True
                    frAbrang.Enabled = True
                Case 15
                    opAbrang(1).Enabled = True
                    frAbrang.Enabled = True
                Case Else
                    opAbrang(1).Enabled = False
                    frAbrang.Enabled = True
            End Select
            ' Picking a field always resets the scope to global and clears the picked scope label.
            opAbrang(0).Value = True
            Label2.Caption = ""
        End With

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        ' Every branch ends at LbSai, which restores the mouse pointer. A runtime error is shown
        ' first and then also resumes there.
        On Error GoTo trata_erro

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' A failed privilege check leaves the Select and reaches LbSai with the form
                ' unchanged.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivIncluir, 0) Then Exit Select
                Call sLimpaTela()
                Me.SSTab1.Tab = 1
                Me.SSTab1.TabEnabled(1) = True
                Me.SSTab1.TabCaption(1) = "Inclusão"
                Me.cbCmpEdicao.Enabled = True
                Me.frAbrang.Enabled = True
                Me.opAbrang(0).Value = True
                ' Inserts always start with global scope. liModoEdicao = 1 makes Salva insert and
                ' lets opAbrang_Click open the picklist.
                lsAbrangencia = "global"
                liModoEdicao = 1
                CRTBAR1.CR_SetBarra("2222102")

            Case "EDITA"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) Then Exit Select
                Me.SSTab1.Tab = 1
                Me.SSTab1.TabEnabled(1) = True
                Me.SSTab1.TabCaption(1) = "Edição"
                ' The field cannot change while editing, because txNroCampo and lsAbrangencia,
                ' taken from the grid row, are the key that sBuscaMascara reads and Salva writes.
                Me.cbCmpEdicao.Enabled = False
                Call sBuscaMascara()
                liModoEdicao = 0
                CRTBAR1.CR_SetBarra("2222101")

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Select
                ' Deletes the record keyed by the last grid row clicked. A success is audited with
                ' the denomination and followed by a reload.
                If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                    With oMasEdc
                        .NroCampo = txNroCampo.Text
                        .CampoDesemp = lsAbrangencia
                        .Exclui()
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Máscaras de Edição/Exclui/" & txDenom.Text)
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBRecarrega)
                        End If
                    End With
                End If

            Case "SALVA"
                ' The checks run in order: number, denomination, mask. The first empty one shows
                ' its message and stops the save.
                If Trim(Me.txNroCampo.Text) = "" Then
                    oErr.CR_Msg(13, 64, "Crítica")
                    Exit Sub
                End If
                If Trim(Me.txDenom.Text) = "" Then
                    oErr.CR_Msg(14, 64, "Crítica")
                    Exit Sub
                End If
                If Trim(Me.txMascara.Text) = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    Me.txMascara.SetFocus()
                    Exit Sub
                End If
                ' fConvMascara returns 1 for an invalid mask, after its message has been shown. It
                ' returns -1 when a runtime error was reported and 0 when the derived strings are
                ' ready. Only 0 saves.
                Select Case fConvMascara()
                    Case 1
                        Me.txMascara.SetFocus()
                        Exit Sub
                    Case -1
                        'Alguma crítica já foi emitida no f_conv_mascara
                    Case Else
                        With oMasEdc
                            .NroCampo = txNroCampo.Text
                            .CampoDesemp = lsAbrangencia
                            .DenominacaoCampo = txDenom.Text
                            .Edicao = txMascara.Text

                            If CR77LibLogin.HSIS.BDClasse = 3 Then
                                ' For database class 3, every backslash in the stored mask text is
                                ' doubled, so "N\-N" becomes "N\\-N". The derived mask and format
                                ' keep single backslashes.
                                .Edicao = Replace(Me.txMascara.Text, "\", "\\", 1, , CompareMethod.Binary)
                            End If

                            .EdicaoMask = lsMascEdMask
                            .EdicaoFormat = lsMascEdFormat
                            .Salva(liModoEdicao)
                            ' A Retorno above 2 is shown as a message code, and 1 or 2 produce no
                            ' message here. A Retorno of 0 audits "Inclui" or "Edita" according to
                            ' liModoEdicao and then reloads.
                            If .Retorno > 2 Then
                                oErr.CR_Msg(.Retorno, 16, "Salva")
                            ElseIf .Retorno = 0 Then
                                oAudit.CR_Registra("Máscaras de Edição/" & IIf(liModoEdicao = 1, "Inclui", "Edita") & "/" & txDenom.Text)
                                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBRecarrega)
                            End If
                        End With
                End Select

            Case "CANCELA"
                ' Returns to the list tab, locks the detail tab, clears the mask controls and
                ' refills the grid from the database.
                SSTab1.Tab = 0
                SSTab1.TabEnabled(1) = False
                SSTab1.TabCaption(1) = "..."
                liModoEdicao = 0
                sLimpaTela()
                smostragrid()
                CRTBAR1.CR_SetBarra("1222201")

            Case "IMPRIME"
                ' This privilege check exits the Sub directly instead of leaving the Select. That
                ' is harmless only because the hourglass is set after the check.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExportar, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                ' Single quotes in the company name are doubled so the formula value stays a valid
                ' quoted string.
                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.ReportFileName = CR_f76MontaNomeExterno("rpMasc", False, 0)
                ' A False result from Action(1) shows the report manager's own error code and
                ' message.
                If Not Report1.Action(1) Then oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)

        End Select

LbSai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume LbSai
    End Sub

    ''' <summary>
    ''' Order matters here: the data object gets its connection and class before smostragrid reads
    ''' from it. The combo list must also exist before sBuscaMascara sets ListIndex from a field
    ''' number.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        ' Replaces the instance created by the field initializer before its preview size is set.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        CR_s77SetRPreviewDim(Report1, Me.Caption)

        Me.Left = 45
        Me.Top = 45
        Me.Icon = FMDI.Icon

        Me.lsUsrPrivInd = P_CAD.P_Priv.ParMscEdicao

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("1222201")

        With Me.oMasEdc
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

        ' Each item's position equals its field number minus 1 (item 0 is "0001"), and
        ' sBuscaMascara relies on this to select by number. New fields must therefore be appended
        ' in numeric order.
        With cbCmpEdicao
            .AddItem("0001 Banco", -1)
            .AddItem("0002 Agência Bancária", -1)
            .AddItem("0003 Conta Bancária", -1)
            .AddItem("0004 CNPJ", -1)
            .AddItem("0005 CEI", -1)
            .AddItem("0006 CPF", -1)
            .AddItem("0007 Inscr. Estadual", -1)
            .AddItem("0008 Inscr. Municipal", -1)
            .AddItem("0009 Código Lotação", -1)
            .AddItem("0010 Código Centro de Custo", -1)
            .AddItem("0011 CBO", -1)
            .AddItem("0012 Cód. Município (IBGE)", -1)
            .AddItem("0013 Doc. Identidade", -1)
            .AddItem("0014 PIS", -1)
            .AddItem("0015 Conta FGTS", -1)
            .AddItem("0016 Conta Contábil Mestra - Folha", -1)
            .AddItem("0017 Conta Contábil - Folha", -1)
            .AddItem("0018 Conta Contábil Exportado", -1)
            .AddItem("0019 Registro Identidade Civil", -1)
            .AddItem("0020 CAEPF (Cad.Ativ.Economica PF", -1)
            .ListIndex = 0
        End With

        With grCot
            .Cols = 4
            ' Sizes the initial row count to the grid height at 230 units per row. For example, a
            ' height of 2300 gives 10 rows including the header. smostragrid adds rows when more
            ' records arrive.
            .Rows = grCot.Height / 230
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 625
            .ColWidth(1) = 2750
            .ColWidth(2) = 2500
            .ColWidth(3) = 3750
        End With
        ' These defaults match combo item 0.
        Me.txNroCampo.Text = "0001"
        Me.txDenom.Text = "Banco"
        Call smostragrid()
        ' The detail tab stays locked until INCLUI or EDITA enables it.
        Me.SSTab1.TabEnabled(1) = False

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub grCot_Click() Handles grCot.Click


        With Me.grCot
            .Col = 0
            ' A blank column 0 means an unused row, so the list is reloaded instead of a row being
            ' selected.
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBRecarrega)
                Exit Sub
            End If
            txNroCampo.Text = .Text

            .Col = 2
            ' Column 2 holds CampoDesemp as written by smostragrid. The scope, with the number,
            ' forms the key for EDITA and EXCLUI.
            lsAbrangencia = .Text

            .Col = 0
            ' Extends the selection to the last column so the whole row shows as selected.
            .ColSel = .Cols - 1
            CRTBAR1.CR_SetBarra("2112101")

        End With
    End Sub

    Private Sub grCot_DblClick() Handles grCot.DblClick


        With Me.grCot
            .Col = 0
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBRecarrega)
                Exit Sub
            End If
            Me.txNroCampo.Text = .Text
            .Col = 2
            Me.lsAbrangencia = .Text
            ' Clicks the edit button in code, so EDITA's privilege check and record lookup run
            ' with the key just captured.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEdita)

        End With

    End Sub 'Fim do Double Click no grid

    Private Sub smostragrid()


        On Error GoTo trata_erro

        ' Clear also erases the header row, which is why sMontaCabec follows.
        grCot.Clear()


        Call sMontaCabec()

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With oMasEdc

            ' TotalSet = True reads every mask. MontaSet positions on the first record, LeProximo
            ' advances, and the loop ends when Retorno is no longer 0.
            .TotalSet = True
            .MontaSet()
            ' Data rows start at 1 because row 0 holds the headers.
            Dim ll_numrow As Short = 1

            Do While .Retorno = 0

                grCot.Row = ll_numrow

                grCot.Col = 0 : grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter : grCot.Text = CStr(.NroCampo)
                grCot.Col = 1 : grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter : grCot.Text = .DenominacaoCampo
                grCot.Col = 2 : grCot.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter : grCot.Text = .CampoDesemp
                grCot.Col = 3 : grCot.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter : grCot.Text = .Edicao

                ll_numrow = ll_numrow + 1
                ' Keeps one spare row ahead. For example, with 10 rows, writing row 9 makes the
                ' counter 10, which is past the last index 9, so Rows becomes 11 for the next
                ' record.
                If ll_numrow > (grCot.Rows - 1) Then
                    grCot.Rows = ll_numrow + 1
                End If

                .LeProximo()

                ' Lets the form process pending events, including clicks, while a long list is
                ' filled.
                VBLibrary.VB6Methods.DoEvents6()

            Loop
        End With

LbSai:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume LbSai

    End Sub

    ''' <summary>
    ''' Loads one record (TotalSet = False) keyed by txNroCampo and lsAbrangencia into the detail
    ''' tab, then locks the scope options to match the stored scope.
    ''' </summary>
    Private Sub sBuscaMascara()


        On Error GoTo trata_erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass


        With cbCmpEdicao
            ' Selects the combo item by number, so "0012" gives ListIndex 11. Non-numeric text
            ' raises an error that goes to trata_erro.
            .ListIndex = CDbl(txNroCampo.Text) - 1
        End With

        With oMasEdc
            .TotalSet = False

            .NroCampo = txNroCampo.Text
            .CampoDesemp = lsAbrangencia

            .MontaSet()
            If .Retorno = 0 Then
                txDenom.Text = .DenominacaoCampo
                txMascara.Text = .Edicao
                lsMascEdMask = .EdicaoMask
                lsMascEdFormat = .EdicaoFormat
                ' A global record allows only the global option. Any other scope keeps only the
                ' scoped option and shows its value in Label2.
                If .CampoDesemp = "global" Then
                    opAbrang(0).Enabled = True
                    opAbrang(0).Value = True
                    opAbrang(1).Enabled = False
                    Label2.Caption = ""
                Else
                    opAbrang(1).Enabled = True
                    opAbrang(1).Value = True
                    opAbrang(0).Enabled = False
                    Label2.Enabled = True
                    Label2.Caption = .CampoDesemp
                End If
            End If

        End With

LbSai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Busca Máscara")
        Resume LbSai

    End Sub

    ''' <summary>
    ''' Walks the trimmed mask one character at a time, building lsMascEdMask and lsMascEdFormat in
    ''' parallel. N and D become "#", L and E become "?", and A and F become "A" (or "&amp;" under
    ''' the customer condition), each adding "@" to the format. A character directly after a
    ''' backslash is copied literally to both strings. For example, "NN\-N" gives mask "##\-#" and
    ''' format "@@\-@".
    ''' </summary>
    Private Function fConvMascara() As Short

        On Error GoTo trata_erro

        Dim ls_cmp_mascara As String
        Dim liTamMscr As Short
        Dim liContaMscr As Short
        Dim lsCaracteresMascara As String

        ls_cmp_mascara = Trim(txMascara.Text)
        liTamMscr = VBLibrary.VB6Methods.Len6(ls_cmp_mascara)
        liContaMscr = 1
        ' Starts at 1 so that every early Exit Function reports an invalid mask to SALVA.
        fConvMascara = 1

        ' Both strings are rebuilt from scratch, so values left by sBuscaMascara never survive a
        ' save.
        lsMascEdMask = ""
        lsMascEdFormat = ""

        Do While liContaMscr <= liTamMscr

            lsCaracteresMascara = Mid(ls_cmp_mascara, liContaMscr, 1)

            Select Case lsCaracteresMascara
                Case "N", "D"
                    If liContaMscr > 1 Then
                        ' The escape test looks only at the immediately preceding character.
                        If Mid(ls_cmp_mascara, liContaMscr - 1, 1) = "\" Then
                            lsMascEdMask = lsMascEdMask & Mid(ls_cmp_mascara, liContaMscr, 1)
                            lsMascEdFormat = lsMascEdFormat & Mid(ls_cmp_mascara, liContaMscr, 1)
                        Else
                            lsMascEdMask = lsMascEdMask & "#"
                            lsMascEdFormat = lsMascEdFormat & "@"
                        End If
                    Else
                        lsMascEdMask = lsMascEdMask & "#"
                        lsMascEdFormat = lsMascEdFormat & "@"
                    End If

                Case "L", "E"
                    If liContaMscr > 1 Then
                        If Mid(ls_cmp_mascara, liContaMscr - 1, 1) = "\" Then
                            lsMascEdMask = lsMascEdMask & Mid(ls_cmp_mascara, liContaMscr, 1)
                            lsMascEdFormat = lsMascEdFormat & Mid(ls_cmp_mascara, liContaMscr, 1)
                        Else
                            lsMascEdMask = lsMascEdMask & "?"
                            lsMascEdFormat = lsMascEdFormat & "@"
                        End If
                    Else
                        lsMascEdMask = lsMascEdMask & "?"
                        lsMascEdFormat = lsMascEdFormat & "@"
                    End If

                Case "A", "F"
                    If liContaMscr > 1 Then
                        If Mid(ls_cmp_mascara, liContaMscr - 1, 1) = "\" Then
                            lsMascEdMask = lsMascEdMask & Mid(ls_cmp_mascara, liContaMscr, 1)
                            lsMascEdFormat = lsMascEdFormat & Mid(ls_cmp_mascara, liContaMscr, 1)
                        Else
                            ' For custom ID "CST0038" and fields 16 to 18, an A or F placeholder
                            ' becomes "&" instead of "A". The format gets "@" in both cases.
                            If CR77LibLogin.HSIS.CustomID = "CST0038" And (Val(Me.txNroCampo.Text) = 16 Or Val(Me.txNroCampo.Text) = 17 Or Val(Me.txNroCampo.Text) = 18) Then
                                lsMascEdMask = lsMascEdMask & "&"
                            Else
                                lsMascEdMask = lsMascEdMask & "A"
                            End If
                            lsMascEdFormat = lsMascEdFormat & "@"
                        End If
                    Else
                        If CR77LibLogin.HSIS.CustomID = "CST0038" And (Val(Me.txNroCampo.Text) = 16 Or Val(Me.txNroCampo.Text) = 17 Or Val(Me.txNroCampo.Text) = 18) Then
                            lsMascEdMask = lsMascEdMask & "&"
                        Else
                            lsMascEdMask = lsMascEdMask & "A"
                        End If
                        lsMascEdFormat = lsMascEdFormat & "@"
                    End If

                ' A backslash is kept in both strings as the escape marker. One at position 1, or
                ' directly after another backslash, is rejected.
                Case "\"
                    If liContaMscr > 1 Then
                        If Mid(ls_cmp_mascara, liContaMscr - 1, 1) = "\" Then
                            oErr.CR_Msg(24, 64, "Crítica")
                            Exit Function
                        Else
                            lsMascEdMask = lsMascEdMask & "\"
                            lsMascEdFormat = lsMascEdFormat & "\"
                        End If
                    Else
                        oErr.CR_Msg(24, 64, "Crítica")
                        Exit Function
                    End If

                ' A space is accepted only when escaped.
                Case " "
                    If liContaMscr > 1 Then
                        If Mid(ls_cmp_mascara, liContaMscr - 1, 1) = "\" Then
                            lsMascEdMask = lsMascEdMask & Mid(ls_cmp_mascara, liContaMscr, 1)
                            lsMascEdFormat = lsMascEdFormat & Mid(ls_cmp_mascara, liContaMscr, 1)
                        Else
                            oErr.CR_Msg(24, 64, "Crítica")
                            Exit Function
                        End If
                    Else
                        oErr.CR_Msg(24, 64, "Crítica")
                        Exit Function
                    End If

                ' Any other character must be escaped, except at position 1, where it is copied
                ' as-is. So "-NN" passes but "N-N" is rejected.
                Case Else
                    If liContaMscr > 1 Then
                        If Mid(ls_cmp_mascara, liContaMscr - 1, 1) = "\" Then
                            lsMascEdMask = lsMascEdMask & Mid(ls_cmp_mascara, liContaMscr, 1)
                            lsMascEdFormat = lsMascEdFormat & Mid(ls_cmp_mascara, liContaMscr, 1)
                        Else
                            oErr.CR_Msg(24, 64, "Crítica")
                            Exit Function
                        End If
                    Else
                        lsMascEdMask = lsMascEdMask & Mid(ls_cmp_mascara, liContaMscr, 1)
                        lsMascEdFormat = lsMascEdFormat & Mid(ls_cmp_mascara, liContaMscr, 1)
                    End If


            End Select

            liContaMscr = liContaMscr + 1

        Loop

        ' Reached only when every character was accepted. An empty mask would also give 0, but
        ' SALVA rejects it before calling this function.
        fConvMascara = 0

LbSai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Function

trata_erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Converte Máscara", 0)
        ' Returning -1 separates a runtime failure from an invalid mask, so SALVA neither
        ' refocuses nor saves.
        fConvMascara = -1
        Resume LbSai

    End Function

    ''' <summary>
    ''' Resets only the mask and scope controls. txNroCampo and txDenom keep their values, so INCLUI
    ''' starts from the last selected field.
    ''' </summary>
    Private Sub sLimpaTela()

        lfLoading = True
        Me.cbCmpEdicao.Enabled = False
        Me.frAbrang.Enabled = False
        Me.opAbrang(0).Enabled = True
        Me.txMascara.Text = ""
        Me.opAbrang(0).Value = True
        lfLoading = False

    End Sub

    Private Sub opAbrang_Click(ByRef Index As Short)

        ' The global option always sets scope "global". The other option opens the picklist only
        ' in insert mode. In edit mode the scope read by sBuscaMascara is kept.
        If Me.opAbrang(0).Value Then
            lsAbrangencia = "global"
            Me.Label2.Caption = ""
            Exit Sub
        End If
        If liModoEdicao = 1 Then
            ' The scope is cleared until the picklist reports a choice through PL1_Change, so
            ' closing the picklist without a choice leaves it empty.
            lsAbrangencia = ""
            PL1.Tipo = CRPLst80.crEnumTipoPickList.plBanco
            PL1.Titulo = "Banco/Agências"
            PL1.Campo1 = "bcoCodBancoAgencia"
            PL1.Campo2 = "bcoNomeBanco"
            PL1.Sql = "BANCO_AGENCIA"
            PL1.SqlOrdCod = "ORDER BY bcoCodBancoAgencia ASC"
            PL1.Ativa()
        End If


    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' On a successful pick, Retorno1 becomes both the displayed label and the scope that SALVA
        ' stores.
        If Status Then
            Label2.Caption = PL1.Retorno1
            Me.lsAbrangencia = Me.Label2.Caption
        End If
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    End Sub

    Private Sub txMascara_Change() Handles txMascara.Change

        ' Any mask change outside sLimpaTela switches the toolbar state. When EDITA loads a
        ' record, the bar it sets right after sBuscaMascara replaces this one.
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2221102")
        End If

    End Sub
End Class
