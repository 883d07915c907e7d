' Reads and writes rows of SINDICATO_PARAM_GERAIS, one named parameter per union code and sequence
' number, over an ADODB connection the caller supplies through BD. MontaSet opens a recordset held
' in mvarDset and copies its first row into the properties. LeProximo steps through that same
' recordset, copying each next row. Salva and Exclui act on the row keyed by the current
' SindCodSindicato and SindNroSequencial, so loading a row first points them at it. Calls report
' through Retorno instead of raising.
Option Strict Off
Option Explicit On
Friend Class oParamSindicato
	Implements IDisposable
	
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Cursor shared by MontaSet, LeProximo and sMoveDados; it is replaced on each MontaSet and
	''' closed on Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Result of the last call: 0 success, 1 no row or end of set, 2 error, 15 insert of an
	''' existing key, 45 update of a missing key.
	''' </summary>
	Private mvarRetorno As Short
	Private mvarTipoBanco As Short
	''' <summary>
	''' When False, MontaSet always filters on SindNroSequencial.
	''' </summary>
	Private mvarTotalSet As Boolean
	
	Private mparSindCodSindicato As String
	Private mparSindNroSequencial As Short
	Private mparSindNomeParametro As String
	Private mparSindConteudoParam As String
	
	Public Property SindCodSindicato() As String
		Get
			SindCodSindicato = mparSindCodSindicato
		End Get
		Set(ByVal Value As String)
			mparSindCodSindicato = Value
		End Set
	End Property
	
	Public Property SindNroSequencial() As Short
		Get
			SindNroSequencial = mparSindNroSequencial
		End Get
		Set(ByVal Value As Short)
			mparSindNroSequencial = Value
		End Set
	End Property
	
	Public Property SindNomeParametro() As String
		Get
			SindNomeParametro = mparSindNomeParametro
		End Get
		Set(ByVal Value As String)
			mparSindNomeParametro = Value
		End Set
	End Property

	Public Property SindConteudoParam() As String
		Get
			SindConteudoParam = mparSindConteudoParam
		End Get
		Set(ByVal Value As String)
			mparSindConteudoParam = Value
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
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	Public Sub MontaSet()
		Dim sSelect As String
		sSelect = ""
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oParamEmpr:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo Trata
		' Closing the previous cursor means a reload discards any position LeProximo had reached.
		If Not (mvarDset Is Nothing) Then mvarDset.Close()
		mvarDset = Nothing

		sSelect = "SELECT * FROM SINDICATO_PARAM_GERAIS"
		' Single quotes are doubled so a code containing one stays inside a single SQL string
		' literal.
		sSelect = sSelect & " WHERE spgCodSindicato = '" & Replace(mparSindCodSindicato, "'", "''") & "'"
		If Not mvarTotalSet Then
			sSelect = sSelect & " AND spgCodParam = " & mparSindNroSequencial
		Else
			' A Short tests True when nonzero. With TotalSet on and NroSequencial 0, every
			' parameter of the union comes back ordered by spgCodParam, while 3 returns only
			' parameter 3.
			If (mparSindNroSequencial) Then
				sSelect = sSelect & " AND spgCodParam = " & mparSindNroSequencial
			Else
				sSelect = sSelect & " ORDER BY spgCodParam"
			End If
		End If
		mvarDset = mvarCn.Execute(sSelect)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		Exit Sub
