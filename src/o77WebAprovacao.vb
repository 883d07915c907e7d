' Maps rows of the WEB_APROVACAO table to properties: a Rotina key, a Niveis value, ten
' CodPessoa/SN pairs, CodPessoaResp and Habilitado. The caller assigns an open ADODB connection
' through BD. MontaSet then queries the table and loads the first row through sMoveDados, and
' LeProximo walks the same recordset one row at a time. Salva writes the current property values
' back as an INSERT or an UPDATE keyed by Rotina, and ExcluiRotina deletes by that key. Every
' operation reports through Retorno rather than raising errors, and Dispose closes any recordset
' still held.
Option Strict Off
Option Explicit On
Friend Class o77WebAprovacao
	Implements IDisposable
	
	' **********************************************************************************
	' VARIÁVEIS LOCAIS
	' **********************************************************************************
	Private mvarCn	As ADODB.Connection 'cópia local do Banco de Dados
	''' <summary>
	''' Recordset kept open between MontaSet and LeProximo; its cursor position decides which row
	''' the properties currently hold. MontaSet replaces it, and ExcluiRotina and Dispose close it.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Status of the last operation: 0 success, 1 no row or end of set, 2 missing connection or
	''' error, and 15 or 45 set only by Salva when the key check refuses the write.
	''' </summary>
	Private mvarRetorno As Short
	
	Private mvarTipoBanco As Short
	
	''' <summary>
	''' Zero sorts MontaSet results by Rotina ascending; any other value sorts them descending.
	''' </summary>
	Private mvarOrdemSet As Short
	''' <summary>
	''' Zero limits MontaSet to rows whose Rotina equals the Rotina property; any other value
	''' selects every row in the table.
	''' </summary>
	Private mvarTotalSet As Short
	
	' ************************************************************
	' PROPRIEDADES
	' ************************************************************
	
	' *******************************************
	' PROPRIEDADES DA TABELA WEB_APROVACAO
	' *******************************************
	Private mRotina As Short
	''' <summary>
	''' Key used in the WHERE clause of MontaSet (when TotalSet is 0), Salva and ExcluiRotina,
	''' concatenated into the SQL as a bare number.
	''' </summary>
	Public Property Rotina() As Short
		Get
			Rotina = mRotina
		End Get
		Set(ByVal Value As Short)
			mRotina = Value
		End Set
	End Property
	Private mNiveis As Short
	Public Property Niveis() As Short
		Get
			Niveis = mNiveis
		End Get
		Set(ByVal Value As Short)
			mNiveis = Value
		End Set
	End Property
	''' <summary>
	''' The ten CodPessoa/SN pairs are loaded and saved in the same numbered order; a null column
	''' loads as 0.
	''' </summary>
	Private mCodPessoa1 As Integer
	Public Property CodPessoa1() As Integer
		Get
			CodPessoa1 = mCodPessoa1
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa1 = Value
		End Set
	End Property
	Private mSN1 As Short
	Public Property SN1() As Short
		Get
			SN1 = mSN1
		End Get
		Set(ByVal Value As Short)
			mSN1 = Value
		End Set
	End Property
	Private mCodPessoa2 As Integer
	Public Property CodPessoa2() As Integer
		Get
			CodPessoa2 = mCodPessoa2
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa2 = Value
		End Set
	End Property
	Private mSN2 As Short
	Public Property SN2() As Short
		Get
			SN2 = mSN2
		End Get
		Set(ByVal Value As Short)
			mSN2 = Value
		End Set
	End Property
	Private mCodPessoa3 As Integer
	Public Property CodPessoa3() As Integer
		Get
			CodPessoa3 = mCodPessoa3
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa3 = Value
		End Set
	End Property
	Private mSN3 As Short
	Public Property SN3() As Short
		Get
			SN3 = mSN3
		End Get
		Set(ByVal Value As Short)
			mSN3 = Value
		End Set
	End Property
	Private mCodPessoa4 As Integer
	Public Property CodPessoa4() As Integer
		Get
			CodPessoa4 = mCodPessoa4
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa4 = Value
		End Set
	End Property
	Private mSN4 As Short
	Public Property SN4() As Short
		Get
			SN4 = mSN4
		End Get
		Set(ByVal Value As Short)
			mSN4 = Value
		End Set
	End Property
	Private mCodPessoa5 As Integer
	Public Property CodPessoa5() As Integer
		Get
			CodPessoa5 = mCodPessoa5
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa5 = Value
		End Set
	End Property
	Private mSN5 As Short
	Public Property SN5() As Short
		Get
			SN5 = mSN5
		End Get
		Set(ByVal Value As Short)
			mSN5 = Value
		End Set
	End Property
	Private mCodPessoa6 As Integer
	Public Property CodPessoa6() As Integer
		Get
			CodPessoa6 = mCodPessoa6
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa6 = Value
		End Set
	End Property
	Private mSN6 As Short
	Public Property SN6() As Short
		Get
			SN6 = mSN6
		End Get
		Set(ByVal Value As Short)
			mSN6 = Value
		End Set
	End Property
	Private mCodPessoa7 As Integer
	Public Property CodPessoa7() As Integer
		Get
			CodPessoa7 = mCodPessoa7
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa7 = Value
		End Set
	End Property
	Private mSN7 As Short
	Public Property SN7() As Short
		Get
			SN7 = mSN7
		End Get
		Set(ByVal Value As Short)
			mSN7 = Value
		End Set
	End Property
	Private mCodPessoa8 As Integer
	Public Property CodPessoa8() As Integer
		Get
			CodPessoa8 = mCodPessoa8
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa8 = Value
		End Set
	End Property
	Private mSN8 As Short
	Public Property SN8() As Short
		Get
			SN8 = mSN8
		End Get
		Set(ByVal Value As Short)
			mSN8 = Value
		End Set
	End Property
	Private mCodPessoa9 As Integer
	Public Property CodPessoa9() As Integer
		Get
			CodPessoa9 = mCodPessoa9
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa9 = Value
		End Set
	End Property
	Private mSN9 As Short
	Public Property SN9() As Short
		Get
			SN9 = mSN9
		End Get
		Set(ByVal Value As Short)
			mSN9 = Value
		End Set
	End Property
	Private mCodPessoa10 As Integer
	Public Property CodPessoa10() As Integer
		Get
			CodPessoa10 = mCodPessoa10
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa10 = Value
		End Set
	End Property
	Private mSN10 As Short
	Public Property SN10() As Short
		Get
			SN10 = mSN10
		End Get
		Set(ByVal Value As Short)
			mSN10 = Value
		End Set
	End Property
	Private mCodPessoaResp As Integer
	Public Property CodPessoaResp() As Integer
		Get
			CodPessoaResp = mCodPessoaResp
		End Get
		Set(ByVal Value As Integer)
			mCodPessoaResp = Value
		End Set
	End Property
	Private mHabilitado As Short
	Public Property Habilitado() As Short
		Get
			Habilitado = mHabilitado
		End Get
		Set(ByVal Value As Short)
			mHabilitado = Value
		End Set
	End Property
	
	' *************************************
	' PROPRIEDADES COMUNS PARA TODAS AS TABELAS
	' *************************************
	
	Public Property TotalSet() As Short
		Get
			TotalSet = mvarTotalSet
		End Get
		Set(ByVal Value As Short)
			mvarTotalSet = Value
		End Set
	End Property
	''' <summary>
	''' Must be assigned before any query. MontaSet and ExcluiRotina show a message and return 2
	''' without it. Salva has no such test, so it fails on its first Execute and also ends with 2.
	''' </summary>
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal value As ADODB.Connection)
			mvarCn = value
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
	
	' ***************************
	' MÉTODO: MONTASET
	' ***************************
	Public Sub MontaSet()
		Dim sCmd As String
		
		' *****************************************************
		' VERIFICA SE O BD FOI INFORMADO
		' *****************************************************
		If mvarCn Is Nothing Then
			' Returns before the recordset is touched, so a set opened earlier stays where it was.
			VBLibrary.VB6Methods.MsgBox6("o77WebAprovacao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		' *****************************************************
		' MONTA A STRING DE BUSCA
		' *****************************************************
		On Error GoTo TrataErro
		sCmd = "SELECT * FROM WEB_APROVACAO"
		' Rotina 7 with TotalSet 0 and OrdemSet 0 gives "SELECT * FROM WEB_APROVACAO WHERE Rotina
		' = 7 ORDER BY Rotina ASC". With TotalSet 1 and OrdemSet 1 it gives "SELECT * FROM
		' WEB_APROVACAO ORDER BY Rotina DESC".
		If mvarTotalSet = 0 Then
			sCmd = sCmd & " WHERE Rotina = " & mRotina
		End If
		If mvarOrdemSet = 0 Then
			sCmd = sCmd & " ORDER BY Rotina ASC"
		Else
			sCmd = sCmd & " ORDER BY Rotina DESC"
		End If
		' Closes the previous set before replacing it. The State test skips a set that is already
		' closed, so repeated MontaSet calls do not fail here.
		If Not mvarDset Is Nothing AndAlso mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
		' The returned recordset becomes the shared cursor that sMoveDados reads and LeProximo
		' advances.
		mvarDset = mvarCn.Execute(sCmd, , 0)
		
		
		' *****************************************************
		' VERIFICA SE EXISTE ALGUMA DADO NO SET. SE CHEGOU A
		' UMA CRITICA ENTÃO NÃO EXISTE DADO PARA A STRING
		' *****************************************************
		If mvarDset.EOF Then
			' With no matching row the properties are not cleared, so they keep whatever values
			' they held before this call.
			mvarRetorno = 1
			Exit Sub
		End If
		
		' *****************************************************
		' MOVE OS DADOS PARA AS PROPRIEDADES
		' *****************************************************
		Call sMoveDados()
		Exit Sub
		
TrataErro: 
		' Any ADO error, such as bad SQL or a dropped connection, is passed to CR_TrataErros and
		' reported as 2.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	'******************************
	' MÉTODO: EXCLUIROTINA
	'******************************
	Public Sub ExcluiRotina()
		Dim sCmd As String
		
		' *****************************************************
		' VERIFICA SE O BD FOI INFORMADO
		' *****************************************************
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("o77WebAprovacao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ExcluiRotina")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo TrataErro
		' The open set from MontaSet is closed first, so stepping with LeProximo has to restart
		' with a new MontaSet, and a second call finds no set to close.
		If Not mvarDset Is Nothing Then mvarDset.Close()
		' After this, LeProximo and sMoveDados find no set and return 1 until MontaSet runs again.
		mvarDset = Nothing
		
		' *****************************************************
		' EXCLUI ROTINA
		' *****************************************************
		
		sCmd = "DELETE FROM WEB_APROVACAO"
		' Rotina 7 gives "DELETE FROM WEB_APROVACAO WHERE Rotina = 7", which removes every row
		' carrying that key.
		sCmd = sCmd & " WHERE Rotina = " & mRotina
		mvarCn.Execute(sCmd, , -1)
		' Set to 0 even when no row matched, so success here does not mean a row existed.
		mvarRetorno = 0
		
		Exit Sub
TrataErro: 
		' On a failed delete the recordset is already released, so only a new MontaSet restores
		' stepping.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExcluiRotina")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	' *******************************
	' PROPRIEDADE: ORDEMSET
	' *******************************
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	
	' **********************************************************************************
	' ROTINAS DE USO PRIVADO
	' **********************************************************************************
	
	' *************************************************
	' ROTINA: MOVEDADOS
	' OBJETIVO: MOVER OS DADOS DO SET PARA AS VARIÁVEIS
	' *************************************************
	Private Sub sMoveDados()
		
		' *******************************************************************
		' MOVE OS CAMPOS PARA AS PROPRIEDADES DO OBJETO WEB_APROVACAO COM VALIDACAO
		' *******************************************************************
		On Error GoTo TrataErro
		' Guards callers reaching this after ExcluiRotina released the set or after the cursor ran
		' past the last row.
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Each column maps a null to 0, otherwise the value is converted implicitly under Option
		' Strict Off. A value out of the target type's range raises an error that jumps to
		' TrataErro. In that case the fields already read keep the new row's values and the later
		' ones keep the old row's.
		If IsDBNull(mvarDset.Fields("Rotina").Value) Then
			mRotina = 0
		Else
			mRotina = mvarDset.Fields("Rotina").Value
		End If
		If IsDBNull(mvarDset.Fields("Niveis").Value) Then
			mNiveis = 0
		Else
			' Trim turns the value into text, which is converted back to Short: a stored 3 becomes
			' "3" and then 3. Text that is not numeric takes the error path.
			mNiveis = Trim(mvarDset.Fields("Niveis").Value)
		End If
		If IsDBNull(mvarDset.Fields("CodPessoa1").Value) Then
			mCodPessoa1 = 0
		Else
			' Goes through the property setter instead of the field; the setter only stores the
			' value, so the effect is the same.
			CodPessoa1 = mvarDset.Fields("CodPessoa1").Value
		End If
		If IsDBNull(mvarDset.Fields("SN1").Value) Then
			mSN1 = 0
		Else
			mSN1 = mvarDset.Fields("SN1").Value
		End If
		If IsDBNull(mvarDset.Fields("CodPessoa2").Value) Then
			mCodPessoa2 = 0
		Else
			CodPessoa2 = mvarDset.Fields("CodPessoa2").Value
		End If
		If IsDBNull(mvarDset.Fields("SN2").Value) Then
			mSN2 = 0
		Else
			mSN2 = mvarDset.Fields("SN2").Value
		End If
		If IsDBNull(mvarDset.Fields("CodPessoa3").Value) Then
			mCodPessoa3 = 0
		Else
			CodPessoa3 = mvarDset.Fields("CodPessoa3").Value
		End If
		If IsDBNull(mvarDset.Fields("SN3").Value) Then
			mSN3 = 0
		Else
			mSN3 = mvarDset.Fields("SN3").Value
		End If
		If IsDBNull(mvarDset.Fields("CodPessoa4").Value) Then
			mCodPessoa4 = 0
		Else
			CodPessoa4 = mvarDset.Fields("CodPessoa4").Value
		End If
		If IsDBNull(mvarDset.Fields("SN4").Value) Then
			mSN4 = 0
		Else
			mSN4 = mvarDset.Fields("SN4").Value
		End If
		If IsDBNull(mvarDset.Fields("CodPessoa5").Value) Then
			mCodPessoa5 = 0
		Else
			CodPessoa5 = mvarDset.Fields("CodPessoa5").Value
		End If
		If IsDBNull(mvarDset.Fields("SN5").Value) Then
			mSN5 = 0
		Else
			mSN5 = mvarDset.Fields("SN5").Value
		End If
		If IsDBNull(mvarDset.Fields("CodPessoa6").Value) Then
			mCodPessoa6 = 0
		Else
			CodPessoa6 = mvarDset.Fields("CodPessoa6").Value
		End If
		If IsDBNull(mvarDset.Fields("SN6").Value) Then
			mSN6 = 0
		Else
			mSN6 = mvarDset.Fields("SN6").Value
		End If
		If IsDBNull(mvarDset.Fields("CodPessoa7").Value) Then
			mCodPessoa7 = 0
		Else
			CodPessoa7 = mvarDset.Fields("CodPessoa7").Value
		End If
		If IsDBNull(mvarDset.Fields("SN7").Value) Then
			mSN7 = 0
		Else
			mSN7 = mvarDset.Fields("SN7").Value
		End If
		If IsDBNull(mvarDset.Fields("CodPessoa8").Value) Then
			mCodPessoa8 = 0
		Else
			CodPessoa8 = mvarDset.Fields("CodPessoa8").Value
		End If
		If IsDBNull(mvarDset.Fields("SN8").Value) Then
			mSN8 = 0
		Else
			mSN8 = mvarDset.Fields("SN8").Value
		End If
		If IsDBNull(mvarDset.Fields("CodPessoa9").Value) Then
			mCodPessoa9 = 0
		Else
			CodPessoa9 = mvarDset.Fields("CodPessoa9").Value
		End If
		If IsDBNull(mvarDset.Fields("SN9").Value) Then
			mSN9 = 0
		Else
			mSN9 = mvarDset.Fields("SN9").Value
		End If
		If IsDBNull(mvarDset.Fields("CodPessoa10").Value) Then
			mCodPessoa10 = 0
		Else
			CodPessoa10 = mvarDset.Fields("CodPessoa10").Value
		End If
		If IsDBNull(mvarDset.Fields("SN10").Value) Then
			mSN10 = 0
		Else
			mSN10 = mvarDset.Fields("SN10").Value
		End If
		If IsDBNull(mvarDset.Fields("CodPessoaResp").Value) Then
			mCodPessoaResp = 0
		Else
			CodPessoaResp = mvarDset.Fields("CodPessoaResp").Value
		End If
		If IsDBNull(mvarDset.Fields("Habilitado").Value) Then
			mHabilitado = 0
		Else
			mHabilitado = mvarDset.Fields("Habilitado").Value
		End If
		' Reached only after all 24 columns are read without error; MontaSet and LeProximo rely on
		' this to report success.
		mvarRetorno = 0
		Exit Sub
		
TrataErro: 
		' Reported as 2 to the caller of MontaSet or LeProximo, with the properties partly
		' updated.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	' ***********************************************************************************
	' ROTINAS DE USO PÚBLICO
	' ***********************************************************************************
	
	' ******************************************************
	' ROTINA: SALVA
	' OBJETIVO: SALVAR AS DADOS CONTIDOS NAS PROPRIEDADES
	' PARÂMETROS:
	' 1- MODO:	1= FORMANDO STRING PARA INCLUSÃO
	'			2= FORMANDO STRING PARA ALTERAÇÃO
	' ******************************************************
	Public Sub Salva(ByVal pModo As Short)
		' 1 selects the INSERT text and 0 the UPDATE text; it is set only after the key check
		' below.
		Dim Novo As Short
		Dim sCmd As String
		Dim dSet As ADODB.Recordset
		
		' *****************************************************
		' MONTA A STRING DE BUSCA
		' *****************************************************
		On Error GoTo TrataErro
		' Rotina 7 gives "SELECT * FROM WEB_APROVACAO WHERE  Rotina =7". This is used only to
		' learn whether the key already exists.
		sCmd = "SELECT * FROM WEB_APROVACAO"
		sCmd = sCmd & " WHERE "
		sCmd = sCmd & " Rotina =" & mRotina
		dSet = mvarCn.Execute(sCmd, , 0)
		
		' *****************************************************
		' VERIFICA SE JÁ EXISTE UM REGISTRO COM A CHAVE
		' GERA CRITICA SE FOR INCLUSAO, POIS NÃO É PERMITIDO
		' CHAVES REPETIDAS.
		' *****************************************************
		If dSet.EOF Then
			' No row and mode 1 is the only way to reach the INSERT.
			If pModo = 1 Then
				Novo = 1
			Else
				' No row while changing an existing key: nothing is written and 45 is returned.
				mvarRetorno = 45
				GoTo TerminaSalva
			End If
		Else
			If pModo = 1 Then
				' Mode 1 on an existing key is refused with 15, so duplicate keys are never
				' inserted by this method.
				mvarRetorno = 15
				GoTo TerminaSalva
			Else
				' Any mode other than 1 with an existing row updates it, so 2 and, for example, 3
				' behave alike.
				Novo = 0
			End If
		End If
		
		' *****************************************************
		' CRIA STRING DE INCLUSAO OU ALTERACAO
		' *****************************************************
		If Novo = 1 Then
			' The column list and the VALUES list below must stay in the same order and count (24
			' each), or values land in the wrong columns.
			sCmd = "INSERT INTO WEB_APROVACAO("
			sCmd = sCmd & " Rotina,"
			sCmd = sCmd & " Niveis,"
			sCmd = sCmd & " CodPessoa1,"
			sCmd = sCmd & " SN1,"
			sCmd = sCmd & " CodPessoa2,"
			sCmd = sCmd & " SN2,"
			sCmd = sCmd & " CodPessoa3,"
			sCmd = sCmd & " SN3,"
			sCmd = sCmd & " CodPessoa4,"
			sCmd = sCmd & " SN4,"
			sCmd = sCmd & " CodPessoa5,"
			sCmd = sCmd & " SN5,"
			sCmd = sCmd & " CodPessoa6,"
			sCmd = sCmd & " SN6,"
			sCmd = sCmd & " CodPessoa7,"
			sCmd = sCmd & " SN7,"
			sCmd = sCmd & " CodPessoa8,"
			sCmd = sCmd & " SN8,"
			sCmd = sCmd & " CodPessoa9,"
			sCmd = sCmd & " SN9,"
			sCmd = sCmd & " CodPessoa10,"
			sCmd = sCmd & " SN10,"
			sCmd = sCmd & " CodPessoaResp,"
			sCmd = sCmd & " Habilitado"
			sCmd = sCmd & ")"
			sCmd = sCmd & " VALUES ("
			' Values are appended as unquoted numbers. Rotina 7, Niveis 2 and all others 0 give
			' "VALUES (7,2,0,0,...,0)".
			sCmd = sCmd & mRotina & ","
			sCmd = sCmd & mNiveis & ","
			sCmd = sCmd & mCodPessoa1 & ","
			sCmd = sCmd & mSN1 & ","
			sCmd = sCmd & mCodPessoa2 & ","
			sCmd = sCmd & mSN2 & ","
			sCmd = sCmd & mCodPessoa3 & ","
			sCmd = sCmd & mSN3 & ","
			sCmd = sCmd & mCodPessoa4 & ","
			sCmd = sCmd & mSN4 & ","
			sCmd = sCmd & mCodPessoa5 & ","
			sCmd = sCmd & mSN5 & ","
			sCmd = sCmd & mCodPessoa6 & ","
			sCmd = sCmd & mSN6 & ","
			sCmd = sCmd & mCodPessoa7 & ","
			sCmd = sCmd & mSN7 & ","
			sCmd = sCmd & mCodPessoa8 & ","
			sCmd = sCmd & mSN8 & ","
			sCmd = sCmd & mCodPessoa9 & ","
			sCmd = sCmd & mSN9 & ","
			sCmd = sCmd & mCodPessoa10 & ","
			sCmd = sCmd & mSN10 & ","
			sCmd = sCmd & mCodPessoaResp & ","
			sCmd = sCmd & mHabilitado
			sCmd = sCmd & ")"
		Else
			' Every column except Rotina is rewritten, so the key itself cannot be changed through
			' Salva.
			sCmd = "UPDATE WEB_APROVACAO SET "
			sCmd = sCmd & " Niveis = " & mNiveis
			sCmd = sCmd & " ,CodPessoa1=" & mCodPessoa1
			sCmd = sCmd & " ,SN1=" & mSN1
			sCmd = sCmd & " ,CodPessoa2=" & mCodPessoa2
			sCmd = sCmd & " ,SN2=" & mSN2
			sCmd = sCmd & " ,CodPessoa3=" & mCodPessoa3
			sCmd = sCmd & " ,SN3=" & mSN3
			sCmd = sCmd & " ,CodPessoa4=" & mCodPessoa4
			sCmd = sCmd & " ,SN4=" & mSN4
			sCmd = sCmd & " ,CodPessoa5=" & mCodPessoa5
			sCmd = sCmd & " ,SN5=" & mSN5
			sCmd = sCmd & " ,CodPessoa6=" & mCodPessoa6
			sCmd = sCmd & " ,SN6=" & mSN6
			sCmd = sCmd & " ,CodPessoa7=" & mCodPessoa7
			sCmd = sCmd & " ,SN7=" & mSN7
			sCmd = sCmd & " ,CodPessoa8=" & mCodPessoa8
			sCmd = sCmd & " ,SN8=" & mSN8
			sCmd = sCmd & " ,CodPessoa9=" & mCodPessoa9
			sCmd = sCmd & " ,SN9=" & mSN9
			sCmd = sCmd & " ,CodPessoa10=" & mCodPessoa10
			sCmd = sCmd & " ,SN10=" & mSN10
			sCmd = sCmd & " ,CodPessoaResp=" & mCodPessoaResp
			sCmd = sCmd & " ,Habilitado = " & mHabilitado
			sCmd = sCmd & " WHERE Rotina = " & mRotina
		End If
		mvarCn.Execute(sCmd, , -1)
		
		' Reached only when the INSERT or UPDATE ran without error.
		mvarRetorno = 0
		
TerminaSalva: 
		' Shared exit for success, refusal and error, so the lookup recordset is closed on every
		' path.
		If Not dSet Is Nothing Then dSet.Close()
		dSet = Nothing
		Exit Sub
		
TrataErro: 
		' Resume clears the error state and continues at TerminaSalva so dSet is still closed;
		' Retorno stays 2.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume TerminaSalva
	End Sub
	
	
	' ******************************************************************************
	' ROTINA: LEPROXIMO
	' OBJETIVO: CHAMAR O PROXIMO REGISTRO, VALIDAR SE O SET ESTÁ EM EOF E MOVER OS
	'           DADOS DO SET PARA AS PROPRIEDADES
	' ******************************************************************************
	Public Sub LeProximo()
		
		' *******************************************************************
		' LÊ O PRÓXIMO REGISTRO
		' *******************************************************************
		On Error Resume Next
		' No set exists before MontaSet or after ExcluiRotina, so the call returns 1 without
		' moving.
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		' Under On Error Resume Next, an error from MoveNext is not passed to CR_TrataErros;
		' execution continues with the EOF test.
		mvarDset.MoveNext()
		
		' *******************************************************************
		' VERIFICA SE CHEGOU AO FIM DO SET
		' *******************************************************************
		If mvarDset.EOF Then
			' Past the last row the properties keep the last row's values. A reading loop calls
			' MontaSet once, then reads properties and calls LeProximo while Retorno is 0.
			mvarRetorno = 1
			Exit Sub
		End If
		
		' *******************************************************************
		' MOVE OS DADOS PARA AS PROPRIEDADES DA CLASSE
		' *******************************************************************
		Call sMoveDados()
		
	End Sub
	
    Private Sub Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
        ' Errors are ignored so that closing a set ADO already considers closed does not stop the
        ' cleanup.
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        ' Releases the reference so a later check sees no set.
        mvarDset = Nothing

    End Sub
	
    ''' <summary>
    ''' Starts with no connection and no recordset, so BD must be assigned before MontaSet or
    ''' ExcluiRotina can do anything.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing
        Class_Initialize_VB6()
    End Sub
	
    ''' <summary>
    ''' Runs the recordset cleanup; finalization is suppressed because the work is already done.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
	
    ''' <summary>
    ''' The disposing flag is not consulted, so the cleanup is the same whatever value is passed.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
