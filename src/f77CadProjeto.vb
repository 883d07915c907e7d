' Maintains the project register: a grid lists the projects, a toolbar drives insert, edit, delete
' and save through the shared oProj object, and a text-file import adds or updates projects in
' bulk. A grid click puts the chosen code in sCodProjeto, and Edit and Delete do nothing until it
' is set; iModoEdicao carries the insert or update choice from the toolbar into Save. Code that
' fills the edit fields raises fLoading, so only user edits enable Save and Cancel. After a save
' or an import the Cancel button is clicked in code, which clears the edit frame and rebuilds the
' grid.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class f77CadProjeto
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Single data object reused for listing, reading, saving, deleting and importing, so each use
	''' sets CodProjeto and its other properties again before calling it.
	''' </summary>
	Dim oProj As New o77CadProjeto
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	''' <summary>
	''' Created fresh in each import and set to Nothing when that import ends.
	''' </summary>
	Dim oResumo As CRResMgr80.CRGerenciadorResumos
	
	''' <summary>
	''' 0 when nothing is being edited, 1 for an insert and 2 for an update; it is passed straight
	''' to oProj.Salva.
	''' </summary>
	Dim iModoEdicao As Short
	''' <summary>
	''' True while code fills or clears the edit fields, so their change events leave the toolbar
	''' alone.
	''' </summary>
	Dim fLoading As Boolean
	
	''' <summary>
	''' Code of the project picked in the grid; empty means no selection.
	''' </summary>
	Dim sCodProjeto As String = ""
	Dim lsUsrPrivInd As String = ""


    ''' <summary>
    ''' Delete only goes ahead if no person is linked to the project; the link table checked depends
    ''' on P_TipoRateioProjeto (1, 2, or any other value).
    ''' </summary>
    Private Function fExcluiProjeto() As Boolean

        Dim sSQL As String = ""
        fExcluiProjeto = False

        If CadGer.P_CAD.P_TipoRateioProjeto = 1 Then
            sSQL = "SELECT pjpCodPessoa FROM PROJETO_PESSOA_ATIV WHERE"
            ' Quotes in the code are doubled so the value stays inside the SQL string literal.
            sSQL = sSQL & " pjpCodProjeto='" & Replace(sCodProjeto, "'", "''") & "'"
        ElseIf CadGer.P_CAD.P_TipoRateioProjeto = 2 Then
            sSQL = "SELECT pjpCodPessoa FROM PROJETO_PESSOA_ATIV_LOTAC WHERE"
            sSQL = sSQL & " pjpCodProjeto='" & Replace(sCodProjeto, "'", "''") & "'"
        Else
            sSQL = "SELECT pjpCodPessoa FROM PROJETO_PESSOA WHERE"
            sSQL = sSQL & " pjpCodProjeto='" & Replace(sCodProjeto, "'", "''") & "'"
        End If

        ' If the code is found linked, the function leaves before asking for confirmation.
        If CR77Lib.oModObj.CR_fNaoPodeExcluir(sSQL, "Vinculação") Then Exit Function


        If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
            ' The local handler starts only after confirmation; an error raised earlier goes up to
            ' the caller, whose Trata_Erros shows it.
            On Error GoTo ErrorHandler
            Me.MousePointer = 11
            With oProj
                .CodProjeto = sCodProjeto
                .Exclui()
                If .Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Cad. Projetos/Exclui: " & sCodProjeto)
                    smostragrid()
                End If
            End With
            Me.MousePointer = 0
        End If
Fim:
        Me.MousePointer = 0

        Exit Function
