Option Strict Off
Option Explicit On
''' <summary>
''' One row of SINDICATO, the unions of the Sindicatos register. TpAcesso 0 lists every union by
''' code, 1 reads the one in CodSindicato. Retorno is 0 on success, 1 for no row or end of list, 2
''' after an error, and 15 or 45 for the key checks in Salva (as oParamSindicato). The SQL carries
''' its values through the translator's markers ($[text], %number, dates by CR_FormatData).
''' f77Sindicato, the older screen, uses the same class.
''' </summary>
Friend Class o77SindicatoNew
	Implements IDisposable
	
	''' <summary>
	''' Connection the caller supplies through BD. MontaSet checks it and stops with Retorno 2 when
	''' it is Nothing. Salva and Exclui do not check it: the Execute call in fExecuta raises
	''' instead, and their handlers set Retorno 2.
	''' </summary>
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Open record set built by MontaSet, which LeProximo advances one row at a time. Each MontaSet
	''' call replaces it, and Dispose closes it.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Outcome of the last public call. The success paths set it to 0, so callers read it after
	''' each call rather than trusting an earlier value.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' Database type given through TipoBanco. It is read only by CR_FormatData when Salva writes
	''' the date. It stays 0 until it is set.
	''' </summary>
	Private mvarTipoBanco As Short
	''' <summary>
	''' Starts at 0, so a new object lists every union. MontaSet filters by code for any non-zero
	''' value, not only for 1.
	''' </summary>
	Private mvarTpAcesso As Short
	
	''' <summary>
	''' Key used by MontaSet (filtered), Salva and Exclui. Each loaded row overwrites it with that
	''' row's trimmed code, so after a full listing it holds the last row's code, not the one the
	''' caller set.
	''' </summary>
	Private msinCodSindicato As String
	Private msinNomeSindicato As String
	''' <summary>
	''' Kept as text. Loads arrive as dd/MM/yyyy, or empty for a null column. Salva hands the text
	''' to CR_FormatData instead of quoting it.
	''' </summary>
	Private msinDataDissidio As String
	Private msinDirigenteSindical As String
	''' <summary>
	''' The Short fields are never set in New, so they start at 0. That is the same value a null
	''' column loads as.
	''' </summary>
	Private msinMesContribSind As Short
	Private msinEstabilLicMater As Short
	Private msinEstabilDirSindic As Short
	Private msinEndRua As String
	Private msinEndNumero As String
	Private msinEndComplem As String
	Private msinEndBairro As String
	Private msinEndCidade As String
	Private msinEndEstado As String
	Private msinEndCEP As String
	Private msinTelefone As String
	Private msinRamal As String
	Private msinFax As String
	Private msinCGCCompleto As String
	Private msinCodigoSindical As String
	Private msinHabilitado As Short
	Private msinForCalcMed13 As Short
	Private msinForApurBase13 As Short
	Private msinQtdeMeses13 As Short
	Private msinMaioresMeses13 As Short
	Private msinForCalcMedFer As Short
	Private msinForApurBaseFer As Short
	Private msinQtdeMesesFer As Short
	Private msinMaioresMesesFer As Short
	Private msinForCalcMedAvPrv As Short
	Private msinQtdeMesesAvPrv As Short
	Private msinMaioresMesesAvPrv As Short
	
	Public Property CodSindicato() As String
		Get
			CodSindicato = msinCodSindicato
		End Get
		Set(ByVal Value As String)
			msinCodSindicato = Value
		End Set
	End Property
	
	Public Property NomeSindicato() As String
		Get
			NomeSindicato = msinNomeSindicato
		End Get
		Set(ByVal Value As String)
			msinNomeSindicato = Value
		End Set
	End Property
	
	Public Property DataDissidio() As String
		Get
			DataDissidio = msinDataDissidio
		End Get
		Set(ByVal Value As String)
			msinDataDissidio = Value
		End Set
	End Property
	
	Public Property DirigenteSindical() As String
		Get
			DirigenteSindical = msinDirigenteSindical
		End Get
		Set(ByVal Value As String)
			msinDirigenteSindical = Value
		End Set
	End Property
	
	Public Property MesContribSind() As Short
		Get
			MesContribSind = msinMesContribSind
		End Get
		Set(ByVal Value As Short)
			msinMesContribSind = Value
		End Set
	End Property
	
	Public Property EstabilLicMater() As Short
		Get
			EstabilLicMater = msinEstabilLicMater
		End Get
		Set(ByVal Value As Short)
			msinEstabilLicMater = Value
		End Set
	End Property
	
	Public Property EstabilDirSindic() As Short
		Get
			EstabilDirSindic = msinEstabilDirSindic
		End Get
		Set(ByVal Value As Short)
			msinEstabilDirSindic = Value
		End Set
	End Property
	
	Public Property EndRua() As String
		Get
			EndRua = msinEndRua
		End Get
		Set(ByVal Value As String)
			msinEndRua = Value
		End Set
	End Property
	
	Public Property EndNumero() As String
		Get
			EndNumero = msinEndNumero
		End Get
		Set(ByVal Value As String)
			msinEndNumero = Value
		End Set
	End Property
	
	Public Property EndComplem() As String
		Get
			EndComplem = msinEndComplem
		End Get
		Set(ByVal Value As String)
			msinEndComplem = Value
		End Set
	End Property
	
	Public Property EndBairro() As String
		Get
			EndBairro = msinEndBairro
		End Get
		Set(ByVal Value As String)
			msinEndBairro = Value
		End Set
	End Property
	
	Public Property EndCidade() As String
		Get
			EndCidade = msinEndCidade
		End Get
		Set(ByVal Value As String)
			msinEndCidade = Value
		End Set
	End Property
	
	Public Property EndEstado() As String
		Get
			EndEstado = msinEndEstado
		End Get
		Set(ByVal Value As String)
			msinEndEstado = Value
		End Set
	End Property
	
	Public Property EndCEP() As String
		Get
			EndCEP = msinEndCEP
		End Get
		Set(ByVal Value As String)
			msinEndCEP = Value
		End Set
	End Property
	
	Public Property Telefone() As String
		Get
			Telefone = msinTelefone
		End Get
		Set(ByVal Value As String)
			msinTelefone = Value
		End Set
	End Property
	
	Public Property Ramal() As String
		Get
			Ramal = msinRamal
		End Get
		Set(ByVal Value As String)
			msinRamal = Value
		End Set
	End Property
	
	Public Property Fax() As String
		Get
			Fax = msinFax
		End Get
		Set(ByVal Value As String)
			msinFax = Value
		End Set
	End Property
	
	Public Property CGCCompleto() As String
		Get
			CGCCompleto = msinCGCCompleto
		End Get
		Set(ByVal Value As String)
			msinCGCCompleto = Value
		End Set
	End Property
	
	Public Property CodigoSindical() As String
		Get
			CodigoSindical = msinCodigoSindical
		End Get
		Set(ByVal Value As String)
			msinCodigoSindical = Value
		End Set
	End Property
	
	Public Property Habilitado() As Short
		Get
			Habilitado = msinHabilitado
		End Get
		Set(ByVal Value As Short)
			msinHabilitado = Value
		End Set
	End Property
	
	Public Property ForCalcMed13() As Short
		Get
			ForCalcMed13 = msinForCalcMed13
		End Get
		Set(ByVal Value As Short)
			msinForCalcMed13 = Value
		End Set
	End Property
	
	Public Property ForApurBase13() As Short
		Get
			ForApurBase13 = msinForApurBase13
		End Get
		Set(ByVal Value As Short)
			msinForApurBase13 = Value
		End Set
	End Property
	
	Public Property QtdeMeses13() As Short
		Get
			QtdeMeses13 = msinQtdeMeses13
		End Get
		Set(ByVal Value As Short)
			msinQtdeMeses13 = Value
		End Set
	End Property
	
	Public Property MaioresMeses13() As Short
		Get
			MaioresMeses13 = msinMaioresMeses13
		End Get
		Set(ByVal Value As Short)
			msinMaioresMeses13 = Value
		End Set
	End Property
	
	Public Property ForCalcMedFer() As Short
		Get
			ForCalcMedFer = msinForCalcMedFer
		End Get
		Set(ByVal Value As Short)
			msinForCalcMedFer = Value
		End Set
	End Property
	
	Public Property ForApurBaseFer() As Short
		Get
			ForApurBaseFer = msinForApurBaseFer
		End Get
		Set(ByVal Value As Short)
			msinForApurBaseFer = Value
		End Set
	End Property
	
	Public Property QtdeMesesFer() As Short
		Get
			QtdeMesesFer = msinQtdeMesesFer
		End Get
		Set(ByVal Value As Short)
			msinQtdeMesesFer = Value
		End Set
	End Property
	
	Public Property MaioresMesesFer() As Short
		Get
			MaioresMesesFer = msinMaioresMesesFer
		End Get
		Set(ByVal Value As Short)
			msinMaioresMesesFer = Value
		End Set
	End Property
	
	Public Property ForCalcMedAvPrv() As Short
		Get
			ForCalcMedAvPrv = msinForCalcMedAvPrv
		End Get
		Set(ByVal Value As Short)
			msinForCalcMedAvPrv = Value
		End Set
	End Property
	
	Public Property QtdeMesesAvPrv() As Short
		Get
			QtdeMesesAvPrv = msinQtdeMesesAvPrv
		End Get
		Set(ByVal Value As Short)
			msinQtdeMesesAvPrv = Value
		End Set
	End Property
	
	Public Property MaioresMesesAvPrv() As Short
		Get
			MaioresMesesAvPrv = msinMaioresMesesAvPrv
		End Get
		Set(ByVal Value As Short)
			msinMaioresMesesAvPrv = Value
		End Set
	End Property
	
	''' <summary>
	''' Only stores the reference. Setting it does not open, close or test the connection.
	''' </summary>
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
		End Set
	End Property
	
	''' <summary>
	''' Read after MontaSet, LeProximo, Salva and Exclui to learn the outcome: 0, 1, 2, 15 or 45.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	''' <summary>
	''' Has no effect on reading. It changes only how Salva renders the dissídio date.
	''' </summary>
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	''' <summary>
	''' 0 lists every union ordered by code; 1 reads only the union in CodSindicato.
	''' </summary>
	Public WriteOnly Property TpAcesso() As Short
		Set(ByVal Value As Short)
			mvarTpAcesso = Value
		End Set
	End Property
	
	' Runs the SQL through the translator, which quotes the $[text] values.
	Private Function fExecuta(ByVal pSql As String) As ADODB.Recordset
		' When translation fails, the raised error carries the translator's message and the
		' generated SQL. It goes to the calling method's On Error handler, which reports it and
		' sets Retorno 2.
		If Not CR77Lib.oSQL.CR_Traduz(pSql, False) Then
			Err.Raise(CR1019_MsgTraduz, "o77SindicatoNew", CR77Lib.oSQL.CR_MsgErro & vbCrLf & CR77Lib.oSQL.CR_SQLGerado)
		End If
		' Runs CR_SQLGerado, the text produced by the CR_Traduz call just above, not pSql itself.
		' Translation and execution must therefore stay back to back.
		fExecuta = mvarCn.Execute(CR77Lib.oSQL.CR_SQLGerado)
	End Function
	
	''' <summary>
	''' Opens the record set and loads its first row into the properties. Callers then call
	''' LeProximo while Retorno stays 0.
	''' </summary>
	Public Sub MontaSet()
		Dim sSelect As String
		sSelect = ""
		' This check comes before On Error is armed, so the message box is shown here directly and
		' Trata is never reached.
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("o77SindicatoNew:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo Trata
		' Closing the previous set lets MontaSet be called again. LeProximo then continues from
		' the new set, and the old position is lost.
		If Not (mvarDset Is Nothing) Then mvarDset.Close()
		mvarDset = Nothing
		
		sSelect = "SELECT * FROM SINDICATO"
		' With TpAcesso 0 the text is "SELECT * FROM SINDICATO ORDER BY sinCodSindicato". With
		' TpAcesso 1 and code 12 it is "SELECT * FROM SINDICATO WHERE sinCodSindicato = $[12]",
		' which the translator then quotes.
		If mvarTpAcesso = 0 Then
			sSelect = sSelect & " ORDER BY sinCodSindicato"
		Else
			sSelect = sSelect & " WHERE sinCodSindicato = $[" & msinCodSindicato & "]"
		End If
		' If this raises, mvarDset stays Nothing, so a later LeProximo gives Retorno 1 instead of
		' failing.
		mvarDset = fExecuta(sSelect)
		
		' An empty result sets Retorno 1 but leaves the properties as they were; they are not
		' cleared.
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			' sMoveDados sets Retorno to 0 once every field has loaded, or to 2 if a conversion
			' fails.
			Call sMoveDados()
		End If
		Exit Sub
Trata: 
		' The error is reported through the shared handler, labelled with this method's name,
		' before Retorno is set to 2.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' pModo 1 inserts and any other value updates. Retorno 15 means the code already exists on
	''' insert, and 45 means it is missing on update.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim sSql As String
		Dim dset As ADODB.Recordset
		sSql = ""
		' The handler covers both the existence check and the write. A failure in either ends with
		' Retorno 2 and nothing more executed.
		On Error GoTo Trata
		
		' Looks up only the key column for the current code. The result decides the 15 and 45
		' cases before any write is built.
		dset = fExecuta("SELECT sinCodSindicato FROM SINDICATO WHERE sinCodSindicato = $[" & msinCodSindicato & "]")
		' Of the four combinations, two stop here. Insert with an existing code gives 15, and
		' update with a missing code gives 45. For example, pModo 2 for an absent code returns 45
		' and writes nothing; the other two combinations go on to the write.
		If Not dset.EOF And pModo = 1 Then
			mvarRetorno = 15
			Exit Sub
		ElseIf dset.EOF And pModo <> 1 Then
			mvarRetorno = 45
			Exit Sub
		End If
		
		' The INSERT names 31 columns and appends 31 values in the same order. A new field needs a
		' column name here, a value below, an assignment in the UPDATE, and a load in sMoveDados.
		If pModo = 1 Then
			sSql = "INSERT INTO SINDICATO ("
			sSql = sSql & "sinCodSindicato, sinNomeSindicato, sinDataDissidio, sinDirigenteSindical, sinMesContribSind, sinEstabilLicMater, "
			sSql = sSql & "sinEstabilDirSindic, sinEndRua, sinEndNumero, sinEndComplem, sinEndBairro, sinEndCidade, sinEndEstado, sinEndCEP, "
			sSql = sSql & "sinTelefone, sinRamal, sinFax, sinCGCCompleto, sinCodigoSindical, sinHabilitado, sinForCalcMed13, sinForApurBase13, "
			sSql = sSql & "sinQtdeMeses13, sinMaioresMeses13, sinForCalcMedFer, sinForApurBaseFer, sinQtdeMesesFer, sinMaioresMesesFer, sinForCalcMedAvPrv, sinQtdeMesesAvPrv, sinMaioresMesesAvPrv) VALUES ("
			' Text values are wrapped in $[...] so the translator quotes them. An empty property
			' becomes $[], not null.
			sSql = sSql & "$[" & msinCodSindicato & "],"
			sSql = sSql & "$[" & msinNomeSindicato & "],"
			' The date is the one value not wrapped in a marker. CR_FormatData renders it for the
			' database type in mvarTipoBanco.
			sSql = sSql & CR77Lib.oLib.CR_FormatData(msinDataDissidio, mvarTipoBanco) & ","
			sSql = sSql & "$[" & msinDirigenteSindical & "],"
			' Numbers are written as %value. For example, a MesContribSind of 3 becomes "%3," in
			' the text passed to the translator.
			sSql = sSql & "%" & CStr(msinMesContribSind) & ","
			sSql = sSql & "%" & CStr(msinEstabilLicMater) & ","
			sSql = sSql & "%" & CStr(msinEstabilDirSindic) & ","
			sSql = sSql & "$[" & msinEndRua & "],"
			sSql = sSql & "$[" & msinEndNumero & "],"
			sSql = sSql & "$[" & msinEndComplem & "],"
			sSql = sSql & "$[" & msinEndBairro & "],"
			sSql = sSql & "$[" & msinEndCidade & "],"
			sSql = sSql & "$[" & msinEndEstado & "],"
			sSql = sSql & "$[" & msinEndCEP & "],"
			sSql = sSql & "$[" & msinTelefone & "],"
			sSql = sSql & "$[" & msinRamal & "],"
			sSql = sSql & "$[" & msinFax & "],"
			sSql = sSql & "$[" & msinCGCCompleto & "],"
			sSql = sSql & "$[" & msinCodigoSindical & "],"
			sSql = sSql & "%" & CStr(msinHabilitado) & ","
			sSql = sSql & "%" & CStr(msinForCalcMed13) & ","
			sSql = sSql & "%" & CStr(msinForApurBase13) & ","
			sSql = sSql & "%" & CStr(msinQtdeMeses13) & ","
			sSql = sSql & "%" & CStr(msinMaioresMeses13) & ","
			sSql = sSql & "%" & CStr(msinForCalcMedFer) & ","
			sSql = sSql & "%" & CStr(msinForApurBaseFer) & ","
			sSql = sSql & "%" & CStr(msinQtdeMesesFer) & ","
			sSql = sSql & "%" & CStr(msinMaioresMesesFer) & ","
			sSql = sSql & "%" & CStr(msinForCalcMedAvPrv) & ","
			sSql = sSql & "%" & CStr(msinQtdeMesesAvPrv) & ","
			sSql = sSql & "%" & CStr(msinMaioresMesesAvPrv) & ")"
		Else
			' Every column except the key is assigned. The code appears only in the WHERE clause,
			' so Salva cannot change a union's code; changing it takes Exclui followed by an
			' insert.
			sSql = "UPDATE SINDICATO SET "
			sSql = sSql & "sinNomeSindicato = $[" & msinNomeSindicato & "],"
			sSql = sSql & "sinDataDissidio = " & CR77Lib.oLib.CR_FormatData(msinDataDissidio, mvarTipoBanco) & ","
			sSql = sSql & "sinDirigenteSindical = $[" & msinDirigenteSindical & "],"
			sSql = sSql & "sinMesContribSind = %" & CStr(msinMesContribSind) & ","
			sSql = sSql & "sinEstabilLicMater = %" & CStr(msinEstabilLicMater) & ","
			sSql = sSql & "sinEstabilDirSindic = %" & CStr(msinEstabilDirSindic) & ","
			sSql = sSql & "sinEndRua = $[" & msinEndRua & "],"
			sSql = sSql & "sinEndNumero = $[" & msinEndNumero & "],"
			sSql = sSql & "sinEndComplem = $[" & msinEndComplem & "],"
			sSql = sSql & "sinEndBairro = $[" & msinEndBairro & "],"
			sSql = sSql & "sinEndCidade = $[" & msinEndCidade & "],"
			sSql = sSql & "sinEndEstado = $[" & msinEndEstado & "],"
			sSql = sSql & "sinEndCEP = $[" & msinEndCEP & "],"
			sSql = sSql & "sinTelefone = $[" & msinTelefone & "],"
			sSql = sSql & "sinRamal = $[" & msinRamal & "],"
			sSql = sSql & "sinFax = $[" & msinFax & "],"
			sSql = sSql & "sinCGCCompleto = $[" & msinCGCCompleto & "],"
			sSql = sSql & "sinCodigoSindical = $[" & msinCodigoSindical & "],"
			sSql = sSql & "sinHabilitado = %" & CStr(msinHabilitado) & ","
			sSql = sSql & "sinForCalcMed13 = %" & CStr(msinForCalcMed13) & ","
			sSql = sSql & "sinForApurBase13 = %" & CStr(msinForApurBase13) & ","
			sSql = sSql & "sinQtdeMeses13 = %" & CStr(msinQtdeMeses13) & ","
			sSql = sSql & "sinMaioresMeses13 = %" & CStr(msinMaioresMeses13) & ","
			sSql = sSql & "sinForCalcMedFer = %" & CStr(msinForCalcMedFer) & ","
			sSql = sSql & "sinForApurBaseFer = %" & CStr(msinForApurBaseFer) & ","
			sSql = sSql & "sinQtdeMesesFer = %" & CStr(msinQtdeMesesFer) & ","
			sSql = sSql & "sinMaioresMesesFer = %" & CStr(msinMaioresMesesFer) & ","
			sSql = sSql & "sinForCalcMedAvPrv = %" & CStr(msinForCalcMedAvPrv) & ","
			sSql = sSql & "sinQtdeMesesAvPrv = %" & CStr(msinQtdeMesesAvPrv) & ","
			' The last assignment has no trailing comma, because the WHERE clause follows
			' directly.
			sSql = sSql & "sinMaioresMesesAvPrv = %" & CStr(msinMaioresMesesAvPrv)
			sSql = sSql & " WHERE sinCodSindicato = $[" & msinCodSindicato & "]"
		End If
		
		' The result of the write is ignored. Retorno becomes 0 once it runs without raising, and
		' the open record set is not refreshed.
		fExecuta(sSql)
		mvarRetorno = 0
		Exit Sub
Trata: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Copies the current row of mvarDset into the fields. MontaSet and LeProximo call it only
	''' after their own EOF test, so the tests below matter only for other callers.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo Trata
		
		' With no set or no current row, Retorno is 1 and every field keeps its value.
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Null columns load as empty text or 0; the date as dd/mm/yyyy text, as the screen shows it.
		If IsDBNull(mvarDset.Fields("sinCodSindicato").Value) Then
			msinCodSindicato = ""
		Else
			' Trim drops leading and trailing spaces, so padded column values come back without
			' them.
			msinCodSindicato = Trim(mvarDset.Fields("sinCodSindicato").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinNomeSindicato").Value) Then
			msinNomeSindicato = ""
		Else
			msinNomeSindicato = Trim(mvarDset.Fields("sinNomeSindicato").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinDataDissidio").Value) Then
			msinDataDissidio = ""
		Else
			' Renders the stored date with a two-digit day and month and a four-digit year, the
			' text Salva later passes to CR_FormatData.
			msinDataDissidio = Format(mvarDset.Fields("sinDataDissidio").Value, "dd/MM/yyyy")
		End If
		If IsDBNull(mvarDset.Fields("sinDirigenteSindical").Value) Then
			msinDirigenteSindical = ""
		Else
			msinDirigenteSindical = Trim(mvarDset.Fields("sinDirigenteSindical").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinMesContribSind").Value) Then
			msinMesContribSind = 0
		Else
			' CShort raises on values outside the Short range. Control then jumps to Trata with
			' Retorno 2: fields loaded before this one hold the new row, and the rest keep the
			' previous row's values.
			msinMesContribSind = CShort(mvarDset.Fields("sinMesContribSind").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinEstabilLicMater").Value) Then
			msinEstabilLicMater = 0
		Else
			msinEstabilLicMater = CShort(mvarDset.Fields("sinEstabilLicMater").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinEstabilDirSindic").Value) Then
			msinEstabilDirSindic = 0
		Else
			msinEstabilDirSindic = CShort(mvarDset.Fields("sinEstabilDirSindic").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinEndRua").Value) Then
			msinEndRua = ""
		Else
			msinEndRua = Trim(mvarDset.Fields("sinEndRua").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinEndNumero").Value) Then
			msinEndNumero = ""
		Else
			msinEndNumero = Trim(mvarDset.Fields("sinEndNumero").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinEndComplem").Value) Then
			msinEndComplem = ""
		Else
			msinEndComplem = Trim(mvarDset.Fields("sinEndComplem").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinEndBairro").Value) Then
			msinEndBairro = ""
		Else
			msinEndBairro = Trim(mvarDset.Fields("sinEndBairro").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinEndCidade").Value) Then
			msinEndCidade = ""
		Else
			msinEndCidade = Trim(mvarDset.Fields("sinEndCidade").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinEndEstado").Value) Then
			msinEndEstado = ""
		Else
			msinEndEstado = Trim(mvarDset.Fields("sinEndEstado").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinEndCEP").Value) Then
			msinEndCEP = ""
		Else
			msinEndCEP = Trim(mvarDset.Fields("sinEndCEP").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinTelefone").Value) Then
			msinTelefone = ""
		Else
			msinTelefone = Trim(mvarDset.Fields("sinTelefone").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinRamal").Value) Then
			msinRamal = ""
		Else
			msinRamal = Trim(mvarDset.Fields("sinRamal").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinFax").Value) Then
			msinFax = ""
		Else
			msinFax = Trim(mvarDset.Fields("sinFax").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinCGCCompleto").Value) Then
			msinCGCCompleto = ""
		Else
			msinCGCCompleto = Trim(mvarDset.Fields("sinCGCCompleto").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinCodigoSindical").Value) Then
			msinCodigoSindical = ""
		Else
			msinCodigoSindical = Trim(mvarDset.Fields("sinCodigoSindical").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinHabilitado").Value) Then
			msinHabilitado = 0
		Else
			msinHabilitado = CShort(mvarDset.Fields("sinHabilitado").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinForCalcMed13").Value) Then
			msinForCalcMed13 = 0
		Else
			msinForCalcMed13 = CShort(mvarDset.Fields("sinForCalcMed13").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinForApurBase13").Value) Then
			msinForApurBase13 = 0
		Else
			msinForApurBase13 = CShort(mvarDset.Fields("sinForApurBase13").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinQtdeMeses13").Value) Then
			msinQtdeMeses13 = 0
		Else
			msinQtdeMeses13 = CShort(mvarDset.Fields("sinQtdeMeses13").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinMaioresMeses13").Value) Then
			msinMaioresMeses13 = 0
		Else
			msinMaioresMeses13 = CShort(mvarDset.Fields("sinMaioresMeses13").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinForCalcMedFer").Value) Then
			msinForCalcMedFer = 0
		Else
			msinForCalcMedFer = CShort(mvarDset.Fields("sinForCalcMedFer").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinForApurBaseFer").Value) Then
			msinForApurBaseFer = 0
		Else
			msinForApurBaseFer = CShort(mvarDset.Fields("sinForApurBaseFer").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinQtdeMesesFer").Value) Then
			msinQtdeMesesFer = 0
		Else
			msinQtdeMesesFer = CShort(mvarDset.Fields("sinQtdeMesesFer").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinMaioresMesesFer").Value) Then
			msinMaioresMesesFer = 0
		Else
			msinMaioresMesesFer = CShort(mvarDset.Fields("sinMaioresMesesFer").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinForCalcMedAvPrv").Value) Then
			msinForCalcMedAvPrv = 0
		Else
			msinForCalcMedAvPrv = CShort(mvarDset.Fields("sinForCalcMedAvPrv").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinQtdeMesesAvPrv").Value) Then
			msinQtdeMesesAvPrv = 0
		Else
			msinQtdeMesesAvPrv = CShort(mvarDset.Fields("sinQtdeMesesAvPrv").Value)
		End If
		If IsDBNull(mvarDset.Fields("sinMaioresMesesAvPrv").Value) Then
			msinMaioresMesesAvPrv = 0
		Else
			msinMaioresMesesAvPrv = CShort(mvarDset.Fields("sinMaioresMesesAvPrv").Value)
		End If
		
		' Reached only after all 31 columns have loaded, so Retorno 0 means the whole row is in
		' the properties.
		mvarRetorno = 0
		
		Exit Sub
Trata: 
		' The label given to the handler is "MoveDados", without the s prefix of the method name.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes by CodSindicato alone. An open record set from MontaSet is not reopened afterwards.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo Trata
		
		' Retorno is 0 even when no row matched the code.
		fExecuta("DELETE FROM SINDICATO WHERE sinCodSindicato = $[" & msinCodSindicato & "]")
		mvarRetorno = 0
		
		Exit Sub
Trata: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Needs a prior MontaSet. Without one, mvarDset is Nothing and the call only sets Retorno 1.
	''' </summary>
	Public Sub LeProximo()
		' After the last row, MoveNext leaves EOF set, so Retorno becomes 1.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Moves one row. A loop calls LeProximo until Retorno is no longer 0.
		mvarDset.MoveNext()
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			' Loading the new row sets Retorno to 0, or to 2 if a conversion fails.
			Call sMoveDados()
		End If
	End Sub
	
	''' <summary>
	''' Text fields start as empty strings, so their properties never return Nothing. Numbers,
	''' TipoBanco, TpAcesso and Retorno start at 0.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarCn = Nothing
		mvarDset = Nothing
		msinCodSindicato = ""
		msinNomeSindicato = ""
		msinDataDissidio = ""
		msinDirigenteSindical = ""
		msinEndRua = ""
		msinEndNumero = ""
		msinEndComplem = ""
		msinEndBairro = ""
		msinEndCidade = ""
		msinEndEstado = ""
		msinEndCEP = ""
		msinTelefone = ""
		msinRamal = ""
		msinFax = ""
		msinCGCCompleto = ""
		msinCodigoSindical = ""
	End Sub
	
#Region "IDisposable Support"
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		' Closes the record set through the protected overload. SuppressFinalize then tells the
		' garbage collector that no finalization is needed.
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		' Only the record set is closed. The connection belongs to the caller and stays open.
		On Error Resume Next
		' A second Dispose finds mvarDset already Nothing and does nothing.
		If Not mvarDset Is Nothing Then mvarDset.Close()
		mvarDset = Nothing
	End Sub
#End Region
End Class
