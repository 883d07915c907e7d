Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
''' <summary>
''' Data access for PARAMETRO_EMPRESA rows, keyed by company code and sequence number. Retorno codes
''' match oParamFilial: 0 success, 1 not found or end, 2 error, 15 duplicate on insert, 45 missing
''' on update.
''' </summary>
Friend Class oParamEmpr
	
	Implements System.IDisposable
	
	'objeto de conexão com o banco de dados
	Private mvarCn As ADODB.Connection = Nothing
	
	'objeto de conjunto de registros
	Private mvarDset As ADODB.Recordset = Nothing
	
	'variável de retorno do objeto
	Private mvarRetorno As Short
	
	'tipo de banco de dados a ser acessado
	Private mvarTipoBanco As Short
	
	'tipo de consulta do set
	Private mvarTotalSet As Boolean
	
	'definicao das propriedades de campos
	Private mparEmpCodEmpresa As String = ""
	Private mparEmpNroSequencial As Short
	Private mparEmpNomeParametro As String = ""
	Private mparEmpConteudoParam As String = ""
	
	Public Property EmpCodEmpresa() As String
		Get
			EmpCodEmpresa = mparEmpCodEmpresa
		End Get
		Set(ByVal Value As String)
			mparEmpCodEmpresa = Value
		End Set
	End Property
	
	Public Property EmpNroSequencial() As Short
		Get
			EmpNroSequencial = mparEmpNroSequencial
		End Get
		Set(ByVal Value As Short)
			mparEmpNroSequencial = Value
		End Set
	End Property
	
	Public Property EmpNomeParametro() As String
		Get
			EmpNomeParametro = mparEmpNomeParametro
		End Get
		Set(ByVal Value As String)
			mparEmpNomeParametro = Value
		End Set
	End Property
	
	Public Property EmpConteudoParam() As String
		Get
			EmpConteudoParam = mparEmpConteudoParam
		End Get
		Set(ByVal Value As String)
			mparEmpConteudoParam = Value
		End Set
	End Property
	
	''' <summary>
	''' The connection belongs to the caller and is not closed by this class.
	''' </summary>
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
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	''' <summary>
	''' Decides how a sequence of 0 is read in MontaSet.
	''' </summary>
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	''' <summary>
	''' A command on the connection with the company code as its first value and the sequence number
	''' as the second when pComSequencial is set.
	''' </summary>
	Private Function fComando(ByVal pSQL As String, ByVal pComSequencial As Boolean) As ADODB.Command
		Dim oCmd As New ADODB.Command
		oCmd.ActiveConnection = mvarCn
		oCmd.CommandText = pSQL
		oCmd.Parameters.Append(oCmd.CreateParameter("e", ADODB.DataTypeEnum.adVarChar, , , mparEmpCodEmpresa))
		If pComSequencial Then
			oCmd.Parameters.Append(oCmd.CreateParameter("s", ADODB.DataTypeEnum.adInteger, , , CInt(mparEmpNroSequencial)))
		End If
		fComando = oCmd
	End Function
	
	''' <summary>
	''' Loads the first matching row into the properties. Later rows are read with LeProximo.
	''' </summary>
	Public Sub MontaSet()
		Dim sSQL As String = ""
		
		'verifica se existe bd definido
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oParamEmpr:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo vTrata
		
		mvarDset = Nothing
		
		'monta instrucao sql
		sSQL = "SELECT * FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = ?"
		
		' With TotalSet off, the filter always applies, so sequence 0 looks only for a row
		' numbered 0. With it on, 0 returns every row of the company in sequence order.
		If Not mvarTotalSet Or mparEmpNroSequencial <> 0 Then
			'consulta por sequencial
			mvarDset = fComando(sSQL & " AND parEmpNroSequencial = ?", True).Execute()
		Else
			mvarDset = fComando(sSQL & " ORDER BY parEmpNroSequencial", False).Execute()
		End If
		
		' An empty result leaves the properties holding earlier values and sets Retorno to 1.
		If mvarDset.EOF Then
			'se não existe
			mvarRetorno = 1
			Exit Sub
		End If
		
		'move dados
		Call sMoveDados()
		
vSaida: 
		Exit Sub
		
