' Maintains RELDOC_HEADER rows keyed by rlhCodIdent over a caller-supplied ADODB connection,
' following the same pattern as oParamSindicato. MontaSet loads the whole table ordered by code
' and copies the first row into the properties. LeProximo advances through that recordset, and
' Salva and Exclui act on the current CodIdent. Results are reported through Retorno: 0 success, 1
' no row or end, 2 error.
Option Strict Off
Option Explicit On
Friend Class oRelatHeader
	Implements IDisposable
	
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Recordset kept open between MontaSet and LeProximo; it is closed before each reload and on
	''' Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	Private mvarTipoBanco As Short
	
	Private mrlhCodIdent As String
	Private mrlhDenominacao As String
	Private mrlhReserva As String
	
	Public Property CodIdent() As String
		Get
			CodIdent = mrlhCodIdent
		End Get
		Set(ByVal Value As String)
			mrlhCodIdent = Value
		End Set
	End Property
	
	Public Property Denominacao() As String
		Get
			Denominacao = mrlhDenominacao
		End Get
		Set(ByVal Value As String)
			mrlhDenominacao = Value
		End Set
	End Property
	
	Public Property Reserva() As String
		Get
			Reserva = mrlhReserva
		End Get
		Set(ByVal Value As String)
			mrlhReserva = Value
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
	
	Public Sub MontaSet()
		Dim sSql As String
		sSql = ""
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oRelatHeader:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo Trata
		' Any previous cursor is closed first, so a reload restarts from the first code.
		If Not (mvarDset Is Nothing) Then mvarDset.Close()
		mvarDset = Nothing
		
		' There is no filter: every header is read, whatever CodIdent holds.
		sSql = "SELECT * FROM RELDOC_HEADER ORDER BY rlhCodIdent"
		mvarDset = mvarCn.Execute(sSql)
		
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
	''' pModo 1 inserts and any other value updates. The pre-read gives 15 when inserting an
	''' existing code and 45 when updating a missing one.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short) 
		Dim sSql As String
		Dim pNewFlag As Short
		Dim dset As ADODB.Recordset
		sSql = ""
		On Error GoTo Trata
		
		sSql = "SELECT * FROM RELDOC_HEADER "
		sSql = sSql & " WHERE rlhCodIdent='" & Replace(mrlhCodIdent, "'", "''") & "'"
		
		dset = mvarCn.Execute(sSql)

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
			sSql = "INSERT INTO RELDOC_HEADER"
			' Only code and denomination are written; rlhReserva is read by sMoveDados but never
			' set here.
			sSql = sSql & "(rlhCodIdent,rlhDenominacao) VALUES ("
			sSql = sSql & "'" & Replace(mrlhCodIdent, "'", "''") & "',"
			sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto((mrlhDenominacao)) & "')"
		Else
			sSql = "UPDATE RELDOC_HEADER"
			sSql = sSql & " SET rlhDenominacao='" & CR77Lib.oLib.CR_fCheckTexto((mrlhDenominacao)) & "'"
			sSql = sSql & " WHERE rlhCodIdent='" & Replace(mrlhCodIdent, "'", "''") & "'"
		End If
		
		mvarCn.Execute(sSql)
		
		mvarRetorno = 0
' Shared exit for success, refusals and errors reached through Resume, so the pre-read recordset
' is closed whenever it was opened.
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
	''' DBNull becomes an empty string. Only the denomination is trimmed, so code and reserve keep
	''' whatever padding the column returns.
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
		
		If IsDBNull(mvarDset.Fields("rlhCodIdent").Value) Then
			mrlhCodIdent = ""
		Else
			mrlhCodIdent = mvarDset.Fields("rlhCodIdent").Value
		End If
		
		If IsDBNull(mvarDset.Fields("rlhDenominacao").Value) Then
			mrlhDenominacao = ""
		Else
			mrlhDenominacao = Trim(mvarDset.Fields("rlhDenominacao").Value)
		End If
		
		If IsDBNull(mvarDset.Fields("rlhReserva").Value) Then
			mrlhReserva = ""
		Else
			mrlhReserva = mvarDset.Fields("rlhReserva").Value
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
		
		sSql = "DELETE FROM RELDOC_HEADER WHERE rlhCodIdent='" & Replace(mrlhCodIdent, "'", "''") & "'"
		
		' Retorno is 0 even when no header had that code.
		mvarCn.Execute(sSql)
		mvarRetorno = 0
		Exit Sub
Trata: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	Public Sub LeProximo()
		' Suppresses errors from MoveNext. Call MontaSet first, or Retorno is simply 1.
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
		mrlhCodIdent = ""
		mrlhDenominacao = ""
		mrlhReserva = ""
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
        Call Class_Terminate_VB6()
    End Sub
#End Region
End Class
