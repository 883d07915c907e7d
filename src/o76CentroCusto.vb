Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports CR77Lib

''' <summary>
''' Which set MontaSet opens and LeProximo walks (and which table Salva and Exclui write): the
''' cost centres of a company or the breaks of the cost-centre code structure.
''' </summary>
Friend Enum crEnumCCustoSelectSet
	cr0CCusto = 0
	cr1Estrutura = 1
End Enum

''' <summary>
''' Holds one CENTRO_CUSTO entry (company, code, name, Mega code, patrimônio afetação, enabled flag)
''' or one break of the code structure (ESTRUTURA_CCUSTO: number, first position, length, name), and
''' the recordset that MontaSet opens and LeProximo walks.
''' </summary>
Friend Class o76CentroCusto
	Implements IDisposable

	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Result of the last call: 0 done, 1 no row or end of set, 2 error already shown to the user.
	''' </summary>
	Private mvarRetorno As Short
	Private mvarTipoBanco As Short
	Private mvarTotalSet As Boolean

	Private mccuCodEmpresa As String
	Private mccuCodCentroCusto As String
	Private mccuDenominacao As String
	Private mccuCodCentroCustoMega As String
	Private mccuCodPatrAfetacao As String
	Private mccuHabilitado As Short
	Private mccuTipoRateioProj As String

	Private mescNroSeql As Short
	Private mescPosInic As Short
	Private mescQtdePos As Short
	Private mescDenominacao As String

	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mccuCodEmpresa
		End Get
		Set(ByVal Value As String)
			mccuCodEmpresa = Value
		End Set
	End Property

	Public Property CodCentroCusto() As String
		Get
			CodCentroCusto = mccuCodCentroCusto
		End Get
		Set(ByVal Value As String)
			mccuCodCentroCusto = Value
		End Set
	End Property

	Public Property Denominacao() As String
		Get
			Denominacao = mccuDenominacao
		End Get
		Set(ByVal Value As String)
			mccuDenominacao = Value
		End Set
	End Property

	Public Property CodCentroCustoMega() As String
		Get
			CodCentroCustoMega = mccuCodCentroCustoMega
		End Get
		Set(ByVal Value As String)
			mccuCodCentroCustoMega = Value
		End Set
	End Property

	Public Property CodPatrAfetacao() As String
		Get
			CodPatrAfetacao = mccuCodPatrAfetacao
		End Get
		Set(ByVal Value As String)
			mccuCodPatrAfetacao = Value
		End Set
	End Property

	''' <summary>
	''' 0 enabled, 1 disabled (the form's "Desabilitado" box).
	''' </summary>
	Public Property Habilitado() As Short
		Get
			Habilitado = mccuHabilitado
		End Get
		Set(ByVal Value As Short)
			mccuHabilitado = Value
		End Set
	End Property

	''' <summary>
	''' "1" when projects allocate by cost centre: only then does Salva update the enabled flag and the
	''' patrimônio afetação of an existing entry.
	''' </summary>
	Public Property TipoRateioProj() As String
		Get
			TipoRateioProj = mccuTipoRateioProj
		End Get
		Set(ByVal Value As String)
			mccuTipoRateioProj = Value
		End Set
	End Property

	Public Property EstCCNroSequencial() As Short
		Get
			EstCCNroSequencial = mescNroSeql
		End Get
		Set(ByVal Value As Short)
			mescNroSeql = Value
		End Set
	End Property

	Public Property EstCCPosInicial() As Short
		Get
			EstCCPosInicial = mescPosInic
		End Get
		Set(ByVal Value As Short)
			mescPosInic = Value
		End Set
	End Property

	Public Property EstCCQtdePosicoes() As Short
		Get
			EstCCQtdePosicoes = mescQtdePos
		End Get
		Set(ByVal Value As Short)
			mescQtdePos = Value
		End Set
	End Property

	Public Property EstCCDenominacao() As String
		Get
			EstCCDenominacao = mescDenominacao
		End Get
		Set(ByVal Value As String)
			mescDenominacao = Value
		End Set
	End Property

	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
		End Set
	End Property

	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property

	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property

	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property

	''' <summary>
	''' A command on the connection with pSql, whose ? placeholders take pValores in order.
	''' </summary>
	Private Function fComando(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Command
		Dim lCmd As New ADODB.Command
		Dim i As Integer
		lCmd.ActiveConnection = mvarCn
		lCmd.CommandText = pSql
		For i = 0 To UBound(pValores)
			If TypeOf pValores(i) Is String Then
				lCmd.Parameters.Append(lCmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adVarChar, , , pValores(i)))
			Else
				lCmd.Parameters.Append(lCmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adInteger, , , CInt(pValores(i))))
			End If
		Next
		fComando = lCmd
	End Function

	''' <summary>
	''' Opens the set pSet and copies its first row into the properties. Cost centres: those of
	''' CodEmpresa in code order, or with TotalSet False the one whose CodCentroCusto was set.
	''' Structure: every break in number order, or with TotalSet False the one numbered
	''' EstCCNroSequencial.
	''' </summary>
	Public Sub MontaSet(ByVal pSet As crEnumCCustoSelectSet)
		On Error GoTo Method_Error

		If mvarCn Is Nothing Then
			oErr.CR_ExibeErros(1002, "", vbCritical + vbOKOnly, "Método: MontaSet", 1)
			mvarRetorno = 2
			Exit Sub
		End If

		' Cleared first, so a failed query leaves no recordset and LeProximo then returns 1.
		mvarDset = Nothing

		If pSet = crEnumCCustoSelectSet.cr1Estrutura Then
			If mvarTotalSet Then
				mvarDset = fComando("SELECT * FROM ESTRUTURA_CCUSTO ORDER BY escNroSeql").Execute()
			Else
				mvarDset = fComando("SELECT * FROM ESTRUTURA_CCUSTO WHERE escNroSeql = ?", CInt(mescNroSeql)).Execute()
			End If
		Else
			If mvarTotalSet Then
				mvarDset = fComando("SELECT * FROM CENTRO_CUSTO WHERE ccuCodEmpresa = ? ORDER BY ccuCodCentroCusto", mccuCodEmpresa).Execute()
			Else
				mvarDset = fComando("SELECT * FROM CENTRO_CUSTO WHERE ccuCodEmpresa = ? AND ccuCodCentroCusto = ?", mccuCodEmpresa, mccuCodCentroCusto).Execute()
			End If
		End If

		' With no rows the properties keep the values the caller set.
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados(pSet)
		End If
		Exit Sub

