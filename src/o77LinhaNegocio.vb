' Reads and writes LINHA_NEGOCIO rows for one company, keyed by CodEmpresa and CodLinha. Callers
' set BD and the key properties, then call MontaSet, which counts the company's rows, opens a
' recordset and copies its first row into the properties through sMoveDados. LeProximo then moves
' that same recordset on, one row per call. Salva and Exclui send their SQL straight through the
' connection. Results come back through Retorno: 0 means success, 1 means no data and 2 means a
' handled error, and Salva also uses 15 and 45.
Option Strict Off
Option Explicit On
Imports ADODB
Imports VBLibrary.VB6Methods
Friend Class o77LinhaNegocio
	
	Implements System.IDisposable
	'--------------------------------------------------------------------
	' VARIÁVEIS LOCAIS PARA ARMAZENAR OS PROPER TY VALUES
	'--------------------------------------------------------------------
	Private mvarCn As ADODB.Connection 'local copy
	Private mvarDset As ADODB.Recordset 'local copy
	Private mvarRetorno As Short 'local copy
	Private mvarTipoBanco As Short
	Private mvarNroRegs As Integer
	Private mvarTotalSet As Boolean
	'--------------------------------------------------------------------
	Private mCodEmpresa As String
	Private mCodLinha As String
	Private mDenominacao As String
	Private mHabilitado As Short
	
	Public Property CodEmpresa() As String
		Get
			
			CodEmpresa = mCodEmpresa
			
		End Get
		Set(ByVal Value As String)
			
			mCodEmpresa = Value
			
		End Set
	End Property
	
	Public Property CodLinha() As String
		Get
			
			CodLinha = mCodLinha
			
		End Get
		Set(ByVal Value As String)
			
			mCodLinha = Value
			
		End Set
	End Property
	
	Public Property Denominacao() As String
		Get
			
			Denominacao = mDenominacao
			
		End Get
		Set(ByVal Value As String)
			
			mDenominacao = Value
			
		End Set
	End Property
	
	Public Property Habilitado() As Short
		Get
			
			Habilitado = mHabilitado
			
		End Get
		Set(ByVal Value As Short)
			
			mHabilitado = Value
			
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Data As ADODB.Connection)
			mvarCn = Data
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
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Counts only by mCodEmpresa, ignoring CodLinha and TotalSet, so NroRegs holds the company's
	''' total even when MontaSet fetches a single line. On error it resumes at L_Sair and returns
	''' the default 0, which MontaSet reads as no data.
	''' </summary>
	Private Function fCalcNroRegs() As Integer
		Dim mSQL As String
		Dim mRset As ADODB.Recordset
		On Error GoTo L_Erro
		
		mSQL = "SELECT "
		mSQL = mSQL & "count(*) as C"
		mSQL = mSQL & " FROM" & " LINHA_NEGOCIO"
		mSQL = mSQL & " WHERE CodEmpresa = '" & Replace(mCodEmpresa, "'", "''") & "'"
		
		mRset = mvarCn.Execute(mSQL)
		If mRset.EOF Then
			fCalcNroRegs = 0
		Else
			fCalcNroRegs = mRset.Fields("c").Value
		End If
		
L_Sair: 
		If Not mRset Is Nothing Then
			mRset.Close()
		End If
		mRset = Nothing
		Exit Function
		
L_Erro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Calcula Nro. Registos")
		Resume L_Sair
		
	End Function
	
	
	Public Sub MontaSet()
		On Error GoTo L_Erro
		Dim SQL As String
		
		SQL = ""
		
		If mvarCn Is Nothing Then
			MsgBox6("oLinhaNegocio:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		' The count runs before the main select. When it is 0, MontaSet exits with Retorno 1
		' without touching mvarDset, so a recordset from an earlier call stays as it was.
		mvarNroRegs = fCalcNroRegs
		If mvarNroRegs = 0 Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		
		' Drops the previous result so LeProximo walks only the rows of this call.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		SQL = "SELECT * FROM LINHA_NEGOCIO "
		SQL = SQL & " WHERE CodEmpresa = '" & Replace(mCodEmpresa, "'", "''") & "'"
		' With TotalSet False, exactly one line is fetched by both keys. With TotalSet True, every
		' line of the company is fetched in CodLinha order so LeProximo can iterate over them.
		If Not mvarTotalSet Then
			SQL = SQL & " AND CodLinha='" & Replace(mCodLinha, "'", "''") & "'"
		Else
			SQL = SQL & " ORDER BY CodLinha"
		End If
		
		mvarDset = mvarCn.Execute(SQL)
		
		If mvarDset.EOF Then
			
			mvarRetorno = 1
			Exit Sub
			
		End If
		
		' The recordset stays open after the first row is copied, because LeProximo reads on from
		' it.
		sMoveDados()
		
		' Leaves the Sub here so control never falls into the L_Erro handler.
		Return
		
L_Erro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	Public ReadOnly Property NroRegs() As Integer
		Get
			NroRegs = mvarNroRegs
		End Get
	End Property
	
	''' <summary>
	''' A pModo of 1 means insert and any other value means update. For example, pModo 1 with an
	''' existing key sets Retorno to 15, and an update of a missing key sets it to 45. Both cases
	''' jump to L_Sair without writing.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo L_Erro
		
		Dim SQL As String
		Dim mInclui As Short
		Dim mRset As ADODB.Recordset
		
		SQL = "SELECT * FROM LINHA_NEGOCIO"
		SQL = SQL & " WHERE "
		SQL = SQL & " CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"
		SQL = SQL & " AND CodLinha ='" & Replace(mCodLinha, "'", "''") & "'"
		mRset = mvarCn.Execute(SQL)
		If mRset.EOF Then
			If pModo = 1 Then
				mInclui = 1
			Else
				mvarRetorno = 45
				GoTo L_Sair
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo L_Sair
			Else
				mInclui = 0
			End If
		End If
		
' When CR_TrataErros returns 4, the handler resumes here and re-runs the same INSERT or UPDATE.
' The mInclui decision already made is reused, and the lookup is not repeated.
L_Grava: 
		If mInclui = 1 Then
			
			SQL = "INSERT INTO LINHA_NEGOCIO("
			SQL = SQL & " CodEmpresa,"
			SQL = SQL & " CodLinha,"
			SQL = SQL & " Descricao,"
			SQL = SQL & " Habilitado)"
			SQL = SQL & " VALUES ("
			SQL = SQL & "'" & Replace(mCodEmpresa, "'", "''") & "',"
			SQL = SQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mCodLinha) & "',"
			SQL = SQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mDenominacao) & "',"
			SQL = SQL & mHabilitado & ")"
			
		Else
			
			SQL = "UPDATE LINHA_NEGOCIO SET "
			' Denominacao is stored in the Descricao column. An update never changes the key
			' columns CodEmpresa and CodLinha.
			SQL = SQL & "Descricao ='" & CR77Lib.oLib.CR_fCheckTexto(mDenominacao) & "',"
			SQL = SQL & " Habilitado = " & mHabilitado
			SQL = SQL & " WHERE "
			SQL = SQL & " CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"
			SQL = SQL & " AND CodLinha ='" & Replace(mCodLinha, "'", "''") & "'"
			
		End If
		
		mvarCn.Execute(SQL)
		
		mvarRetorno = 0
		
L_Sair: 
		If Not mRset Is Nothing Then
			mRset.Close()
		End If
		mRset = Nothing
		Exit Sub
		
L_Erro: 
		If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
			Resume L_Grava
		End If
		mvarRetorno = 2
		Resume L_Sair
	End Sub
	
	''' <summary>
	''' Copies the current row into the properties. NULL text becomes an empty string and NULL
	''' Habilitado becomes 0. Descricao is trimmed when read.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo L_Erro
		Dim nRetorno As Short
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mvarDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mvarDset.Fields("CodEmpresa").Value
		End If
		
		If IsDBNull(mvarDset.Fields("CodLinha").Value) Then
			mCodLinha = ""
		Else
			mCodLinha = mvarDset.Fields("CodLinha").Value
		End If
		
		If IsDBNull(mvarDset.Fields("Descricao").Value) Then
			mDenominacao = ""
		Else
			mDenominacao = Trim(mvarDset.Fields("Descricao").Value)
		End If
		
		
		If IsDBNull(mvarDset.Fields("Habilitado").Value) Then
			mHabilitado = 0
		Else
			mHabilitado = mvarDset.Fields("Habilitado").Value
		End If
		
		mvarRetorno = 0
		
