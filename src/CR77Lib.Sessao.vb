Option Explicit On

Partial Module CR77Lib

	Public Structure TD_Modulo
		Dim Nome As String
	End Structure

	''' <summary>An address found by its postal code (CEP).</summary>
	Public Structure TD_LogrCep
		Dim TpLogr As String
		Dim NoLogr As String
		Dim Bairro As String
		Dim Cidade As String
		Dim UnidFed As String
		Dim CodMun As String
	End Structure

	Public oModObj As CRLib80.CRModObj
	Public oLib As CRLib80.CRBiblioteca
	Public oSQL As CRSql80.CRSql
	Public oAudit As CRAudit80.CRAuditoria
	Public oFAD As CRLib80.CRFAD
	Public oSegMgr As CRSegMgr80.CRGerenciadorSeguranca
	Public CR_oRegConexao As CRCnxMgr80.CRRegConexao
	Public oProgresso As CRLib80.CRProgresso
	Public oCalend As CRLib80.CRCalendario
	Public I_LogrCep As TD_LogrCep

	' The company whose registers the session company uses, per subject: lotações, cost centres,
	' occupational medicine, service providers, positions and benefits. Set when a company is started.
	Public P_EmpLotac As String = ""
	Public P_EmpCCusto As String = ""
	Public P_EmpExMed As String = ""
	Public P_EmpPrest As String = ""
	Public P_EmpCargo As String = ""
	' The company whose chart of accounts the session company uses.
	Public P_EmpPlnContbl As String = ""
	Public P_EmpBenef As String = ""

	Private mMsgEspera As System.Windows.Forms.Form

	''' <summary>
	''' True when the privilege string pPriv grants pTipo (the flag at that position is "1"), or the
	''' user's level is 0. A refusal is shown unless pSilencio is 1.
	''' </summary>
	Public Function CR_f76ChecaUsrPriv(ByVal pPriv As String, ByVal pTipo As Integer, Optional ByVal pSilencio As Short = 0) As Boolean
		If CR77LibLogin.HSIS.UsrNivel = 0 Then Return True
		If Mid(pPriv & "", pTipo, 1) = "1" Then Return True
		If pSilencio <> 1 Then VBLibrary.VB6Methods.MsgBox6("Usuário sem privilégio para esta operação!", MsgBoxStyle.Exclamation, "Privilégio")
		Return False
	End Function

	''' <summary>The module numbered pNroModulo in the suite's catalogue (SIS_MODULO).</summary>
	Public Function CR_vModulo(ByVal pNroModulo As Short) As TD_Modulo
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
		lCmd.CommandText = "SELECT Nome FROM SIS_MODULO WHERE NroModulo = ?"
		lCmd.Parameters.Append(lCmd.CreateParameter("m", ADODB.DataTypeEnum.adInteger, , , CInt(pNroModulo)))
		Dim lRs As ADODB.Recordset = lCmd.Execute()
		CR_vModulo.Nome = If(lRs.EOF, "", CStr(lRs.Fields(0).Value))
	End Function

	''' <summary>The path of a report file in the module's report folder; pComExtensao says pArquivo already ends in ".rpt".</summary>
	Public Function CR_f76MontaNomeExterno(ByVal pArquivo As String, ByVal pComExtensao As Boolean, Optional ByVal pTipo As Short = 0) As String
		Return System.IO.Path.Combine(CR77LibLogin.HSIS.DiretorioRoot, "Relatorios", pArquivo & If(pComExtensao, "", ".rpt"))
	End Function

	''' <summary>Shows the error held in pErr, with where it happened.</summary>
	Public Sub CR_s77ExibeMsg(ByVal pErr As ErrObject, ByVal pOnde As String)
		oErr.CR_ExibeErros(pErr.Number, pErr.Description, 16, pOnde)
	End Sub

	''' <summary>
	''' pModo 0 shows a waiting message with pTexto and returns the thread that keeps it: the message
	''' closes when the caller ends that thread (Abort) or calls again; 1 hides it.
	''' </summary>
	Public Function CR_sExibeMsg(ByVal pModo As Short, ByVal pTexto As String) As System.Threading.Thread
		If mMsgEspera IsNot Nothing Then
			mMsgEspera.Dispose()
			mMsgEspera = Nothing
		End If
		If pModo = 0 Then
			mMsgEspera = New System.Windows.Forms.Form With {.Text = pTexto, .Width = 360, .Height = 60, .ControlBox = False,
				.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen, .ShowInTaskbar = False}
			mMsgEspera.Show()
			mMsgEspera.Refresh()
			Dim lMsg As System.Windows.Forms.Form = mMsgEspera
			Dim lVigia As New System.Threading.Thread(
				Sub()
					Try
						Do While Not lMsg.IsDisposed
							System.Threading.Thread.Sleep(100)
						Loop
					Finally
						Try
							If Not lMsg.IsDisposed Then lMsg.BeginInvoke(New Action(AddressOf lMsg.Dispose))
						Catch
						End Try
					End Try
				End Sub) With {.IsBackground = True}
			lVigia.Start()
			Return lVigia
		End If
		Return Nothing
	End Function

	''' <summary>pModo 0 places the form at the top left corner of the main window's client area.</summary>
	Public Sub CR_s77SetLeftPos(ByVal pForm As VBLibrary.VB6Form, Optional ByVal pModo As Short = 0)
		If pModo = 0 Then
			pForm.Left = 0
			pForm.Top = 0
		End If
	End Sub

	''' <summary>Finds the address of a postal code (table LOGRADOURO_CEP) into pLogr; True when found.</summary>
	Public Function CR_f77BuscaLogradouro(ByVal pRua As String, ByVal pCep As String, ByRef pLogr As TD_LogrCep) As Boolean
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
		lCmd.CommandText = "SELECT TpLogr, NoLogr, Bairro, Cidade, UnidFed, CodMun FROM LOGRADOURO_CEP WHERE Cep = ?"
		lCmd.Parameters.Append(lCmd.CreateParameter("c", ADODB.DataTypeEnum.adVarChar, , , Replace(Replace(pCep & "", "-", ""), ".", "")))
		Dim lRs As ADODB.Recordset = lCmd.Execute()
		If lRs.EOF Then Return False
		pLogr.TpLogr = Trim(lRs.Fields("TpLogr").Value & "")
		pLogr.NoLogr = Trim(lRs.Fields("NoLogr").Value & "")
		pLogr.Bairro = Trim(lRs.Fields("Bairro").Value & "")
		pLogr.Cidade = Trim(lRs.Fields("Cidade").Value & "")
		pLogr.UnidFed = Trim(lRs.Fields("UnidFed").Value & "")
		pLogr.CodMun = Trim(lRs.Fields("CodMun").Value & "")
		Return True
	End Function

	''' <summary>Warns when the session company has no encryption key (EMPRESA.empChave); True when it has one.</summary>
	Public Function fVerificaChaveCripto() As Boolean
		If Not f77ExisteColunaTabela("EMPRESA", "empChave") Then Return True
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
		lCmd.CommandText = "SELECT empChave FROM EMPRESA WHERE empCodEmpresa = ?"
		lCmd.Parameters.Append(lCmd.CreateParameter("e", ADODB.DataTypeEnum.adVarChar, , , CR77LibLogin.HSIS.CodEmpresa))
		Dim lRs As ADODB.Recordset = lCmd.Execute()
		If Not lRs.EOF AndAlso Trim(lRs.Fields(0).Value & "") <> "" Then Return True
		VBLibrary.VB6Methods.MsgBox6("A empresa não tem chave de criptografia cadastrada.", MsgBoxStyle.Exclamation, "Chave Cripto")
		Return False
	End Function

	''' <summary>The description of an approval routine (table APROVACAO_ROTINA).</summary>
	Public Function fGetDescRotina(ByVal pRotina As Integer) As String
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
		lCmd.CommandText = "SELECT Descricao FROM APROVACAO_ROTINA WHERE Rotina = ?"
		lCmd.Parameters.Append(lCmd.CreateParameter("r", ADODB.DataTypeEnum.adInteger, , , pRotina))
		Dim lRs As ADODB.Recordset = lCmd.Execute()
		Return If(lRs.EOF, "", Trim(lRs.Fields(0).Value & ""))
	End Function

	''' <summary>The value as a Double, 0 for NULL.</summary>
	Public Function IsDBNullToDouble(ByVal pValor As Object) As Double
		If IsDBNull(pValor) OrElse pValor Is Nothing Then Return 0
		Return CDbl(pValor)
	End Function

	''' <summary>True when the table exists and, unless pColuna is "*", has that column.</summary>
	Public Function f77ExisteColunaTabela(ByVal pTabela As String, ByVal pColuna As String) As Boolean
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
		lCmd.CommandText = "SELECT COUNT(*) FROM information_schema.columns WHERE LOWER(table_name) = LOWER(?) AND (? = '*' OR LOWER(column_name) = LOWER(?))"
		lCmd.Parameters.Append(lCmd.CreateParameter("t", ADODB.DataTypeEnum.adVarChar, , , pTabela))
		lCmd.Parameters.Append(lCmd.CreateParameter("c", ADODB.DataTypeEnum.adVarChar, , , pColuna))
		lCmd.Parameters.Append(lCmd.CreateParameter("c2", ADODB.DataTypeEnum.adVarChar, , , pColuna))
		Return CInt(lCmd.Execute().Fields(0).Value) > 0
	End Function

	''' <summary>Empties the cells below a grid's header row; the header, the rows and the columns stay.</summary>
	Public Sub CR_sLimpaGrid(ByVal pGrid As VBLibrary.VB6MSFlexGrid)
		Dim lRow, lCol As Integer
		For lRow = 1 To pGrid.Rows - 1
			pGrid.Row = lRow
			For lCol = 0 To pGrid.Cols - 1
				pGrid.Col = lCol
				pGrid.Text = ""
			Next
		Next
		If pGrid.Rows > 1 Then pGrid.Row = 1
		pGrid.Col = 0
	End Sub

	''' <summary>Draws a thin frame around a control on its form (from the form's Paint).</summary>
	Public Sub CR_sOutline(ByVal pControle As System.Windows.Forms.Control, ByVal pForm As System.Windows.Forms.Form)
		Dim lRet As System.Drawing.Rectangle = pForm.RectangleToClient(pControle.RectangleToScreen(pControle.ClientRectangle))
		lRet.Inflate(1, 1)
		Using lGr As System.Drawing.Graphics = pForm.CreateGraphics()
			lGr.DrawRectangle(System.Drawing.SystemPens.ControlDark, lRet)
		End Using
	End Sub

	''' <summary>
	''' A lotação code ready for its display format: with a structured code it is filled with spaces
	''' to the full length of the code, so that the code of a higher level (stored with only its own
	''' positions) fills the first places of the format; else it stays as it is.
	''' </summary>
	Public Function CR_f76FormataCodLotacao(ByVal pCodLotacao As String, ByVal pEstruturado As Boolean) As String
		Dim lTotal As Integer
		If Not pEstruturado Then Return pCodLotacao & ""
		lTotal = oModObj.CR_f76LotacaoTotalPosicoes()
		If Len(pCodLotacao & "") >= lTotal Then Return pCodLotacao & ""
		Return pCodLotacao & Space(lTotal - Len(pCodLotacao & ""))
	End Function

End Module