Method_Error:
		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: MontaSet", 0)
		mvarRetorno = 2
	End Sub

	''' <summary>
	''' The number of cost centres of CodEmpresa; 0 on error.
	''' </summary>
	Public Function CalcNroRegs() As Integer
		On Error GoTo Method_Error

		Dim rs As ADODB.Recordset

		CalcNroRegs = 0
		rs = fComando("SELECT count(*) as C FROM CENTRO_CUSTO WHERE ccuCodEmpresa = ?", mccuCodEmpresa).Execute()
		If Not rs.EOF Then
			CalcNroRegs = rs.Fields("c").Value
		End If
		rs.Close()
		Exit Function

Method_Error:
		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: Calcula Nro. Registos", 0)
	End Function

	''' <summary>
	''' pModo 1 inserts; any other value updates an existing entry of the set pSet. An insert over an
	''' existing key shows error 15 and an update of a missing key shows error 45; both set Retorno
	''' to 2 and write nothing.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short, Optional ByVal pSet As crEnumCCustoSelectSet = crEnumCCustoSelectSet.cr0CCusto)
		On Error GoTo Method_Error

		Dim vdset As ADODB.Recordset

		If pSet = crEnumCCustoSelectSet.cr1Estrutura Then
			vdset = fComando("SELECT escNroSeql FROM ESTRUTURA_CCUSTO WHERE escNroSeql = ?", CInt(mescNroSeql)).Execute()
		Else
			vdset = fComando("SELECT ccuCodCentroCusto FROM CENTRO_CUSTO WHERE ccuCodEmpresa = ? AND ccuCodCentroCusto = ?", mccuCodEmpresa, mccuCodCentroCusto).Execute()
		End If

		If vdset.EOF And pModo <> 1 Then
			oErr.CR_ExibeErros(45, "", vbCritical + vbOKOnly, "Método: Salva", 1)
			mvarRetorno = 2
			GoTo Method_Exit
		ElseIf Not vdset.EOF And pModo = 1 Then
			oErr.CR_ExibeErros(15, "", vbCritical + vbOKOnly, "Método: Salva", 1)
			mvarRetorno = 2
			GoTo Method_Exit
		End If

		If pSet = crEnumCCustoSelectSet.cr1Estrutura Then
			If pModo = 1 Then
				fComando("INSERT INTO ESTRUTURA_CCUSTO (escNroSeql, escPosInic, escQtdePos, escDenominacao) VALUES (?, ?, ?, ?)",
				         CInt(mescNroSeql), CInt(mescPosInic), CInt(mescQtdePos), mescDenominacao).Execute()
			Else
				fComando("UPDATE ESTRUTURA_CCUSTO SET escPosInic = ?, escQtdePos = ?, escDenominacao = ? WHERE escNroSeql = ?",
				         CInt(mescPosInic), CInt(mescQtdePos), mescDenominacao, CInt(mescNroSeql)).Execute()
			End If
		ElseIf pModo = 1 Then
			fComando("INSERT INTO CENTRO_CUSTO (ccuCodEmpresa, ccuCodCentroCusto, ccuDenominacao, ccuCodCentroCustoMega, ccuCodPatrAfetacao, ccuHabilitado) VALUES (?, ?, ?, ?, ?, ?)",
			         mccuCodEmpresa, mccuCodCentroCusto, mccuDenominacao, mccuCodCentroCustoMega, mccuCodPatrAfetacao, CInt(mccuHabilitado)).Execute()
		ElseIf mccuTipoRateioProj = "1" Then
			fComando("UPDATE CENTRO_CUSTO SET ccuDenominacao = ?, ccuCodCentroCustoMega = ?, ccuCodPatrAfetacao = ?, ccuHabilitado = ? WHERE ccuCodEmpresa = ? AND ccuCodCentroCusto = ?",
			         mccuDenominacao, mccuCodCentroCustoMega, mccuCodPatrAfetacao, CInt(mccuHabilitado), mccuCodEmpresa, mccuCodCentroCusto).Execute()
		Else
			fComando("UPDATE CENTRO_CUSTO SET ccuDenominacao = ?, ccuCodCentroCustoMega = ? WHERE ccuCodEmpresa = ? AND ccuCodCentroCusto = ?",
			         mccuDenominacao, mccuCodCentroCustoMega, mccuCodEmpresa, mccuCodCentroCusto).Execute()
		End If

		' Reached only after the statement ran without error.
		mvarRetorno = 0

Method_Exit:
		If Not vdset Is Nothing Then
			vdset.Close()
		End If
		vdset = Nothing
		Exit Sub

Method_Error:
		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: Salva", 0)
		mvarRetorno = 2
		Resume Method_Exit
	End Sub

	''' <summary>
	''' Copies the current row of the set pSet into the fields, turning nulls into "" or 0.
	''' </summary>
	Private Sub sMoveDados(ByVal pSet As crEnumCCustoSelectSet)
		On Error GoTo Err_sMoveDados

		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If

		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If

		If pSet = crEnumCCustoSelectSet.cr1Estrutura Then
			mescNroSeql = Val(mvarDset.Fields("escNroSeql").Value & "")
			mescPosInic = Val(mvarDset.Fields("escPosInic").Value & "")
			mescQtdePos = Val(mvarDset.Fields("escQtdePos").Value & "")
			mescDenominacao = VB.Trim(mvarDset.Fields("escDenominacao").Value & "")
		Else
			mccuCodEmpresa = mvarDset.Fields("ccuCodEmpresa").Value & ""
			mccuCodCentroCusto = mvarDset.Fields("ccuCodCentroCusto").Value & ""
			mccuDenominacao = VB.Trim(mvarDset.Fields("ccuDenominacao").Value & "")
			mccuCodCentroCustoMega = VB.Trim(mvarDset.Fields("ccuCodCentroCustoMega").Value & "")
			mccuCodPatrAfetacao = VB.Trim(mvarDset.Fields("ccuCodPatrAfetacao").Value & "")
			mccuHabilitado = Val(mvarDset.Fields("ccuHabilitado").Value & "")
		End If

		mvarRetorno = 0
		Exit Sub