L_Sair: 
		Exit Sub
L_Erro: 
		' When the handler returns 5, Resume Next skips only the failing assignment and goes on
		' with the next field, so Retorno can still end as 0. Any other value sets Retorno to 2.
		nRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		If nRetorno = 5 Then
			Resume Next
		End If
		mvarRetorno = 2
	End Sub
	
	
	Public Sub Exclui()
		On Error GoTo L_Erro
		Dim SQL As String
		
		' The delete matches on both keys. Deleting a row that does not exist still leaves Retorno
		' at 0, because no affected-row count is checked.
		SQL = "DELETE FROM LINHA_NEGOCIO WHERE CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"
		SQL = SQL & " AND CodLinha='" & Replace(mCodLinha, "'", "''") & "'"
		mvarCn.Execute(SQL)
		
		mvarRetorno = 0
		
L_Sair: 
		Exit Sub
L_Erro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Errors from MoveNext are swallowed by On Error Resume Next. After the last row, or when
	''' MontaSet never opened a recordset, Retorno becomes 1.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				sMoveDados()
			End If
		End If
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		'UPGRADE_NOTE: O objeto mvarDset não poderá ser destruído até que seja 'coletado' pelo Coletor de Lixo do .NET. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mvarDset = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		'UPGRADE_NOTE: O objeto mvarCn não poderá ser destruído até que seja 'coletado' pelo Coletor de Lixo do .NET. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mvarCn = Nothing
		'UPGRADE_NOTE: O objeto mvarDset não poderá ser destruído até que seja 'coletado' pelo Coletor de Lixo do .NET. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mvarDset = Nothing
		' Starting the keys as empty strings lets the SQL builders concatenate them before any
		' property is set. Habilitado keeps its default of 0.
		mCodEmpresa = ""
		mCodLinha = ""
		mDenominacao = ""
		Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Disposal only closes the recordset, through Class_Terminate_VB6. The connection passed in
	''' through BD is left untouched.
	''' </summary>
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
