' Manages VINC_CENTRO_RESULTADO rows that link a company, a CodCentroResultado and a
' CodCentroCusto. The three code properties serve both as the search key and as the place where
' fetched values land. A caller assigns BD and the codes, then calls MontaSet to count and open
' the matching rows joined with CENTRO_CUSTO and load the first one through sMoveDados. LeProximo
' then steps through the rest, and Salva and Exclui write using the same key. Outcomes come back
' in Retorno instead of exceptions: 0 success, 1 nothing found or end reached, 2 error, and 15 or
' 45 from Salva.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Class oVincCResultado
	Implements System.IDisposable
	
	Private mvarCn As ADODB.Connection = Nothing
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Status code read through Retorno. The public methods set it, and it keeps its last value
	''' until another call changes it.
	''' </summary>
	Private mvarRetorno As Short
	Private mvarTipoBanco As Short
	Private mvarNroRegs As Integer
	
	
	
	''' <summary>
	''' These three codes filter every query here, and sMoveDados overwrites them with the values of
	''' the current row.
	''' </summary>
	Private mvccCodEmpresa As String = ""
	Private mvccCodCentroResultado As String = ""
	Private mvccCodCentroCusto As String = ""
	
	Public ReadOnly Property NroRegs() As Integer
		Get
			NroRegs = mvarNroRegs
		End Get
	End Property
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mvccCodEmpresa
		End Get
		Set(ByVal Value As String)
			mvccCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodCentroResultado() As String
		Get
			CodCentroResultado = mvccCodCentroResultado
		End Get
		Set(ByVal Value As String)
			mvccCodCentroResultado = Value
		End Set
	End Property
	
	Public Property CodCentroCusto() As String
		Get
			CodCentroCusto = mvccCodCentroCusto
		End Get
		Set(ByVal Value As String)
			mvccCodCentroCusto = Value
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
		
		Dim SQL As String = ""
		
		' Without a connection the user sees a message box, Retorno becomes 2, and nothing is
		' queried.
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oVincCresultado:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
		Else
			
			On Error GoTo TrataErro
			
			' Counting first means an empty match returns 1 without opening a recordset. If the
			' count query fails, fCalcNroRegs returns its default 0, so the result is also 1.
			mvarNroRegs = fCalcNroRegs
			
			If mvarNroRegs = 0 Then
				mvarRetorno = 1
				Exit Sub
			End If
			
			If mvarDset IsNot Nothing Then
				mvarDset.Close()
				mvarDset = Nothing
			End If
			
			SQL = "SELECT * FROM VINC_CENTRO_RESULTADO, CENTRO_CUSTO "
			
			' Doubling single quotes keeps a code such as O'B inside the literal as 'O''B'.
			SQL = SQL & " WHERE vccCodEmpresa = '" & Replace(mvccCodEmpresa, "'", "''") & "'"
			SQL = SQL & " AND vccCodCentroResultado = '" & Replace(mvccCodCentroResultado, "'", "''") & "'"
			SQL = SQL & " AND vccCodCentroCusto = '" & Replace(mvccCodCentroCusto, "'", "''") & "'"
			' The join keeps only rows that have a CENTRO_CUSTO entry for the same vccCodEmpresa
			' and vccCodCentroCusto. fCalcNroRegs repeats the same conditions so that NroRegs
			' counts exactly these rows.
			SQL = SQL & " AND vccCodEmpresa=ccuCodEmpresa"
			SQL = SQL & " AND vccCodCentroCusto=ccuCodCentroCusto"
			SQL = SQL & " ORDER BY vccCodCentroCusto ASC"
			
			mvarDset = mvarCn.Execute(SQL, , 0)
			
			If mvarDset.EOF Then
				mvarRetorno = 1
				Exit Sub
			End If
			
			sMoveDados()
			
		End If
		
		Exit Sub
		
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		
	End Sub
	
	Private Function fCalcNroRegs() As Integer
		
		Dim SQL As String = ""
		
		On Error GoTo TrataErro
		
		SQL = "SELECT count(*) as C FROM VINC_CENTRO_RESULTADO, CENTRO_CUSTO "
		
		SQL = SQL & " WHERE vccCodEmpresa = '" & Replace(mvccCodEmpresa, "'", "''") & "'"
		SQL = SQL & " AND vccCodCentroResultado = '" & Replace(mvccCodCentroResultado, "'", "''") & "'"
		SQL = SQL & " AND vccCodCentroCusto = '" & Replace(mvccCodCentroCusto, "'", "''") & "'"
		SQL = SQL & " AND vccCodEmpresa=ccuCodEmpresa"
		SQL = SQL & " AND vccCodCentroCusto=ccuCodCentroCusto"
		
		Dim lNrs As ADODB.Recordset
		lNrs = mvarCn.Execute(SQL, , 0)
		
		If lNrs.EOF Then
			fCalcNroRegs = 0
		Else
			fCalcNroRegs = lNrs.Fields("c").Value
		End If
		