Err_sMoveDados:
		oErr.CR_TrataErros(Err.Number, Err.Description, vbOKOnly, "Método: MoveDados")
		mvarRetorno = 2
	End Sub

	''' <summary>
	''' Deletes the cost centre CodEmpresa/CodCentroCusto or, for the structure, the break numbered
	''' EstCCNroSequencial; also 0 when no row matched the key.
	''' </summary>
	Public Sub Exclui(Optional ByVal pSet As crEnumCCustoSelectSet = crEnumCCustoSelectSet.cr0CCusto)
		On Error GoTo Method_Error

		If pSet = crEnumCCustoSelectSet.cr1Estrutura Then
			fComando("DELETE FROM ESTRUTURA_CCUSTO WHERE escNroSeql = ?", CInt(mescNroSeql)).Execute()
		Else
			fComando("DELETE FROM CENTRO_CUSTO WHERE ccuCodEmpresa = ? AND ccuCodCentroCusto = ?", mccuCodEmpresa, mccuCodCentroCusto).Execute()
		End If

		mvarRetorno = 0
		Exit Sub

Method_Error:
		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: Exclui", 0)
		mvarRetorno = 2
	End Sub

	''' <summary>
	''' Moves to the next row of the set from MontaSet; errors are not shown, and callers stop when
	''' Retorno is 1.
	''' </summary>
	Public Sub LeProximo(ByVal pSet As crEnumCCustoSelectSet)
		On Error Resume Next

		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If

		mvarDset.MoveNext()

		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados(pSet)
		End If
	End Sub

	Private Sub Class_Initialize_VB6()
	End Sub

	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub

	''' <summary>
	''' Numbers start at 0; BD must be set before any database call.
	''' </summary>
	Public Sub New()
		MyBase.New()

		mvarCn = Nothing
		mvarDset = Nothing
		mvarTotalSet = False

		mccuCodEmpresa = ""
		mccuCodCentroCusto = ""
		mccuDenominacao = ""
		mccuCodCentroCustoMega = ""
		mccuCodPatrAfetacao = ""
		mccuTipoRateioProj = "0"
		mescDenominacao = ""

		Class_Initialize_VB6()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub

	''' <summary>
	''' Closes only the recordset; the connection from BD stays open and belongs to the caller.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub

End Class
