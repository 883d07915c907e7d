' Modal form for editing one free-text goals record, keyed by company and lotação code. The caller
' sets CodEmpresa, CodLotacao and NomeLotacao, then calls Exibe, which loads the stored text
' through the DAO and shows the form modally. Toolbar buttons are told apart by key. Save and
' delete both end by clicking Cancel in code, and the Cancel branch reloads the text. fLoading is
' raised during any fill done in code, so only user typing enables Save.
Option Strict Off
Option Explicit On

Friend Class f77WLotacaoMetas
	Inherits VBLibrary.VB6Form
	
	Private oWMetaDAO As New o77WLotacaoMetaDAO
	Private oWMeta As New o77WLotacaoMeta
	
	Private fLoading As Boolean
	Private fInclusao As Boolean
	Private fModoExibe As Boolean
	Private mCodEmpresa As String = ""
	Private mCodLotacao As String = ""
	Private mNomeLotacao As String = ""
	
	Public WriteOnly Property CodEmpresa() As String
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public WriteOnly Property CodLotacao() As String
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
	End Property
	
	Public WriteOnly Property NomeLotacao() As String
		Set(ByVal Value As String)
			mNomeLotacao = Value
		End Set
	End Property
	
	''' <summary>
	''' Reads the values set through the three properties, so they must be assigned before this
	''' call.
	''' </summary>
	Public Sub Exibe()
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_PermiteSelecao = False
		CRTBAR1.CR_SetBarra("0022200")
		lblLotacao.Caption = mCodLotacao & "-" & mNomeLotacao
		sCarregaObjeto()
		Me.Show(1)
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo TrataErro
		
		Dim tecla As String
		tecla = button.Key
		
        Select Case tecla
            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "EXCLUI"

                ' Deletes only when the confirmation returns vbYes. Either way, Cancel is clicked
                ' so the form shows what is stored.
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotao_Cancela)
                Else
                    oWMetaDAO.Exclui(mCodEmpresa, mCodLotacao)
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotao_Cancela)
                End If

            Case "SALVA"

                ' Text that is empty or only spaces is rejected before anything is written.
                If Trim(txMetas.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Falta descrição das Metas!", MsgBoxStyle.Critical, "Crítica")
                    txMetas.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oWMeta
                    .CodEmpresa = mCodEmpresa
                    .CodLotacao = mCodLotacao
                    ' Splits the text into four 250-character slices. For 600 characters, Meta1
                    ' gets 1–250, Meta2 gets 251–500, Meta3 gets 501–600 and Meta4 is empty.
                    ' Characters past 1000 are not stored.
                    .Meta1 = Mid(txMetas.Text, 1, 250)
                    .Meta2 = Mid(txMetas.Text, 251, 250)
                    .Meta3 = Mid(txMetas.Text, 501, 250)
                    .Meta4 = Mid(txMetas.Text, 751, 250)
                End With

                oWMetaDAO.Salva(oWMeta)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotao_Cancela)

            Case "CANCELA"

                CRTBAR1.CR_SetBarra("0022200")
                fInclusao = False

                ' Raised so that clearing and refilling txMetas does not enable Save through the
                ' Change handler.
                fLoading = True
                ' Cleared first, so the box stays empty when no record is found.
                txMetas.Text = ""
                sCarregaObjeto()
                fLoading = False

        End Select
		
' Reached on success and through Resume on error, so the pointer is always restored.
Finaliza:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		Call CR77Lib.CR_s77ExibeMsg(Err, "Operação")
		Resume Finaliza
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		Call CR77LibView.CR_s76CenterForm(Me)

        With oWMetaDAO
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With
	End Sub
	
	Private Sub sCarregaObjeto()
		On Error GoTo TrataErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		fLoading = True
		
		' Nothing means no stored record, and the text is then left unchanged.
		oWMeta = oWMetaDAO.Metas(mCodEmpresa, mCodLotacao)
		If Not (oWMeta Is Nothing) Then
			With oWMeta
				' Joins the four parts back in the order they were split on save.
				txMetas.Text = .Meta1 & .Meta2 & .Meta3 & .Meta4
			End With
		End If
		
Finaliza:
		' Cleared on both the normal and the error path, so later user edits still enable Save.
		fLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
TrataErro: 
		Call CR77Lib.CR_s77ExibeMsg(Err, "Busca Dados")
		Resume Finaliza
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		oWMetaDAO = Nothing
		oWMeta = Nothing
	End Sub
	
	Private Sub txMetas_Change() Handles txMetas.Change
		If Not fLoading Then
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotao_Salva, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatus_Ativo)
		End If
	End Sub
End Class
