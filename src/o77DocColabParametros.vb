Option Strict Off
Option Explicit On
''' <summary>
''' Wraps DOCUMENTO_PARAMETRO rows, the file types of collaborator documents and the program that
''' shows each, keyed by TipoArquivo. Retorno is 0 on success, 1 for no row or end of list, 2 after an error, and 15 or 45
''' from Salva.
''' </summary>
Friend Class o77DocColabParametros
	Implements IDisposable
	
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	Private mvarTipoBanco As Short
	Private mvarTotalSet As Boolean
	
	Private mTipoArquivo As String
	Private mDenominacao As String
	Private mProgramaVisualizador As String
	
	''' <summary>
	''' The file type, e.g. PDF or DOC.
	''' </summary>
	Public Property TipoArquivo() As String
		Get
			TipoArquivo = mTipoArquivo
		End Get
		Set(ByVal Value As String)
			mTipoArquivo = Value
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
	
	''' <summary>
	''' The program, with its path, that shows the documents of this type.
	''' </summary>
	Public Property ProgramaVisualizador() As String
		Get
			ProgramaVisualizador = mProgramaVisualizador
		End Get
		Set(ByVal Value As String)
			mProgramaVisualizador = Value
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
	''' True lists every file type; False reads the one TipoArquivo.
	''' </summary>
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	Public Sub MontaSet()
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("o77DocColabParametros:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo Trata
		If Not (mvarDset Is Nothing) Then mvarDset.Close()
		mvarDset = Nothing
		
		If mvarTotalSet Then
			mvarDset = mvarCn.Execute("SELECT * FROM DOCUMENTO_PARAMETRO ORDER BY TipoArquivo")
		Else
			mvarDset = fComando("SELECT * FROM DOCUMENTO_PARAMETRO WHERE TipoArquivo = ?", mTipoArquivo).Execute()
		End If
		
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
	''' pModo 1 inserts and any other value updates. Retorno 15 means the file type already exists on
	''' insert, and 45 means it is missing on update.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim lCmd As ADODB.Command
		Dim dset As ADODB.Recordset
		On Error GoTo Trata
		
		dset = fComando("SELECT TipoArquivo FROM DOCUMENTO_PARAMETRO WHERE TipoArquivo = ?", mTipoArquivo).Execute()
		
		If dset.EOF Then
			If pModo <> 1 Then
				mvarRetorno = 45
				GoTo finaliza
			End If
			lCmd = fComando("INSERT INTO DOCUMENTO_PARAMETRO (Denominacao, ProgramaVisualizador, TipoArquivo) VALUES (?, ?, ?)", mDenominacao, mProgramaVisualizador, mTipoArquivo)
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo finaliza
			End If
			lCmd = fComando("UPDATE DOCUMENTO_PARAMETRO SET Denominacao = ?, ProgramaVisualizador = ? WHERE TipoArquivo = ?", mDenominacao, mProgramaVisualizador, mTipoArquivo)
		End If
		
		lCmd.Execute()
		
		mvarRetorno = 0
finaliza: 
		If Not dset Is Nothing Then dset.Close()
		dset = Nothing
		
		Exit Sub
Trata: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume finaliza
	End Sub
	
	Public Sub Exclui()
		On Error GoTo Trata
		
		fComando("DELETE FROM DOCUMENTO_PARAMETRO WHERE TipoArquivo = ?", mTipoArquivo).Execute()
		' Retorno is 0 even when no row had this code.
		mvarRetorno = 0
		Exit Sub
Trata: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	Public Sub LeProximo()
		' Errors are ignored. Once MoveNext passes the last row, EOF is set and Retorno becomes 1.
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
	
	''' <summary>
	''' A command on the connection with one parameter per value: text as varchar, numbers as
	''' integer.
	''' </summary>
	Private Function fComando(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Command
		Dim lCmd As New ADODB.Command
		Dim lValor As Object
		lCmd.ActiveConnection = mvarCn
		lCmd.CommandText = pSql
		For Each lValor In pValores
			If TypeOf lValor Is Integer Then
				lCmd.Parameters.Append(lCmd.CreateParameter("", ADODB.DataTypeEnum.adInteger, , , lValor))
			Else
				lCmd.Parameters.Append(lCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, , , lValor & ""))
			End If
		Next lValor
		fComando = lCmd
	End Function
	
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
		
		' Null columns load as empty text.
		mTipoArquivo = mvarDset.Fields("TipoArquivo").Value & ""
		mDenominacao = Trim(mvarDset.Fields("Denominacao").Value & "")
		mProgramaVisualizador = Trim(mvarDset.Fields("ProgramaVisualizador").Value & "")
		
		mvarRetorno = 0
		
		Exit Sub
Trata: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	Public Sub New()
		MyBase.New()
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTotalSet = True
		mTipoArquivo = ""
		mDenominacao = ""
		mProgramaVisualizador = ""
	End Sub
	
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then mvarDset.Close()
		mvarDset = Nothing
	End Sub
	
#Region "IDisposable Support"
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Closes only the record set. The caller's connection stays open.
        Call Class_Terminate_VB6()
    End Sub
#End Region
End Class