SaiFunc: 
		
		' This cleanup runs on success and after an error, so the count recordset is closed
		' whenever it was opened. After an error the function returns 0.
		If lNrs IsNot Nothing Then
			lNrs.Close()
		End If
		
		lNrs = Nothing
		
		Exit Function
		
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Calcula Nro. Registos")
		Resume SaiFunc
		
	End Function
	
	Public Sub Salva(ByVal pModo As Short)
		
		Dim SQL As String = ""
		
		On Error GoTo TrataErro
		
		SQL = "SELECT * FROM VINC_CENTRO_RESULTADO"
		
		SQL = SQL & " WHERE "
		SQL = SQL & " vccCodEmpresa ='" & Replace(mvccCodEmpresa, "'", "''") & "'"
		SQL = SQL & " AND vccCodCentroResultado ='" & Replace(mvccCodCentroResultado, "'", "''") & "'"
		SQL = SQL & " AND vccCodCentroCusto ='" & Replace(mvccCodCentroCusto, "'", "''") & "'"
		
		Dim lAcao As Short
		Dim lNrs As ADODB.Recordset
		lNrs = mvarCn.Execute(SQL, , 0)
		
		' Mode 1 inserts and needs the key to be absent, otherwise Retorno is 15. Any other mode
		' needs the key to be present, otherwise Retorno is 45; when it is present nothing is
		' written and Retorno is 0.
		If lNrs.EOF Then
			If pModo = 1 Then
				lAcao = 1
			Else
				mvarRetorno = 45
				GoTo SaiFunc
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo SaiFunc
			Else
				lAcao = 0
			End If
		End If
		
ATUALIZA: 
		If lAcao = 1 Then
			SQL = "INSERT INTO VINC_CENTRO_RESULTADO("
			SQL = SQL & " vccCodEmpresa,"
			SQL = SQL & " vccCodCentroResultado,"
			SQL = SQL & " vccCodCentroCusto)"
			SQL = SQL & " VALUES ("
			SQL = SQL & "'" & Replace(mvccCodEmpresa, "'", "''") & "',"
			SQL = SQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mvccCodCentroResultado) & "',"
			SQL = SQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mvccCodCentroCusto) & "')"
			mvarCn.Execute(SQL, , -1)
		End If
		
		mvarRetorno = 0
		
SaiFunc: 
		
		If lNrs IsNot Nothing Then
			lNrs.Close()
		End If
		
		lNrs = Nothing
		
		Exit Sub
		
TrataErro: 
		' When the handler returns 4, execution resumes at ATUALIZA and the insert is tried again.
		' Any other answer sets Retorno to 2 and goes to cleanup.
		If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
			Resume ATUALIZA
		End If
		mvarRetorno = 2
		Resume SaiFunc
		
	End Sub
	
	
	Private Sub sMoveDados()
		
		On Error GoTo TrataErro
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' A NULL column becomes "", so DBNull is never assigned to a String field.
		If IsDBNull(mvarDset.Fields("vccCodEmpresa").Value) Then
			mvccCodEmpresa = ""
		Else
			mvccCodEmpresa = mvarDset.Fields("vccCodEmpresa").Value
		End If
		
		If IsDBNull(mvarDset.Fields("vccCodCentroResultado").Value) Then
			mvccCodCentroResultado = ""
		Else
			mvccCodCentroResultado = mvarDset.Fields("vccCodCentroResultado").Value
		End If
		
		If IsDBNull(mvarDset.Fields("vccCodCentroCusto").Value) Then
			mvccCodCentroCusto = ""
		Else
			mvccCodCentroCusto = mvarDset.Fields("vccCodCentroCusto").Value
		End If
		
		mvarRetorno = 0
		
		Exit Sub
		
TrataErro: 
		' A handler result of 5 resumes at the statement after the failing one. One bad column
		' therefore does not stop the rest from loading, and Retorno still ends as 0.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
			Case 5
				Resume Next
		End Select
		mvarRetorno = 2
		
	End Sub
	
	Public Sub Exclui()
		
		Dim lSQL As String = ""
		
		On Error GoTo TrataErro
		
		lSQL = "DELETE FROM VINC_CENTRO_RESULTADO WHERE vccCodEmpresa = '" & Replace(mvccCodEmpresa, "'", "''") & "'"
		lSQL = lSQL & " AND vccCodCentroResultado = '" & Replace(mvccCodCentroResultado, "'", "''") & "'"
		lSQL = lSQL & " AND vccCodCentroCusto = '" & Replace(mvccCodCentroCusto, "'", "''") & "'"
		
		' No affected-row count is checked, so deleting a link that does not exist still sets
		' Retorno to 0.
		mvarCn.Execute(lSQL, , -1)
		
		mvarRetorno = 0
		
		Exit Sub
		
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		
	End Sub
	
	Public Sub LeProximo()
		
		' Errors are suppressed here, so a failing MoveNext falls through to the EOF test.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		
		' At the end of the rows Retorno becomes 1, and the properties keep the last row's values.
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		
	End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
	
	
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        ' Only the recordset is closed; the connection passed through BD stays open for the
        ' caller.
        If mvarDset IsNot Nothing Then
            mvarDset.Close()
        End If

        mvarDset = Nothing

    End Sub
	Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The recordset is closed whatever the value of disposing. A second Dispose finds mvarDset
    ''' already Nothing and does nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
