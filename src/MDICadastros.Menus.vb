' Handles the menu, toolbar, timer and window events of the registration MDI form. Each menu
' handler receives a control-array index, hides picSelEmp and shows a wait cursor. It then opens
' the matching form and sends any error to oErr under a section title. The timer measures idle
' seconds and the time-of-day restriction to lock the module, and on later ticks it tries an
' internal login to unlock it. Toolbar keys reuse the menu handlers with fixed indices, and the
' Shown event warns about dismissed approvers who still have pending approvals.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class MDICadastros
	Inherits VBLibrary.VB6MdiForm

    ''' <summary>
    ''' Index is the position of the clicked item in the menu array. Indices not listed, such as 8
    ''' or 12, match no case and only reset the cursor. Every early Exit Sub restores the default
    ''' cursor itself, because it skips the reset at the end.
    ''' </summary>
    Private Sub mnuCadOpc_Click(ByRef Index As Short)

        On Error GoTo TrataErro

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.picSelEmp.Visible = False

        Select Case Index
            Case 1 'Bancos
                f77BancoCadastro.Show()
            Case 2 'Cargos
                ' Load6 loads the form before Exibe is called. The forms opened this way (cargos,
                ' município, servidor, email) all follow this load-then-Exibe order.
                VBLibrary.VB6Methods.Load6(f77CadChefiaWeb)
                f77CadChefiaWeb.Exibe(False)
            Case 3 'Chefias (Estrutura Hierárquica)
                ' The structured hierarchy form is chosen when the first seven characters of
                ' HSIS.CustomID equal "CST0004" or when P_Opcoes.CadChefiaEstruturado is set.
                ' Otherwise the older form opens. AlterouEstrutura is set to True before Show.
                If VB.Left(HSIS.CustomID, 7) = "CST0004" Or P_Opcoes.CadChefiaEstruturado Then
                    f77ChefiasEstrutHierarquicaNew.AlterouEstrutura = True
                    f77ChefiasEstrutHierarquicaNew.Show()
                Else
                    f77ChefiasEstrutHierarquica.Show()
                End If
            Case 4 'Centro de Custos
                f77CentroCustoCadastro.Show()
            Case 5 'Centro de Resultados
                f77CentroResultadoCadastro.Show()
            Case 6 'Empresas
                f77Empresas.Show()
            Case 7 'Fornecedores
                f77FornecedorCadastro.Show()
            Case 9 'Indicadores Econômicos
                f77IndicEconCadastro.Show()
            Case 10 'Lotacões
                f77LotacaoCadastro.Show()
            Case 11 'Área
                f77AreaCadastro.Show()
            Case 13 'Projetos
                f77CadProjeto.Show()
            Case 14 'Atividades do Projeto
                f77CadProjetoAtiv.Show()
            Case 15 'Time de Projeto
                f77CadProjetoTime.Show()
            Case 17 'Sindicatos
                ' The union form opens only if both required columns exist. For each missing
                ' column, a critical message names the update service to run and the handler
                ' returns with the cursor restored.
                If Not oModObj.CR_f77ExisteColunaTabela("SINDICATO", "sinEstabilDirSindic") Then
                    MsgBox("Por favor, execute o serviço de atualização 704", vbCritical + vbOKOnly, "Crítica")
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
                If Not oModObj.CR_f77ExisteColunaTabela("SINDICATO_PARAM_GERAIS", "spgParametro") Then
                    MsgBox("Por favor, execute o serviço de atualização 716", vbCritical + vbOKOnly, "Crítica")
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
                f77SindicatoNew.Show()
            Case 19 'Ação de Capacitação
                f77CACadastroHeader.Show()
            Case 21 'Relação de Documentos x Usuários
                f77RelDocUsuario.Show()
            Case 25 'Municipio
                VBLibrary.VB6Methods.Load6(f77CadMunicipio)
                f77CadMunicipio.Exibe()
            Case 27 'Cliente (Máscara)
                f77MascaraEdicaoCadastro.Show()
            Case 29 'Cadastro de Servidor
                VBLibrary.VB6Methods.Load6(f77CadServidor)
                f77CadServidor.Exibe()
            Case 30 'Email Corporativo
                VBLibrary.VB6Methods.Load6(f77CadEmailCorpor)
                f77CadEmailCorpor.Exibe()
            Case 31 'Cadastro de Email
                VBLibrary.VB6Methods.Load6(f77CadCadastroEmail)
                f77CadCadastroEmail.Exibe()
            Case 33
                CadGer.f77CadDisciplina.Show()
            Case 35 'Linha de Negocio
                CadGer.F77LinhaNegocio.Show()
            Case 36 'Linha de Negocio
                CadGer.f77CadProjetoLinNeg.Show()
            Case 37 'Linha de Negocio x Projeto
                CadGer.F77LinhaNegocioxProj.Show()
            Case 41 'Unidade de Negocio
                CadGer.F77CadUnidadeNegocio.Show()
            Case 43 'Cadastro Longo Prazo
                ' The first check passes "*" as the column for SIS_CONTROLE_SERVICO. If it fails,
                ' the message asks for both services and control falls through to the normal
                ' cursor reset. If it passes, CR_f77ExecutouServico("7770", 620) must also return
                ' True before the form opens.
                If oModObj.CR_f77ExisteColunaTabela("SIS_CONTROLE_SERVICO", "*") Then
                    If Not oModObj.CR_f77ExecutouServico("7770", 620) Then
                        MsgBox("Para utilizar esta funcionalidade, por favor, rodar o serviço 620", vbCritical + vbOKOnly, "Crítica")
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                    CadGer.F77CadLOT_SDT_MO.Show()
                Else
                    MsgBox("Para utilizar esta funcionalidade, por favor, rodar os serviços 608 e 620", vbCritical + vbOKOnly, "Crítica")
                End If
            Case 45 'Cadastro de Branch
                CadGer.f77CadBranch.Show()
            Case 46 'Cadastro de Contrato (Valores LP)
                CadGer.f77CadContratoGPS.Show()
            Case 47
                CadGer.f77CadNiveisAprovacao.Show()
            Case 49
                CadGer.frmCadDePara.Show()
        End Select

        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
' Reports the error under the title "Cadastros" and restores the cursor, which would otherwise
' stay as the wait cursor after a failed Show.
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Cadastros")
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same pattern for the internship menu: index 0 opens teaching institutions and
    ''' index 1 opens integration agents. Errors are titled "Estágio".
    ''' </summary>
    Private Sub mnuCadOpcEstagio_Click(ByRef Index As Short)

        On Error GoTo TrataErro

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.picSelEmp.Visible = False

        Select Case Index
            Case 0 'Instituição de Ensino
                f77InstEnsino.Show()
            Case 1 'Agente de Integração
                f77AgenteIntegracao.Show()
        End Select

        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Estágio")
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Has no error trap and does not change the cursor. It passes the module number and the Tag of
    ''' the clicked array item to CR_s77ExecutaCustomizacao, so the Tag selects the customization.
    ''' </summary>
    Private Sub mnuCustomOpc_Click(ByRef Index As Short)
        picSelEmp.Visible = False
        CR_s77ExecutaCustomizacao(HSIS.NroModulo, mnuCustomOpc(Index).Tag)
    End Sub

    ''' <summary>
    ''' Index 0 opens the collaborator document parameters and index 1 opens the document
    ''' registration. Other indices do nothing.
    ''' </summary>
    Private Sub mnuDocColOpc_Click(ByRef Index As Short)

        On Error GoTo TrataErro

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.picSelEmp.Visible = False

        Select Case Index
            Case 0 'Parâmetros
                f77DocColabParametros.Show()
            Case 1 'Documentos
                f77DocColabCadastro.Show()
        End Select

        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Estrutura Documentos Colaborador")
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets each step run even if an earlier one fails. Options are reloaded
    ''' after the dialog so that P_Opcoes reflects any change before the lotação check.
    ''' </summary>
    Private Sub mnuOpcoes_Click() Handles mnuOpcoes.Click

        Dim iQtdeQuebra As Short

        On Error Resume Next

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        With oOpcMgr
            .CR_MostraTitulo = HSIS.MostraTituloTBar
            Select Case .CR_Exibe()
            End Select
        End With
        P_sCarregaOpcoes()

        ' A break count of 0 means no lotação levels exist. The basic structure is created only in
        ' that case, and only when the lotação code is not structured.
        iQtdeQuebra = oModObj.CR_f76LotacaoNroQuebras()
        If iQtdeQuebra = 0 Then
            If Not P_Opcoes.CodLotEstruturado Then
                oModObj.CR_f76LotacaoIncluiEstrutBasica()
            End If
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuParESocialOpc_Click(ByRef Index As Short)
    End Sub

    ''' <summary>
    ''' Index 0 opens global parameters, 1 opens company parameters and 2 opens branch parameters.
    ''' </summary>
    Private Sub mnuParOpc_Click(ByRef Index As Short)

        On Error GoTo TrataErro

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.picSelEmp.Visible = False

        Select Case Index
            Case 0 'Global
                f77ParametroGlobal.Show()
            Case 1 'Empresa
                f77ParametroEmpresa.Show()
            Case 2 'Filial
                f77ParametroFilial.Show()
        End Select

        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Parâmetros")
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Index is ignored, so every report menu item opens the same special-report dialog.
    ''' </summary>
    Private Sub mnuRelOpc_Click(ByRef Index As Short)

        On Error Resume Next

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.picSelEmp.Visible = False

        f77DlgRelatEspecial.Show()

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs on each tick while the module is unlocked, deciding whether to lock it. Once locked,
    ''' the locking block is skipped and every tick goes straight to the unlock attempt further
    ''' down.
    ''' </summary>
    Private Sub Timer1_Timer() Handles Timer1.Timer
        Dim li As LASTINPUTINFO
        Dim lTick As Integer
        Dim X As VBLibrary.VB6Form
        Dim proid As CRLgnMgr80.CRPerfil

        ' cbSize must hold the structure size before GetLastInputInfo is called, as that Win32
        ' call requires.
        li.cbSize = VBLibrary.VB6Methods.Len6(li)
        GetLastInputInfo(li)
        ' Converts the milliseconds since the last input into whole seconds. For example, a tick
        ' count of 500000 and a dwTime of 380000 give 120.
        lTick = VB.FormatNumber((GetTickCount - li.dwTime) / 1000, 0)

        If Not I_ModBloqInatRestAcesso Then
            I_TempoAnterior = lTick
            ' Users at level 0 skip the time-of-day check and fall into the inactivity-only
            ' branch. Entering a restricted period locks the module at once, whatever the idle
            ' time.
            If I_RestricaoHorario = 1 And HSIS.UsrNivel <> 0 Then  'Só controla se tem restrição de horário e o usuário NÃO for admin-Global (nível=0)
                If Not oModObj.CR_f77VerificaRestrHorario(HSIS.UsrNome, I_ProcGeracaoAtivo) Then
                    If I_TempoMaxInatividade > 0 Then  'Verifica se o parâmetro de inatividade foi setado
                        stBar_Panel5.Text = "Tempo inativo: " & lTick & "s"
                        ' I_TempoMaxInatividade is in minutes. With a value of 2 the limit is 120
                        ' seconds: an idle time of 119 returns, while 120 locks. A value of 0
                        ' disables the inactivity lock.
                        If lTick < I_TempoMaxInatividade * 60 Then
                            Exit Sub
                        Else
                            oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    oAudit.CR_Registra("Módulo bloqueado por entrada em horário restrito")
                End If
            Else 'Não tem restrição de horário
                'Verifica se o parâmetro de inatividade foi setado
                If I_TempoMaxInatividade > 0 Then
                    stBar_Panel5.Text = "Tempo inativo: " & lTick & "s"

                    If lTick < I_TempoMaxInatividade * 60 Then
                        Exit Sub
                    Else
                        oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                    End If
                Else
                    Exit Sub
                End If
            End If

            ' Lock sequence: it sets the flag so later ticks skip this block, disables file menu
            ' items 0, 2, 3, 4 and 6 and the EMPRESA button, and marks the status bar.
            FMDI.Timer1.Interval = 1000
            I_ModBloqInatRestAcesso = True
            sSetStatus(False)
            FMDI.mnuArqOpc(0).Enabled = False
            FMDI.mnuArqOpc(2).Enabled = False
            FMDI.mnuArqOpc(3).Enabled = False
            FMDI.mnuArqOpc(4).Enabled = False
            FMDI.mnuArqOpc(6).Enabled = False
            Me.picSelEmp.Visible = False
            Me.Toolbar.Buttons("EMPRESA").Enabled = False
            stBar.Panels(3).Text = "BLOQUEADO"

            ' Disables every visible form except this MDI form, leaving the MDI form usable for
            ' the unlock login.
            For Each X In Forms6
                If X.Visible And X.Name <> Me.Name Then
                    X.Enabled = False
                End If
            Next
        End If

        ' While I_ProcGeracaoAtivo is positive and no input has arrived since I_TempoAnterior was
        ' stored, the login is not attempted. This means the idle count has not dropped below the
        ' stored value.
        If I_ProcGeracaoAtivo > 0 And lTick >= I_TempoAnterior Then
            Exit Sub
        End If

        ' A Nothing result or an empty user ID leaves the module locked, and the login is tried
        ' again on the next tick.
        proid = oLogin.CR_LoginInternoFlexivel(HSIS.UsrNome)
        If Not proid Is Nothing Then
            If proid.CR_UserID <> "" Then
                HSIS.UsrNivel = proid.CR_UserNivel
                HSIS.UsrNome = proid.CR_UserID
                HSIS.UsrNomeNivel = proid.CR_UserNomeNivel
                HSIS.UsrPrivilegioNivel = proid.CR_UserPrivilegioNivel
                oAudit.CR_aUserID = UCase(HSIS.UsrNome)
                ' Enables the status first, then P_fVerificaAcesso may turn it off again for the
                ' newly logged-in user.
                sSetStatus(True)
                If Not P_fVerificaAcesso() Then
                    sSetStatus(False)
                End If
                FMDI.mnuArqOpc(0).Enabled = True
                FMDI.mnuArqOpc(3).Enabled = True
                FMDI.mnuArqOpc(2).Enabled = True
                FMDI.mnuArqOpc(4).Enabled = True
                FMDI.mnuArqOpc(6).Enabled = True
                stBar.Panels(3).Text = "ATIVO"

                ' Re-enables every disabled form in Forms6, not just the ones the lock disabled.
                For Each X In Forms6
                    If X.Enabled = False Then
                        X.Enabled = True
                    End If
                Next

                I_ModBloqInatRestAcesso = False
                FMDI.Timer1.Interval = 1000
                ' Storing the current idle time makes the check above compare later ticks against
                ' this unlock moment.
                I_TempoAnterior = lTick

                oAudit.CR_Registra("Módulo desbloqueado")

                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keys reuse the menu handlers by index. BANCO, CADEMPRESA, LOTACAO, CCUSTO and FORNECEDOR
    ''' must stay in step with cases 1, 6, 10, 4 and 7 of mnuCadOpc_Click.
    ''' </summary>
    Private Sub Toolbar_ButtonClick(ByVal Button As VBLibrary.VB6Button) Handles Toolbar.ButtonClick

        Select Case Button.Key
            Case "SAI"
                mnuArqOpc_click(6)
            Case "EMPRESA"
                mnuArqOpc_click(0)
            Case "CALENDAR"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' The date chosen in the calendar is stored in I_dArgRet.
                I_dArgRet = oCalend.CR_GetData("")
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case "CALC"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Starts the Windows calculator only when CR_f76Executando reports that none is
                ' already running.
                If Not CR_f76Executando("Calculadora") Then
                    Call Shell("calc.exe", VB.AppWinStyle.NormalFocus)
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case "AJUDA"
                mnuAjuOpc_Click(0)
            Case "BANCO"
                mnuCadOpc_Click(1)
            Case "CADEMPRESA" 'EMPRESA
                mnuCadOpc_Click(6)
            Case "LOTACAO"
                mnuCadOpc_Click(10)
            Case "CCUSTO"
                mnuCadOpc_Click(4)
            Case "FORNECEDOR"
                mnuCadOpc_Click(7)
            Case "GRAVATELA"
                sAbreGravador()
        End Select

    End Sub

    Private Sub MDICadastros_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        GetPosMonitor()
    End Sub

    ''' <summary>
    ''' Besides updating the monitor index, a resize reapplies the background image for the current
    ''' CustomID.
    ''' </summary>
    Private Sub MDICadastros_Resize() Handles Me.Resize

        GetPosMonitor()
        CR_s76SetaImgFundo(HSIS.CustomID)

    End Sub

    ''' <summary>
    ''' With two or more screens, the monitor index is 1 when the form's horizontal centre lies
    ''' beyond the width of screen 0. For example, X = 1500 and width = 1000 give a centre of 2000,
    ''' which is past 1920, so the index is 1. With one screen the index is always 0.
    ''' </summary>
    Private Sub GetPosMonitor()

        If Screen.AllScreens.Count >= 2 Then
            If Me.Location.X + (Me.Size.Width \ 2) > Screen.AllScreens(0).Bounds.Width Then
                FMDINroTela = 1
            Else
                FMDINroTela = 0
            End If
        Else
            FMDINroTela = 0
        End If

    End Sub

    Private Sub MDICadastros_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Dim tmpLista As List(Of Integer)

        tmpLista = fRelacaoAprovadoresDemitidosComPend()

        ' The warning appears only when at least one approver code was returned. An error inside
        ' the query yields an empty or partial list.
        If tmpLista.Count > 0 Then
            MessageBox.Show("Existem aprovadores demitidos vinculados em rotinas do fluxo! É necessário substituir os aprovadores para manter as pendências em funcionamento. " + vbNewLine + vbNewLine +
                   "Acesse o cadastro de Níveis de aprovação (Portal) e clique no botão 'Inconsistências' para visualizar e ajustar.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub


    ''' <summary>
    ''' Returns the distinct approver person codes in ascending order. Each code has a pending
    ''' approval (null DATAAPROV) and a matching MATRICULA_EXTERNA row whose last situation is '3'.
    ''' </summary>
    Private Function fRelacaoAprovadoresDemitidosComPend() As List(Of Integer)

        Dim ssql As String = ""
        Dim tmpRec As ADODB.Recordset = Nothing
        Dim tmpLista As List(Of Integer)

        tmpLista = New List(Of Integer)

        Try
            ssql = " SELECT DISTINCT CODPESSOAAPROV FROM WEB_APROVACAO_STATUS INNER JOIN MATRICULA_EXTERNA ON MTECODPESSOA = CODPESSOAAPROV "
            ssql += " WHERE DATAAPROV IS NULL AND MTEULTSITUACAO = '3' ORDER BY CODPESSOAAPROV ASC"

            tmpRec = HSIS.BDConexao.Execute(ssql, , 0)

            Do While Not tmpRec.EOF
                tmpLista.Add(CInt(tmpRec.Fields("CodPessoaAprov").Value))
                tmpRec.MoveNext()
            Loop

        Catch e As Exception
            ' Errors are shown through oErr instead of being thrown, so callers always receive a
            ' list.
            oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "fRelacaoAprovadoresDemitidosComPend", 0)
        Finally
            ' The recordset is closed only if it was created and is still open, which covers a
            ' failure before or during Execute.
            If tmpRec IsNot Nothing AndAlso tmpRec.State = ADODB.ObjectStateEnum.adStateOpen Then
                tmpRec.Close()
            End If
        End Try

        Return tmpLista

    End Function

End Class
