Option Strict Off
Option Explicit On

''' <summary>
''' Access to an eSocial register of internship parties (teaching institutions, integration
''' agents): code, name, address, CNPJ and municipality, one table each with the same columns.
''' Retorno: 0 ok / record loaded, 1 end of set or not found, 2 error, 15 key exists, 45 key missing.
''' </summary>
Friend MustInherit Class o77EsoCadastro

	''' <summary>
	''' Set once by the subclass constructor and concatenated into the SQL text, because an ADO
	''' parameter can only carry a value, never a table name.
	''' </summary>
	Private ReadOnly mTabela As String
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	Private mTipoBanco As Short = -1
	''' <summary>
	''' Starts False, so MontaSet reads only the record of the current code unless TotalSet is set
	''' True first.
	''' </summary>
	Private mTotalSet As Boolean
	Private mRetorno As Short
	''' <summary>
	''' Holds the result of the last BuscaChave call, which Salva makes before it writes.
	''' </summary>
	Private mChaveExiste As Boolean

	Protected mCodigo As String = ""
	Protected mNome As String = ""
	Protected mTpLogradouro As String = ""
	Protected mDescLogradouro As String = ""
	Protected mNrLogradouro As String = ""
	Protected mComplemento As String = ""
	Protected mBairro As String = ""
	Protected mCidade As String = ""
	Protected mUF As String = ""
	Protected mCEP As String = ""
	Protected mCNPJ As String = ""
	Protected mCodMunicipio As String = ""

	Protected Sub New(ByVal pTabela As String)
		mTabela = pTabela
	End Sub

	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			mCnx = Value
		End Set
	End Property

	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property

	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property

	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property

	''' <summary>
	''' Each value becomes a varchar input parameter sized to its length but at least 1, so "" gets
	''' size 1 and "SP" size 2. The parameters bind by position, so the values must come in the
	''' order of the ? marks.
	''' </summary>
	Private Function Comando(ByVal pSql As String, ParamArray pValores() As String) As ADODB.Command
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = mCnx
		lCmd.CommandText = pSql
		For Each lValor As String In pValores
			lCmd.Parameters.Append(lCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(lValor)), lValor))
		Next
		Return lCmd
	End Function

	''' <summary>TotalSet: every record, by code; else the record of the code set.</summary>
	Public Sub MontaSet()
		On Error GoTo Trata_Erro
		If mTotalSet Then
			mDset = Comando("SELECT * FROM " & mTabela & " ORDER BY Codigo").Execute()
		Else
			mDset = Comando("SELECT * FROM " & mTabela & " WHERE Codigo = ?", mCodigo).Execute()
		End If
		' Loads the first row, or sets Retorno 1 when the query returned nothing.
		sMoveDados()
		Exit Sub
Trata_Erro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub

	''' <summary>
	''' Advances the set opened by MontaSet and loads the next row; Retorno turns 1 once the move
	''' passes the last row.
	''' </summary>
	Public Sub LeProximo()
		mDset.MoveNext()
		sMoveDados()
	End Sub

	Private Sub sMoveDados()
		' On an empty set or after the last row, only Retorno changes: the fields keep the values
		' of the row read before.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		' Null columns join with "" to give empty text, and every column is trimmed, the code
		' included.
		mCodigo = Trim(mDset.Fields("Codigo").Value & "")
		mNome = Trim(mDset.Fields("Nome").Value & "")
		mTpLogradouro = Trim(mDset.Fields("TpLogradouro").Value & "")
		mDescLogradouro = Trim(mDset.Fields("DescLogradouro").Value & "")
		mNrLogradouro = Trim(mDset.Fields("NrLogradouro").Value & "")
		mComplemento = Trim(mDset.Fields("Complemento").Value & "")
		mBairro = Trim(mDset.Fields("Bairro").Value & "")
		mCidade = Trim(mDset.Fields("Cidade").Value & "")
		mUF = Trim(mDset.Fields("UF").Value & "")
		mCEP = Trim(mDset.Fields("CEP").Value & "")
		mCNPJ = Trim(mDset.Fields("CNPJ").Value & "")
		mCodMunicipio = Trim(mDset.Fields("CodMunicipio").Value & "")
		mRetorno = 0
	End Sub

	''' <summary>True when the code set is already registered.</summary>
	Public Function BuscaChave() As Boolean
		mChaveExiste = Not Comando("SELECT Codigo FROM " & mTabela & " WHERE Codigo = ?", mCodigo).Execute().EOF
		BuscaChave = mChaveExiste
	End Function

	''' <summary>pModo 1 inserts (refused with 15 when the code exists), else updates (45 when it is missing).</summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo Trata_Erro
		' A refusal happens when the key's existence matches insert mode: inserting an existing
		' code gives True = True and so 15, and updating a missing code gives False = False and so
		' 45.
		If BuscaChave() = (pModo = 1) Then
			mRetorno = If(pModo = 1, 15, 45)
			' The refusal code is passed to CR77Lib.oErr.CR_Msg, and nothing is written.
			CR77Lib.oErr.CR_Msg(mRetorno, 16, "Salva")
			Exit Sub
		End If
		If pModo = 1 Then
			' Codigo is the last value in both the INSERT and the UPDATE, so one value list in the
			' same order serves both statements.
			Comando("INSERT INTO " & mTabela & " (Nome, TpLogradouro, DescLogradouro, NrLogradouro, Complemento, Bairro, Cidade, UF, CEP, CNPJ, CodMunicipio, Codigo) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
				mNome, mTpLogradouro, mDescLogradouro, mNrLogradouro, mComplemento, mBairro, mCidade, mUF, mCEP, mCNPJ, mCodMunicipio, mCodigo).Execute()
		Else
			Comando("UPDATE " & mTabela & " SET Nome = ?, TpLogradouro = ?, DescLogradouro = ?, NrLogradouro = ?, Complemento = ?, Bairro = ?, Cidade = ?, UF = ?, CEP = ?, CNPJ = ?, CodMunicipio = ? WHERE Codigo = ?",
				mNome, mTpLogradouro, mDescLogradouro, mNrLogradouro, mComplemento, mBairro, mCidade, mUF, mCEP, mCNPJ, mCodMunicipio, mCodigo).Execute()
		End If
		' Reached only when the command ran without raising an error.
		mRetorno = 0
		Exit Sub
Trata_Erro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0)
		mRetorno = 2
	End Sub

	Public Sub Exclui()
		On Error GoTo Trata_Erro
		' No check for the row first: Retorno is 0 even when nothing was deleted.
		Comando("DELETE FROM " & mTabela & " WHERE Codigo = ?", mCodigo).Execute()
		mRetorno = 0
		Exit Sub
Trata_Erro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)
		mRetorno = 2
	End Sub

End Class