vTrata: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Resume vSaida
		
	End Sub
	
	''' <summary>
	''' Any pModo other than 1 means update. The existence check keeps an insert from duplicating a
	''' sequence (15) and an update from touching a missing one (45).
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim oCmd As ADODB.Command
		Dim Existe As Short
		Dim oRs As ADODB.Recordset
		
		'MODO 1 = INCLUSAO
		'MODO 2 = ALTERACAO
		
		On Error GoTo vTrata
		
		'verifica se ja existe
		oRs = fComando("SELECT * FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = ? AND parEmpNroSequencial = ?", True).Execute()
		
		If oRs.EOF Then
			'se nao existe
			If pModo = 1 Then
				Existe = 1
			Else 
				mvarRetorno = 45
				GoTo vSaida
			End If
		Else 
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo vSaida
			Else 
				Existe = 0
			End If
		End If
		
		If Existe = 1 Then
			oCmd = fComando("INSERT INTO PARAMETRO_EMPRESA (parEmpCodEmpresa, parEmpNroSequencial, parEmpNomeParametro, parEmpConteudoParam) VALUES (?, ?, ?, ?)", True)
		Else 
			oCmd = New ADODB.Command
			oCmd.ActiveConnection = mvarCn
			oCmd.CommandText = "UPDATE PARAMETRO_EMPRESA SET parEmpNomeParametro = ?, parEmpConteudoParam = ? WHERE parEmpCodEmpresa = ? AND parEmpNroSequencial = ?"
		End If
		oCmd.Parameters.Append(oCmd.CreateParameter("n", ADODB.DataTypeEnum.adVarChar, , , mparEmpNomeParametro))
		oCmd.Parameters.Append(oCmd.CreateParameter("c", ADODB.DataTypeEnum.adVarChar, , , mparEmpConteudoParam))
		If Existe = 0 Then
			oCmd.Parameters.Append(oCmd.CreateParameter("e", ADODB.DataTypeEnum.adVarChar, , , mparEmpCodEmpresa))
			oCmd.Parameters.Append(oCmd.CreateParameter("s", ADODB.DataTypeEnum.adInteger, , , CInt(mparEmpNroSequencial)))
		End If
		
		'executa SQL
		oCmd.Execute()
		mvarRetorno = 0
		
' Reached on success, on a refused mode and after errors, so the lookup recordset is always
' closed.
vSaida: 
		
		If Not oRs Is Nothing Then oRs.Close()
		oRs = Nothing
		Exit Sub
		
vTrata: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume vSaida
		
	End Sub
	
	''' <summary>
	''' Nulls map to "" or 0, and text columns come back trimmed.
	''' </summary>
	Private Sub sMoveDados()
		
		'ENCONTROU DADOS
		
		On Error GoTo vTrata
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		'PEGA DADOS E ARMAZENA NAS VARIAVEIS
		If IsDbNull(mvarDset.Fields("parEmpCodEmpresa").Value) Then
			mparEmpCodEmpresa = ""
		Else
			mparEmpCodEmpresa = Trim(mvarDset.Fields("parEmpCodEmpresa").Value)
		End If
		If IsDbNull(mvarDset.Fields("parEmpNroSequencial").Value) Then
			mparEmpNroSequencial = 0
		Else
			mparEmpNroSequencial = mvarDset.Fields("parEmpNroSequencial").Value
		End If
		If IsDbNull(mvarDset.Fields("parEmpNomeParametro").Value) Then
			mparEmpNomeParametro = ""
		Else
			mparEmpNomeParametro = Trim(mvarDset.Fields("parEmpNomeParametro").Value)
		End If
		If IsDbNull(mvarDset.Fields("parEmpConteudoParam").Value) Then
			mparEmpConteudoParam = ""
		Else
			mparEmpConteudoParam = Trim(mvarDset.Fields("parEmpConteudoParam").Value)
		End If
		
		'RETORNO = SUCESSO
		mvarRetorno = 0
		
		Exit Sub
vTrata: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		
		Exit Sub
	End Sub
	
	''' <summary>
	''' Deletes by the full key and sets 0 even when no row matched.
	''' </summary>
	Public Sub Exclui()
		
		On Error GoTo vTrata
		
		fComando("DELETE FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = ? AND parEmpNroSequencial = ?", True).Execute()
		
		mvarRetorno = 0
		Exit Sub
		
vTrata: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Errors are swallowed. At the end Retorno is 1 and the properties still hold the last row.
	''' </summary>
	Public Sub LeProximo()
		
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Releases only the recordset. The connection stays open for its owner.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Call Class_Terminate_VB6()
	End Sub
End Class
