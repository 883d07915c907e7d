Option Strict Off
Option Explicit On
''' <summary>
''' Wraps RELDOC_DETAL rows, the documents of a RELDOC_HEADER entry, keyed by rldCodIdent and
''' rldCodDetal. Retorno is 0 on success, 1 for no row or end of list, 2 after an error, and 15 or
''' 45 from Salva.
''' </summary>
Friend Class o77RelDocUsuarioDetalhe
	Implements IDisposable
	
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	Private mvarTipoBanco As Short
	Private mvarTotalSet As Boolean
	Private mvarTpAcesso As Short
	
	Private mrldCodIdent As String
	Private mrldCodDetal As String
	Private mrldDenominacao As String
	Private mrldNomeExt As String
	Private mrldNroTabelas As Short
	Private mrldEscopo As Short
	Private mrldNroModulo As Short
	Private mrldNivelAcesso As Short
	Private mrldIdDono As String
	
	Public Property CodIdent() As String
		Get
			CodIdent = mrldCodIdent
		End Get
		Set(ByVal Value As String)
			mrldCodIdent = Value
		End Set
	End Property
	
	Public Property CodDetal() As String
		Get
			CodDetal = mrldCodDetal
		End Get
		Set(ByVal Value As String)
			mrldCodDetal = Value
		End Set
	End Property
	
	Public Property Denominacao() As String
		Get
			Denominacao = mrldDenominacao
		End Get
		Set(ByVal Value As String)
			mrldDenominacao = Value
		End Set
	End Property
	
	''' <summary>
	''' The external file of the document or report, with its path.
	''' </summary>
	Public Property NomeExt() As String
		Get
			NomeExt = mrldNomeExt
		End Get
		Set(ByVal Value As String)
			mrldNomeExt = Value
		End Set
	End Property
	
	Public Property NroTabelas() As Short
		Get
			NroTabelas = mrldNroTabelas
		End Get
		Set(ByVal Value As Short)
			mrldNroTabelas = Value
		End Set
	End Property
	
	''' <summary>
	''' 0 public, 1 profile (IdDono holds the profile), 2 private (IdDono holds the user).
	''' </summary>
	Public Property Escopo() As Short
		Get
			Escopo = mrldEscopo
		End Get
		Set(ByVal Value As Short)
			mrldEscopo = Value
		End Set
	End Property
	
	''' <summary>
	''' The module the document belongs to; -1 when none was chosen.
	''' </summary>
	Public Property NroModulo() As Short
		Get
			NroModulo = mrldNroModulo
		End Get
		Set(ByVal Value As Short)
			mrldNroModulo = Value
		End Set
	End Property
	
	Public Property NivelAcesso() As Short
		Get
			NivelAcesso = mrldNivelAcesso
		End Get
		Set(ByVal Value As Short)
			mrldNivelAcesso = Value
		End Set
	End Property
	
	Public Property IdDono() As String
		Get
			IdDono = mrldIdDono
		End Get
		Set(ByVal Value As String)
			mrldIdDono = Value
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
	''' True lists the documents of CodIdent; False reads the one document CodIdent/CodDetal.
	''' </summary>
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	''' <summary>
	''' 0 reads every document (administrator); 1 only those the user may see: public ones, those
	''' of the user's profiles and the user's own (IdDono).
	''' </summary>
	Public WriteOnly Property TpAcesso() As Short
		Set(ByVal Value As Short)
			mvarTpAcesso = Value
		End Set
	End Property
	
	''' <summary>
	''' pPerfis is the user's profiles as a quoted, comma-separated list ('ADM','FIN'), used when
	''' TpAcesso is 1; each profile goes to the query as a parameter.
	''' </summary>
	Public Sub MontaSet(ByVal pPerfis As String)
		Dim sSql As String
		Dim lCmd As ADODB.Command
		Dim lsPerfil As Object
		Dim lsMarcas As String
		sSql = ""
		lsMarcas = ""
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("o77RelDocUsuarioDetalhe:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo Trata
		If Not (mvarDset Is Nothing) Then mvarDset.Close()
		mvarDset = Nothing
		
		lCmd = New ADODB.Command
		lCmd.ActiveConnection = mvarCn
		
		sSql = "SELECT * FROM RELDOC_DETAL WHERE rldCodIdent = ?"
		lCmd.Parameters.Append(lCmd.CreateParameter("rldCodIdent", ADODB.DataTypeEnum.adVarChar, , , mrldCodIdent))
		If mvarTotalSet Then
			If mvarTpAcesso <> 0 Then
				sSql = sSql & " AND (rldEscopo = 0"
				sSql = sSql & " OR (rldEscopo = 2 AND UPPER(rldIdDono) = ?)"
				lCmd.Parameters.Append(lCmd.CreateParameter("rldIdDono", ADODB.DataTypeEnum.adVarChar, , , UCase(mrldIdDono)))
				For Each lsPerfil In Split(pPerfis & "", ",")
					If Trim(lsPerfil) <> "" Then
						lsMarcas = lsMarcas & IIf(lsMarcas = "", "?", ",?")
						lCmd.Parameters.Append(lCmd.CreateParameter("rldPerfil", ADODB.DataTypeEnum.adVarChar, , , Replace(Trim(lsPerfil), "'", "")))
					End If
				Next lsPerfil
				If lsMarcas <> "" Then
					sSql = sSql & " OR (rldEscopo = 1 AND rldIdDono IN (" & lsMarcas & "))"
				End If
				sSql = sSql & ")"
			End If
			sSql = sSql & " ORDER BY rldCodDetal"
		Else
			sSql = sSql & " AND rldCodDetal = ?"
			lCmd.Parameters.Append(lCmd.CreateParameter("rldCodDetal", ADODB.DataTypeEnum.adVarChar, , , mrldCodDetal))
		End If
		lCmd.CommandText = sSql
		mvarDset = lCmd.Execute()
		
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
	''' pModo 1 inserts and any other value updates. Retorno 15 means the document already exists on
	''' insert, and 45 means it is missing on update.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim lCmd As ADODB.Command
		Dim dset As ADODB.Recordset
		On Error GoTo Trata
		
		lCmd = fComando("SELECT rldCodDetal FROM RELDOC_DETAL WHERE rldCodIdent = ? AND rldCodDetal = ?", mrldCodIdent, mrldCodDetal)
		dset = lCmd.Execute()
		
		If dset.EOF Then
			If pModo <> 1 Then
				mvarRetorno = 45
				GoTo finaliza
			End If
			lCmd = fComando("INSERT INTO RELDOC_DETAL (rldDenominacao, rldNomeExt, rldNroTabelas, rldEscopo, rldNroModulo, rldNivelAcesso, rldIdDono, rldCodIdent, rldCodDetal) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)", _
				mrldDenominacao, mrldNomeExt, CInt(mrldNroTabelas), CInt(mrldEscopo), CInt(mrldNroModulo), CInt(mrldNivelAcesso), mrldIdDono, mrldCodIdent, mrldCodDetal)
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo finaliza
			End If
			lCmd = fComando("UPDATE RELDOC_DETAL SET rldDenominacao = ?, rldNomeExt = ?, rldNroTabelas = ?, rldEscopo = ?, rldNroModulo = ?, rldNivelAcesso = ?, rldIdDono = ? WHERE rldCodIdent = ? AND rldCodDetal = ?", _
				mrldDenominacao, mrldNomeExt, CInt(mrldNroTabelas), CInt(mrldEscopo), CInt(mrldNroModulo), CInt(mrldNivelAcesso), mrldIdDono, mrldCodIdent, mrldCodDetal)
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
		
		fComando("DELETE FROM RELDOC_DETAL WHERE rldCodIdent = ? AND rldCodDetal = ?", mrldCodIdent, mrldCodDetal).Execute()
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
		
		' Null columns load as empty text or 0.
		mrldCodIdent = mvarDset.Fields("rldCodIdent").Value & ""
		mrldCodDetal = mvarDset.Fields("rldCodDetal").Value & ""
		mrldDenominacao = Trim(mvarDset.Fields("rldDenominacao").Value & "")
		mrldNomeExt = Trim(mvarDset.Fields("rldNomeExt").Value & "")
		mrldNroTabelas = Val(mvarDset.Fields("rldNroTabelas").Value & "")
		mrldEscopo = Val(mvarDset.Fields("rldEscopo").Value & "")
		mrldNroModulo = Val(mvarDset.Fields("rldNroModulo").Value & "")
		mrldNivelAcesso = Val(mvarDset.Fields("rldNivelAcesso").Value & "")
		mrldIdDono = Trim(mvarDset.Fields("rldIdDono").Value & "")
		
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
		mrldCodIdent = ""
		mrldCodDetal = ""
		mrldDenominacao = ""
		mrldNomeExt = ""
		mrldIdDono = ""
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