ErrorHandler:
        fExcluiProjeto = False
        Resume Fim

    End Function


    ''' <summary>
    ''' Marks the form dirty on a user click, but not when sBuscaProjeto or sSetTelaOperacao sets
    ''' the box.
    ''' </summary>
    Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click
        If fLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBNormal)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar, CRToolBar80.crEnumTBBotaoStatus.crTBNormal)
        End If
    End Sub

    ''' <summary>
    ''' The toolbar of the projects (hooked in New). INCLUI and EDITA open the edit frame, SALVA
    ''' writes it through oProj (iModoEdicao 1 inserts, 2 updates), EXCLUI goes through
    ''' fExcluiProjeto, CANCELA clears the frame and lists the projects again.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)

        On Error GoTo Trata_Erros

        ' Every case that does not Exit Sub falls through to Sai_Rotina, which restores the mouse
        ' pointer.
        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivIncluir, 0) Then Exit Sub
                ' OFF first clears any half-edited values, then ON reopens the frame with the new
                ' caption.
                sSetTelaOperacao("OFF", "")
                sSetTelaOperacao("ON", "Inclusão")
                sCodProjeto = ""
                iModoEdicao = 1
                txCodProjeto.Enabled = True
                txCodProjeto.SetFocus()
                CRTBAR1.CR_SetBarra("2222101")

            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) Then Exit Sub
                ' A grid row must have been picked first; grCot_Click and grCot_DblClick set
                ' sCodProjeto.
                If sCodProjeto = "" Then Exit Sub
                sSetTelaOperacao("ON", "Edição")
                iModoEdicao = 2
                ' Fills the frame from the database and locks the code field, so an update cannot
                ' change the key.
                sBuscaProjeto()
                txDenominacao.SetFocus()
                CRTBAR1.CR_SetBarra("2222101")

            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub
                If sCodProjeto = "" Then Exit Sub
                fExcluiProjeto()

            Case "SALVA"
                If Trim(txCodProjeto.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                    txCodProjeto.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenominacao.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                    txDenominacao.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oProj
                    .CodProjeto = Trim(txCodProjeto.Text)
                    .Denominacao = Trim(txDenominacao.Text)
                    ' The box is named for disabled, and smostragrid shows "Sim" for 0: a checked
                    ' box stores 1 and the grid then shows "Não".
                    .Habilitado = chkDesabilitada.Value
                    ' A new project starts with no reserve; an edited one keeps what sBuscaProjeto read.
                    If iModoEdicao = 1 Then .Reserva = ""
                    .Salva(iModoEdicao)
                    ' 15 (code already there) and 45 (code gone) are shown as messages.
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Cad. Projetos/" & If(iModoEdicao = 1, "Inclui: ", "Edita: ") & .CodProjeto)
                        ' Clicking Cancel in code runs the CANCELA case, which resets the mode,
                        ' clears the frame and rebuilds the grid. A Retorno of 1 or 2 shows no
                        ' message and leaves the frame open.
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
                    End If
                End With

            Case "CANCELA"
                iModoEdicao = 0
                sCodProjeto = ""
                sSetTelaOperacao("OFF", "")
                txCodProjeto.Enabled = True
                smostragrid()

            Case "IMPRIME"
                ' No report of the projects is named by the files: only the privilege is checked.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub

        End Select

Sai_Rotina:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erros:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_Rotina
    End Sub

	Private Sub CmdBusca_Click() Handles CmdBusca.Click
		
		On Error GoTo ErrorHandler
        Dim iErro As Short
		
		With CR77LibConfig.oCmdDialog
			' With CancelError set, closing the dialog raises an error instead of returning an
			' empty name.
			.CancelError = True
			.DialogTitle = "Selecione o arquivo de origem"
			.Filter = "*.TXT | *.TXT"
            .InitDir = CR77LibLogin.HSIS.DiretorioTemp
			' Action 1 shows the common dialog's Open box.
			.Action = 1
			
			TxCaminho.Text = UCase(.FileName)
		End With
		
Fim:
		Exit Sub
ErrorHandler: 
		' 32755 is the common dialog's cancel error, so a cancel just ends the sub.
		If Err.Number = 32755 Then
			Resume Fim
		End If
		
		iErro = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Sub: CmdBusca_Click")
		' Only when CR_TrataErros returns 5 does execution resume at the next line; any other
		' answer ends the sub.
		If iErro = 5 Then
			Resume Next
		End If
		Resume Fim
		
	End Sub
	
	''' <summary>
	''' Reads the chosen file twice: one pass counts lines so the progress bar can scale, the next
	''' imports each line.
	''' </summary>
	Private Sub CmdImporta_Click() Handles CmdImporta.Click
		
		
		'ABRE O ARQUIVO SELECIONADO PARA A IMPORTAÇÃO

        On Error GoTo ErrorHandler
        Dim iMaxProgr As Integer
        Dim nFile As Short
        Dim iPosProgr As Integer
        Dim delta As Single
		Dim sString As String = ""
		
		Dim Nx_CodProjeto As String = ""
        Dim Nx_Denominacao As String = ""
		Dim Nx_Habilitado As Short
		
        Dim oFile As System.IO.StreamReader

		If Trim(TxCaminho.Text) = "" Then
			CR77Lib.oErr.CR_Msg(11, 64, "Crítica")
			TxCaminho.SetFocus()
			Exit Sub
		End If
		
		
		iMaxProgr = 0
		
		iPosProgr = 0
		
		
		oResumo = New CRResMgr80.CRGerenciadorResumos
		With oResumo
			.CR_DirTemp = CR77LibLogin.HSIS.DiretorioTemp
			.CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crREStxt
			.CR_NomeArquivo = "Import_Projeto"
			.CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
			.CR_Titulo = "Importação dos Projetos"
		End With
		
		nFile = VBLibrary.VB6FileMethods.FreeFile6(0)
		
		VBLibrary.VB6FileMethods.FileOpen6(nFile, TxCaminho.Text, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
		
		Do While Not VBLibrary.VB6FileMethods.EOF6(nFile)
			iMaxProgr = iMaxProgr + 1
			iPosProgr = iPosProgr + 1
			' While counting, the bar position wraps from 100 back to 0, since the total is not
			' known yet.
			If iPosProgr > 100 Then iPosProgr = 0
			sString = VBLibrary.VB6FileMethods.FileLineInput6(nFile)
			
			If CR77Lib.oProgresso.CR_SetProgresso("Contagem de Registros", iPosProgr * 1) Then
			End If
		Loop 
		
		VBLibrary.VB6FileMethods.FileClose6(nFile)
		
		oResumo.CR_GravaTexto("Importador dos Projetos")
		oResumo.CR_GravaTexto("")
		
		delta = 100 / iMaxProgr
		iPosProgr = 0
		

        oFile = My.Computer.FileSystem.OpenTextFileReader(TxCaminho.Text)

        Do While Not oFile.EndOfStream
        sString = oFile.ReadLine()
        iPosProgr = iPosProgr + 1
        CR77Lib.oProgresso.CR_iTituloProcesso = "Importando Projetos -> " & iPosProgr & "/" & iMaxProgr
        If CR77Lib.oProgresso.CR_SetProgresso("", iPosProgr * delta) Then
        End If


        ' A line with a semicolon is read as code;name;flag and needs at least three fields, else
        ' the index error ends the import through ErrorHandler. Without one, columns 1-17 hold the
        ' code, 18-87 the name and 88 the flag.
        If InStr(1, sString, ";") > 0 Then
            Dim p As Integer = 0
            Dim t As String() = sString.Split(";")
            Nx_CodProjeto = t(p) : p = p + 1
            Nx_Denominacao = t(p) : p = p + 1
            ' The flag converts to Short, so a non-numeric value also raises an error and stops
            ' the import.
            Nx_Habilitado = t(p) : p = p + 1
        Else
            Nx_CodProjeto = Trim(VB.Mid(sString, 1, 17))
            Nx_Denominacao = Trim(VB.Mid(sString, 18, 70))
            Nx_Habilitado = Trim(VB.Mid(sString, 88, 1))
        End If

        With oProj
            .CodProjeto = Nx_CodProjeto
            .Denominacao = Nx_Denominacao
            .Habilitado = Nx_Habilitado

            ' New codes are inserted. For existing ones, a checked ChkSubstitui asks before each
            ' update, while an unchecked box updates without asking.
            If Not .BuscaChave Then
                .Salva(1)
                oResumo.CR_GravaTexto("Projeto importado : " & Nx_CodProjeto)
            Else
                If ChkSubstitui.Value = System.Windows.Forms.CheckState.Checked Then
                    If VBLibrary.VB6Methods.MsgBox6("O projeto " & Nx_CodProjeto & " já existe no cadastro, deseja atualiza-lo ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "AVISO") = MsgBoxResult.Yes Then
                        .Salva(2)
                        oResumo.CR_GravaTexto("Projeto Atualizado (Confirmado pelo usuário): " & Nx_CodProjeto)
                    Else
                        oResumo.CR_GravaTexto("Projeto Não Atualizado (Confirmado pelo usuário): " & Nx_CodProjeto)
                        ' Skips the audit entry for a project the user chose not to update.
                        Continue Do
                    End If
                Else
                    .Salva(2)
                    oResumo.CR_GravaTexto("Projeto Atualizado : " & Nx_CodProjeto)
                End If
            End If
            If .Retorno = 0 Then CR77Lib.oAudit.CR_Registra("Cad. Projetos/Edita: " & Nx_CodProjeto)
        End With
        Loop

        oResumo.CR_ExibeResumo(True)

' Reached after success and after an error alike: the reader is closed, progress ended, the grid
' rebuilt and the frame reset. Only the success path shows the summary.
Fim:
        'Fecha o arquivo
        If oFile IsNot Nothing Then
            oFile.Close()
            oFile.Dispose()
        End If
        oResumo = Nothing

        CR77Lib.oProgresso.CR_Termina()
        smostragrid()
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)

        Me.MousePointer = 0

		
        Exit Sub

ErrorHandler:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Importação", 0)
        Resume Fim

	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon

        ' oProj gets the session's connection before smostragrid first uses it.
        oProj.BD = CR77LibLogin.HSIS.BDConexao
        oProj.TipoBanco = CR77LibLogin.HSIS.BDClasse

		'Privilégios do usuário corrente para este objeto
        lsUsrPrivInd = CadGer.P_CAD.P_Priv.CadProjeto
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1222201")

        ' With P_TipoRateioProjeto 0 the form is shorter and the import frame is disabled.
        If P_CAD.P_TipoRateioProjeto = 0 Then
            Me.Height = 7320
            frImportacao.Enabled = False
        Else
            Me.Height = 8925
            frImportacao.Enabled = True
        End If
        Me.Left = 45
        Me.Top = 45


        With grCot
            .Cols = 3
            ' Row 0 is the header; the rest of the rows are sized to fill the grid's height and
            ' are grown by smostragrid when needed.
            .Rows = .Height / 230
            .set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
            .set_ColWidth(0, 1800)
            .set_ColWidth(1, 4400)
            .set_ColWidth(2, 1350)
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = "Habilitado"
        End With
		
		smostragrid()
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		
	End Sub
	
	Private Sub sBuscaProjeto()
		
		' Any error while reading is ignored, leaving the fields as they were.
		On Error Resume Next
        txCodProjeto.Text = sCodProjeto
		txCodProjeto.Enabled = False
		
		fLoading = True
	    With oProj
            .CodProjeto = sCodProjeto
			' smostragrid sets TotalSet True and walks records with LeProximo; here it is False,
			' and only the record's fields are copied, and only when Retorno is 0.
			.TotalSet = False
			.MontaSet()
			If .Retorno = 0 Then
				txDenominacao.Text = .Denominacao
				chkDesabilitada.Value = .Habilitado
			End If
		End With
		fLoading = False
		
	End Sub
	
	' Parametro: pModo - ON/OFF
    Private Sub sSetTelaOperacao(ByVal pModo As String, ByVal pTitulo As String)

        ' Any value other than "ON" takes the clearing branch.
        If pModo = "ON" Then
            frEdicaoCC.Caption = pTitulo
            frEdicaoCC.Enabled = True
        Else
            ' Guards the clears below so their change events do not enable Save and Cancel.
            fLoading = True
            frEdicaoCC.Caption = "<>"
            frEdicaoCC.Enabled = False

            txCodProjeto.Text = ""
            txDenominacao.Text = ""
            chkDesabilitada.Value = System.Windows.Forms.CheckState.Unchecked
            grCot.Col = 0
            grCot.ColSel = 0
            fLoading = False
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = 11
        On Error Resume Next

        oProj = Nothing
        oResumo = Nothing

        Me.MousePointer = 0
    End Sub
	
	Private Sub grCot_Click() Handles grCot.Click
	
	    With grCot
	        .Col = 0
	        ' Clicking a blank filler row below the data drops the selection through Cancel.
	        If Trim(.Text) = "" Then
	            sCodProjeto = ""
	            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
	        Else
	            sCodProjeto = grCot.Text
	            CRTBAR1.CR_SetBarra("2112101")
	            ' Extends the selection to the name column so the whole entry is highlighted.
	            .ColSel = 1
	        End If
        End With
	End Sub
	
	Private Sub smostragrid()
		
		On Error GoTo ErrorHandler
        Dim i As Short
		
		Me.MousePointer = 11
		
		
        With grCot
            ' Dropping to the header row discards the old list before the rows are rebuilt.
            .Rows = 1
            .Rows = .Height / 235
		End With
		
		oProj.TotalSet = True
		oProj.MontaSet()
		
		' Any nonzero Retorno, such as an empty list, leaves the grid blank and sets a different
		' toolbar state.
		If oProj.Retorno Then
			Me.MousePointer = 0
			CRTBAR1.CR_SetBarra("1022202")
		Else
			i = 1
			
			With oProj
				' LeProximo advances the set; the loop stops once it makes Retorno nonzero.
				Do While .Retorno = 0
	                grCot.Row = i
	                grCot.Col = 0
	                grCot.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
	                grCot.Text = .CodProjeto
	                grCot.Col = 1
	                grCot.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
	                grCot.Text = .Denominacao
	                grCot.Col = 2
	                grCot.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)

	                If .Habilitado = 0 Then
	                    grCot.Text = "Sim"
	                Else
	                    grCot.Text = "Não"
	                End If
					
					i = i + 1
	                ' Keeps at least one spare row: with 10 rows, filling row 9 makes i 10, which
	                ' is more than 9, so Rows becomes 11.
	                If i > grCot.Rows - 1 Then grCot.Rows = i + 1
	                .LeProximo()
				Loop 
			End With
			
			CRTBAR1.CR_SetBarra("1022201")
		End If
Fim:
		Me.MousePointer = 0
		
		Exit Sub
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		Resume Fim
	End Sub
	
	''' <summary>
	''' Same as a single click, but a real row opens it for editing by clicking Edit in code, which
	''' still checks the user's privilege.
	''' </summary>
	Private Sub grCot_DblClick() Handles grCot.DblClick
        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                sCodProjeto = ""
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
            Else
                sCodProjeto = grCot.Text
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEditar)
                .ColSel = 1
            End If
        End With
	End Sub
	
	''' <summary>
	''' Same rule as the checkbox: only user typing, not loading, makes Save and Cancel available.
	''' </summary>
	Private Sub txDenominacao_Change() Handles txDenominacao.Change
		If fLoading = False Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBNormal)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar, CRToolBar80.crEnumTBBotaoStatus.crTBNormal)
		End If
	End Sub
End Class