Trata: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' pModo 1 inserts and any other value updates; a pre-read of the key decides whether the
	''' request fits the table.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim sSql As String
		Dim pNewFlag As Short
		Dim dset As ADODB.Recordset
		sSql = ""
		On Error GoTo Trata
		
		sSql = "SELECT * FROM SINDICATO_PARAM_GERAIS"
		sSql = sSql & " WHERE "
		sSql = sSql & " spgCodSindicato =" & "'" & Replace(mparSindCodSindicato, "'", "''") & "'"
		sSql = sSql & " AND spgCodParam = " & mparSindNroSequencial
		
		dset = mvarCn.Execute(sSql)

		' If the key is absent, only an insert proceeds and an update sets 45. If the key is
		' present, an insert sets 15 and an update proceeds.
		If dset.EOF Then
			If pModo = 1 Then 'MODO 1= Inserçao
				pNewFlag = 1
			Else
				mvarRetorno = 45
				GoTo finaliza
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo finaliza
			Else
				pNewFlag = 0
			End If
		End If
		
		If pNewFlag = 1 Then
			sSql = "INSERT INTO SINDICATO_PARAM_GERAIS("
			sSql = sSql & " spgCodSindicato,"
			sSql = sSql & " spgCodParam,"
			sSql = sSql & " spgDescricao,"
			sSql = sSql & "spgParametro)"
			sSql = sSql & " VALUES ("
			sSql = sSql & "'" & Replace(mparSindCodSindicato, "'", "''") & "',"
			sSql = sSql & mparSindNroSequencial & ","
			sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mparSindNomeParametro) & "',"
			sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mparSindConteudoParam) & "')"
			
		Else
			sSql = "UPDATE SINDICATO_PARAM_GERAIS SET "
			sSql = sSql & "spgDescricao =" & "'" & CR77Lib.oLib.CR_fCheckTexto(mparSindNomeParametro) & "',"
			sSql = sSql & "spgParametro =" & "'" & CR77Lib.oLib.CR_fCheckTexto(mparSindConteudoParam) & "'"
			sSql = sSql & " WHERE "
			sSql = sSql & " spgCodSindicato = " & "'" & Replace(mparSindCodSindicato, "'", "''") & "'"
			sSql = sSql & " AND spgCodParam = " & mparSindNroSequencial
		End If
		
		mvarCn.Execute((sSql))
		
		mvarRetorno = 0
' Reached on success, on both refusals and, through Resume, after an error, so the pre-read
' recordset is closed whenever it was opened.
finaliza: 
		If Not dset Is Nothing Then dset.Close()
		dset = Nothing
		
		Exit Sub
Trata: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume finaliza
	End Sub
	
	''' <summary>
	''' Copies the current row into the fields, turning DBNull into an empty string or 0 and
	''' trimming the two text columns. It also overwrites the key fields, so a later Salva or Exclui
	''' acts on the loaded row.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo Trata
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mvarDset.Fields("spgCodSindicato").Value) Then
			mparSindCodSindicato = ""
		Else
			mparSindCodSindicato = mvarDset.Fields("spgCodSindicato").Value
		End If
		If IsDBNull(mvarDset.Fields("spgCodParam").Value) Then
			mparSindNroSequencial = 0
		Else
			mparSindNroSequencial = mvarDset.Fields("spgCodParam").Value
		End If
		If IsDBNull(mvarDset.Fields("spgDescricao").Value) Then
			mparSindNomeParametro = ""
		Else
			mparSindNomeParametro = Trim(mvarDset.Fields("spgDescricao").Value)
		End If
		If IsDBNull(mvarDset.Fields("spgParametro").Value) Then
			mparSindConteudoParam = ""
		Else
			mparSindConteudoParam = Trim(mvarDset.Fields("spgParametro").Value)
		End If
		
		mvarRetorno = 0
		
		Exit Sub
Trata: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	Public Sub Exclui()
		Dim sSql As String
		sSql = ""
		On Error GoTo Trata
		
		sSql = "DELETE FROM SINDICATO_PARAM_GERAIS "
		sSql = sSql & " WHERE spgCodSindicato = '" & Replace(mparSindCodSindicato, "'", "''") & "'"
		sSql = sSql & " AND spgCodParam = " & mparSindNroSequencial
		
		mvarCn.Execute(sSql)
		' Retorno becomes 0 whether or not any row matched the key.
		mvarRetorno = 0
		
		Exit Sub
Trata: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	Public Sub LeProximo()
		' Errors from MoveNext are swallowed, so Retorno comes only from the EOF checks and
		' sMoveDados. MontaSet must run first, or Retorno is 1.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
			Call sMoveDados()
		End If
		
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	Public Sub New()
		MyBase.New()
		mvarCn = Nothing
		mvarDset = Nothing
		mparSindCodSindicato = ""
		mparSindNomeParametro = ""
		mparSindConteudoParam = ""
		Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then mvarDset.Close()
		mvarDset = Nothing
	End Sub
	
#Region "IDisposable Support"
    ' Destrutor
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Only the recordset is closed; the connection set through BD is left open.
        Call Class_Terminate_VB6()
    End Sub
#End Region
End Class
