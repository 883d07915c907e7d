' Reads and maintains rows of the PARAMETRO_GLOBAL table, each identified only by its sequential
' number, through an ADODB connection set in BD. The caller sets GloNroSequencial, and optionally
' TotalSet, before calling MontaSet, which loads the first matching row into the properties;
' LeProximo then advances through the remaining rows. To write or delete, the caller sets the
' properties and calls Salva or Exclui instead. Results come back only through Retorno: 0 success,
' 1 nothing found or end of rows, 2 error, and 15 or 45 for refused inserts and updates.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Friend Class oParamGlobal
	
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
	Private mparGloNroSequencial As Short
	Private mparGloNomeParametro As String = ""
	Private mparGloConteudoParam As String = ""
	
	Public Property GloNroSequencial() As Short
		Get
			GloNroSequencial = mparGloNroSequencial
		End Get
		Set(ByVal Value As Short)
			mparGloNroSequencial = Value
		End Set
	End Property
	
	Public Property GloNomeParametro() As String
		Get
			GloNomeParametro = mparGloNomeParametro
		End Get
		Set(ByVal Value As String)
			mparGloNomeParametro = Value
		End Set
	End Property
	
	Public Property GloConteudoParam() As String
		Get
			GloConteudoParam = mparGloConteudoParam
		End Get
		Set(ByVal Value As String)
			mparGloConteudoParam = Value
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
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	''' <summary>
	''' With TotalSet False, MontaSet always filters on GloNroSequencial, even when it is 0; with
	''' True, a 0 sequential lists every row instead.
	''' </summary>
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	Public Sub MontaSet()
		Dim sSQL As String = ""
		
		'verifica se existe bd definido
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oParamGlobal:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo vTrata
		
		' A previous recordset is closed only while it is still open, so one that is already
		' closed does not raise an error here.
		If Not mvarDset Is Nothing AndAlso mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
		mvarDset = Nothing
		
		'monta instrucao sql
		sSQL = "SELECT * FROM PARAMETRO_GLOBAL"
		
		' Example: sequential 0 with TotalSet False queries WHERE parGloNroSequencial=0, the row
		' numbered 0; with TotalSet True it queries the whole table ordered by sequential, ready
		' for LeProximo.
		If Not mvarTotalSet Then
			'consulta por sequencial
			sSQL = sSQL & " WHERE parGloNroSequencial=" & mparGloNroSequencial
		Else
			If mparGloNroSequencial <> 0 Then
				sSQL = sSQL & " WHERE parGloNroSequencial = " & mparGloNroSequencial
			Else 
				sSQL = sSQL & " ORDER BY parGloNroSequencial"
			End If
		End If
		
		'monta o dynaset
		mvarDset = mvarCn.Execute(sSQL, , 0)
		' No row leaves the properties as they were and sets 1.
		If mvarDset.EOF Then
			'se não existe
			mvarRetorno = 1
			Exit Sub
		End If
		
		'move dados
		Call sMoveDados()
		
vSaida: 
		Exit Sub
		
' Resume vSaida clears the pending error before the method leaves.
vTrata: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Resume vSaida
		
	End Sub
	
	''' <summary>
	''' pModo 1 inserts and any other value updates. An existence query runs first, so an insert
	''' over an existing sequential returns 15 and an update of a missing one returns 45, with
	''' nothing written.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim sSQL As String = ""
		Dim Existe As Short
		Dim oRs As ADODB.Recordset
		
		'MODO 1 = INCLUSAO
		'MODO 2 = ALTERACAO
		
		On Error GoTo vTrata
		
		'verifica se ja existe
		sSQL = "SELECT * FROM PARAMETRO_GLOBAL"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " parGloNroSequencial = " & mparGloNroSequencial
		oRs = mvarCn.Execute(sSQL, , 0)
		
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
		
		' The UPDATE changes only the name and content; the sequential is the key and stays as it
		' is.
		If Existe = 1 Then
			
			sSQL = "INSERT INTO PARAMETRO_GLOBAL("
			sSQL = sSQL & " parGloNroSequencial,"
			sSQL = sSQL & " parGloNomeParametro,"
			sSQL = sSQL & "parGloConteudoParam)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "" & mparGloNroSequencial & ","
			sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mparGloNomeParametro) & "',"
			sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mparGloConteudoParam) & "')"
			
		Else 
			
			sSQL = "UPDATE PARAMETRO_GLOBAL SET "
			sSQL = sSQL & "parGloNomeParametro ='" & oLib.CR_fCheckTexto(mparGloNomeParametro) & "',"
			sSQL = sSQL & "parGloConteudoParam ='" & oLib.CR_fCheckTexto(mparGloConteudoParam) & "'"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " parGloNroSequencial = " & mparGloNroSequencial
			
		End If
		
		'executa SQL
		mvarCn.Execute(sSQL)
		mvarRetorno = 0
		
' Success, refusal and error all leave through this point, so the existence-check recordset is
' always closed.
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
	''' Loads the current row into the properties, sequential included, so after a listing
	''' GloNroSequencial names the row just read and Salva or Exclui acts on it; NULLs become 0 or
	''' an empty string, and text is trimmed.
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
		If IsDbNull(mvarDset.Fields("parGloNroSequencial").Value) Then
			mparGloNroSequencial = 0
		Else
			mparGloNroSequencial = mvarDset.Fields("parGloNroSequencial").Value
		End If
		If IsDbNull(mvarDset.Fields("parGloNomeParametro").Value) Then
			mparGloNomeParametro = ""
		Else
			mparGloNomeParametro = Trim(mvarDset.Fields("parGloNomeParametro").Value)
		End If
		If IsDbNull(mvarDset.Fields("parGloConteudoParam").Value) Then
			mparGloConteudoParam = ""
		Else
			mparGloConteudoParam = Trim(mvarDset.Fields("parGloConteudoParam").Value)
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
	''' Deletes by sequential alone without checking existence, so a missing row still reports 0.
	''' </summary>
	Public Sub Exclui()
		
		Dim sSQL As String = ""
		
		On Error GoTo vTrata
		
		sSQL = "DELETE FROM PARAMETRO_GLOBAL "
		sSQL = sSQL & "WHERE parGloNroSequencial=" & mparGloNroSequencial
		
		mvarCn.Execute(sSQL)
		
		mvarRetorno = 0
		Exit Sub
		
vTrata: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	Public Sub LeProximo()
		
		' Errors are not sent to oErr here; a failing MoveNext or EOF check is skipped rather than
		' reported as 2.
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
	''' Closes only the recordset, ignoring errors; the connection in BD stays open for whoever
	''' supplied it.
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
