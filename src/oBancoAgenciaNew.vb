' Maps rows of the BANCO_AGENCIA table to one in-memory record, with one property per column, and
' runs count, insert, update, delete and sequential reads against that table over an ADODB
' connection the caller supplies. Each statement is built as text with $[...] around text values
' and % before numbers, passed to oSQL.CR_Traduz, and executed only when that returns True, using
' the translated CR_SQLGerado. A caller assigns BDConexao and BDClasse, fills the key and any
' other properties, calls one operation and then reads Retorno. Reading is MontaSet followed by
' repeated LeProximo; both share mRst and copy the current row into the fields through MoveDados.
' Errors are passed to oErr.CR_ExibeErros instead of propagating to the caller.
Option Strict Off
Option Explicit On
Friend Class oBancoAgenciaNew
	Implements IDisposable

	''' <summary>
	''' Connection given through BDConexao, on which every statement runs. MontaSet is the only
	''' method that stops when it is Nothing.
	''' </summary>
	Private mCnx As ADODB.Connection
	''' <summary>
	''' Set opened by the last MontaSet. LeProximo advances it and MoveDados copies its current row.
	''' It stays open between calls until the next MontaSet or disposal.
	''' </summary>
	Private mRst As ADODB.Recordset
	''' <summary>
	''' Status of the last Edita, Exclui, Inclui, MontaSet, LeProximo or MoveDados call, read
	''' through Retorno. CalcNroRegs leaves it untouched.
	''' </summary>
	Private mRetorno As Integer

	Private Const ctObj As String = "oBancoAgenciaNew"

	''' <summary>
	''' When True, CalcNroRegs, Exclui and MontaSet drop the key filter and act on the whole table.
	''' Edita and Inclui always filter by key. Assigning BDConexao sets this flag to True, so
	''' TotalSet = False must follow it to work on a single key.
	''' </summary>
	Dim mTotalSet As Boolean
	''' <summary>
	''' Changed only through BDClasse. New starts it at -1, and CalcNroRegs and MontaSet report an
	''' error and stop while it is still -1.
	''' </summary>
	Dim mTipoBanco As Short
	''' <summary>
	''' Sort choice read only by MontaSet: 1 orders by bcoCodBancoAgencia, 2 by bcoCodBanco, and 0
	''' adds no ORDER BY.
	''' </summary>
	Dim mOrdemSet As Short

	'Atributos públicos da classe
	Dim mbcoCodBancoAgencia As String
	''' <summary>
	''' The mbco fields hold the BANCO_AGENCIA columns of the same name without the leading m.
	''' Inclui and Edita write them out, and MoveDados fills them from the current row.
	''' mbcoCodBancoAgencia, just above, is the key used in every WHERE clause here.
	''' </summary>
	Dim mbcoCodBanco As String
	Dim mbcoNomeBanco As String
	Dim mbcoNroAgenciaDigito As String
	Dim mbcoNomeAgencia As String
    ''' <summary>
    ''' This field, mbcoCodAgrup and mbcoHabilitado are the numeric columns. They go into SQL as %
    ''' plus CStr instead of $[...], and New leaves them at 0.
    ''' </summary>
    Dim mbcoTipoBancoAgencia As Short
    
	Dim mbcoPracaAgencia As String
	Dim mbcoEndRua As String
	Dim mbcoEndNumero As String
	Dim mbcoEndComplem As String
	Dim mbcoEndBairro As String
	Dim mbcoEndCidade As String
	Dim mbcoEndEstado As String
	Dim mbcoEndCEP As String
	Dim mbcoTelefone As String
	Dim mbcoRamal As String
	Dim mbcoFax As String
	Dim mbcoReserva As String
	Dim mbcoCodAgrup As Short
    Dim mbcoHabilitado As Short

    Property CodAgrup() As Short
        Get
            CodAgrup = mbcoCodAgrup
        End Get
        Set(ByVal Value As Short)
            mbcoCodAgrup = Value
        End Set
    End Property

	Property CodBancoAgencia() As String
		Get 
			CodBancoAgencia = mbcoCodBancoAgencia
		End Get
		Set(ByVal Value As String)
			mbcoCodBancoAgencia = Value
		End Set
	End Property
	
	Property CodBanco() As String
		Get 
			CodBanco = mbcoCodBanco
		End Get
		Set(ByVal Value As String)
			mbcoCodBanco = Value
		End Set
	End Property
	
	Property NomeBanco() As String
		Get 
			NomeBanco = mbcoNomeBanco
		End Get
		Set(ByVal Value As String)
			mbcoNomeBanco = Value
		End Set
	End Property
	
	Property NroAgenciaDigito() As String
		Get 
			NroAgenciaDigito = mbcoNroAgenciaDigito
		End Get
		Set(ByVal Value As String)
			mbcoNroAgenciaDigito = Value
		End Set
	End Property
	
	Property NomeAgencia() As String
		Get 
			NomeAgencia = mbcoNomeAgencia
		End Get
		Set(ByVal Value As String)
			mbcoNomeAgencia = Value
		End Set
	End Property
	
	''' <summary>
	''' Takes effect only at the next MontaSet; an already open set keeps its order.
	''' </summary>
	WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	Property TipoBancoAgencia() As Short
		Get 
			TipoBancoAgencia = mbcoTipoBancoAgencia
		End Get
		Set(ByVal Value As Short)
			mbcoTipoBancoAgencia = Value
		End Set
	End Property
	
	Property PracaAgencia() As String
		Get 
			PracaAgencia = mbcoPracaAgencia
		End Get
		Set(ByVal Value As String)
			mbcoPracaAgencia = Value
		End Set
	End Property
	
	Property EndRua() As String
		Get 
			EndRua = mbcoEndRua
		End Get
		Set(ByVal Value As String)
			mbcoEndRua = Value
		End Set
	End Property
	
	Property EndNumero() As String
		Get 
			EndNumero = mbcoEndNumero
		End Get
		Set(ByVal Value As String)
			mbcoEndNumero = Value
		End Set
	End Property
	
	Property EndComplem() As String
		Get 
			EndComplem = mbcoEndComplem
		End Get
		Set(ByVal Value As String)
			mbcoEndComplem = Value
		End Set
	End Property
	
	Property EndBairro() As String
		Get 
			EndBairro = mbcoEndBairro
		End Get
		Set(ByVal Value As String)
			mbcoEndBairro = Value
		End Set
	End Property
	
	Property EndCidade() As String
		Get 
			EndCidade = mbcoEndCidade
		End Get
		Set(ByVal Value As String)
			mbcoEndCidade = Value
		End Set
	End Property
	
	Property EndEstado() As String
		Get 
			EndEstado = mbcoEndEstado
		End Get
		Set(ByVal Value As String)
			mbcoEndEstado = Value
		End Set
	End Property
	
	Property EndCEP() As String
		Get 
			EndCEP = mbcoEndCEP
		End Get
		Set(ByVal Value As String)
			mbcoEndCEP = Value
		End Set
	End Property
	
	Property Telefone() As String
		Get 
			Telefone = mbcoTelefone
		End Get
		Set(ByVal Value As String)
			mbcoTelefone = Value
		End Set
	End Property
	
	Property Ramal() As String
		Get 
			Ramal = mbcoRamal
		End Get
		Set(ByVal Value As String)
			mbcoRamal = Value
		End Set
	End Property
	
	Property Fax() As String
		Get 
			Fax = mbcoFax
		End Get
		Set(ByVal Value As String)
			mbcoFax = Value
		End Set
	End Property
	
	Property Reserva() As String
		Get 
			Reserva = mbcoReserva
		End Get
		Set(ByVal Value As String)
			mbcoReserva = Value
		End Set
	End Property
	
	Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' Side effect of assigning a connection: later CalcNroRegs, Exclui and MontaSet calls
			' cover the whole table unless TotalSet is set back to False after this assignment.
			mTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' Values set here: 0 for success; 1 for no set, an empty result or end of set; 2 for an error;
	''' 15 when Inclui finds the key already present; 45 when Edita finds no row with the key.
	''' </summary>
	ReadOnly Property Retorno() As Integer
		Get 
			Retorno = mRetorno
		End Get
	End Property
	
	
	WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	Property Habilitado() As Short
		Get 
			Habilitado = mbcoHabilitado
		End Get
		Set(ByVal Value As Short)
			mbcoHabilitado = Value
		End Set
	End Property
	
	''' <summary>
	''' Must be set after BDConexao, because that setter forces the flag back to True.
	''' </summary>
	WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
    ''' <summary>
    ''' Returns the number of rows in BANCO_AGENCIA, or only the rows with the current key when
    ''' mTotalSet is False. It also returns 0 when mTipoBanco is -1, when translation fails or on
    ''' any error, so 0 alone does not prove an empty table.
    ''' </summary>
    Function CalcNroRegs() As Integer
        ' ---------------------------------------------------------------------------------------
        ' Nome do Procedimento  : *.CalcNroRegs
        '
        ' Descrição do Objetivo : Calcula quant. de tuplas da tabela relacionada ao objeto
        ' ---------------------------------------------------------------------------------------

        On Error GoTo TrataErro

        Dim lRst As ADODB.Recordset
        Dim lSTr As String

        lSTr = ""

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: CalcNroRegs", 1)
            CalcNroRegs = 0
            Exit Function
        End If

        lSTr = "SELECT COUNT(*) AS TotReg"
        lSTr = lSTr & " FROM "
        lSTr = lSTr & "BANCO_AGENCIA"

        If Not mTotalSet Then
            lSTr = lSTr & " WHERE "
            lSTr = lSTr & " bcoCodBancoAgencia =$[" & oLib.CR_fCheckTexto(mbcoCodBancoAgencia) & "]"
        End If

        With oSQL
            If .CR_Traduz(lSTr, False) Then
                lRst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: CalcNroRegs", 0)
                GoTo TrataFim
            End If
        End With

        ' Concatenating onto "0" turns a count of 12 into the text "012", which converts back to
        ' 12 for the Integer result. A null value gives "0" and therefore 0.
        CalcNroRegs = 0 & lRst.Fields("TotReg").Value


' Reached on success, on translation failure and from the error handler alike. lRst is still
' Nothing when translation failed, which the Nothing test covers.
TrataFim:
        'Libera os objetos auxiliares desta função
        If Not lRst Is Nothing AndAlso (lRst.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then lRst.Close()
        lRst = Nothing

        Exit Function

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
        CalcNroRegs = 0
        Resume TrataFim
    End Function
	
	''' <summary>
	''' Rewrites every non-key column of the row whose bcoCodBancoAgencia equals the key, using the
	''' current field values. It first selects that key to confirm the row exists: no match sets
	''' Retorno to 45 and issues no UPDATE. Success sets 0; translation failure or an error sets 2.
	''' mTotalSet is ignored, so only rows with that key are touched.
	''' </summary>
	Sub Edita()
	' ---------------------------------------------------------------------------------------
	' Nome do Procedimento  : *.Edita
	'
	' Descrição do Objetivo : Atualiza tuplas na tabela BANCO_AGENCIA a partir das propriedades 
	'                         da classe 
	' ---------------------------------------------------------------------------------------

	Dim lRst As ADODB.Recordset
	Dim lStr As String

	On Error GoTo TrataErro

	lStr = "SELECT bcoCodBancoAgencia"
	lStr = lStr & " FROM "
	lStr = lStr & "BANCO_AGENCIA"
	lStr = lStr & " WHERE "
	lStr = lStr & "bcoCodBancoAgencia = $[" & oLib.CR_fCheckTexto(mbcoCodBancoAgencia) & "]"

	With oSQL
		If .CR_Traduz(lStr, False) Then
			lRst = mCnx.Execute(.CR_SQLGerado, , 0)
		Else 
			Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Edita", 0)
			mRetorno = 2
			GoTo TrataFim
		End If
	End With

	If lRst.EOF Then
		mRetorno = 45

	Else 

		' Monta o SQL para atualização dos dados.
		lStr = "UPDATE BANCO_AGENCIA SET "
		' The key column is absent from the SET list, so Edita cannot change a row's key; the key
		' only selects the row.
		lStr = lStr & "bcoCodBanco = $[" & oLib.CR_fCheckTexto(mbcoCodBanco) & "],"
		lStr = lStr & "bcoNomeBanco = $[" & oLib.CR_fCheckTexto(mbcoNomeBanco) & "],"
		lStr = lStr & "bcoNroAgenciaDigito = $[" & oLib.CR_fCheckTexto(mbcoNroAgenciaDigito) & "],"
		lStr = lStr & "bcoNomeAgencia = $[" & oLib.CR_fCheckTexto(mbcoNomeAgencia) & "],"
		lStr = lStr & "bcoTipoBancoAgencia = %" & CStr(mbcoTipoBancoAgencia) & ","
		lStr = lStr & "bcoPracaAgencia = $[" & oLib.CR_fCheckTexto(mbcoPracaAgencia) & "],"
		lStr = lStr & "bcoEndRua = $[" & oLib.CR_fCheckTexto(mbcoEndRua) & "],"
		lStr = lStr & "bcoEndNumero = $[" & oLib.CR_fCheckTexto(mbcoEndNumero) & "],"
		lStr = lStr & "bcoEndComplem = $[" & oLib.CR_fCheckTexto(mbcoEndComplem) & "],"
		lStr = lStr & "bcoEndBairro = $[" & oLib.CR_fCheckTexto(mbcoEndBairro) & "],"
		lStr = lStr & "bcoEndCidade = $[" & oLib.CR_fCheckTexto(mbcoEndCidade) & "],"
		lStr = lStr & "bcoEndEstado = $[" & oLib.CR_fCheckTexto(mbcoEndEstado) & "],"
		lStr = lStr & "bcoEndCEP = $[" & oLib.CR_fCheckTexto(mbcoEndCEP) & "],"
		lStr = lStr & "bcoTelefone = $[" & oLib.CR_fCheckTexto(mbcoTelefone) & "],"
		lStr = lStr & "bcoRamal = $[" & oLib.CR_fCheckTexto(mbcoRamal) & "],"
		lStr = lStr & "bcoFax = $[" & oLib.CR_fCheckTexto(mbcoFax) & "],"
		lStr = lStr & "bcoReserva = $[" & oLib.CR_fCheckTexto(mbcoReserva) & "],"
		lStr = lStr & "bcoCodAgrup = %" & CStr(mbcoCodAgrup) & ","
		lStr = lStr & "bcoHabilitado = %" & CStr(mbcoHabilitado)
		lStr = lStr & " WHERE "
        lStr = lStr & "bcoCodBancoAgencia = $[" & oLib.CR_fCheckTexto(mbcoCodBancoAgencia) & "]"

		With oSQL
			If .CR_Traduz(lStr, False) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.CommandTypeEnum.adCmdUnspecified)
			Else 
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Edita", 0)
				mRetorno = 2
				GoTo TrataFim
			End If
		End With

		mRetorno = 0

	End If

TrataFim: 
	'Libera os objetos auxiliares desta função
	If Not lRst Is Nothing AndAlso (lRst.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then lRst.Close()
	lRst=Nothing

	Exit Sub

TrataErro: 
	Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Edita", 0)
	mRetorno = 2
	Resume TrataFim
	End Sub
	
	''' <summary>
	''' Deletes the row with the current key, or every row in BANCO_AGENCIA when mTotalSet is True.
	''' There is no existence check, so deleting a key that matches nothing still ends with Retorno
	''' 0 if the statement runs.
	''' </summary>
	Sub Exclui()
	' ---------------------------------------------------------------------------------------
	' Nome do Procedimento  : *.Exclui
	'
	' Descrição do Objetivo : Exclui tuplas da tabela BANCO_AGENCIA a partir das propriedades 
	'                         da classe 
	' ---------------------------------------------------------------------------------------

	Dim lStr As String

	On Error GoTo TrataErro

	' Monta o SQL para exclusão dos dados.
	lStr = "DELETE FROM "
	lStr = lStr & "BANCO_AGENCIA"
	If Not mTotalSet Then
        lStr = lStr & " WHERE "
        lStr = lStr & "bcoCodBancoAgencia = $[" & oLib.CR_fCheckTexto(mbcoCodBancoAgencia) & "]"
	End If

	With oSQL
		If .CR_Traduz(lStr, False) Then
			mCnx.Execute(.CR_SQLGerado, , ADODB.CommandTypeEnum.adCmdUnspecified)
		Else 
			Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
			mRetorno = 2
			GoTo TrataFim
		End If
	End With

	mRetorno = 0

' No recordset is opened here, so there is nothing to release on exit.
TrataFim: 

	Exit Sub

TrataErro: 
	Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
	mRetorno = 2
	Resume TrataFim
	End Sub
	
	''' <summary>
	''' Inserts one row holding all 20 columns from the fields, after a lookup on the key. If a row
	''' with the same bcoCodBancoAgencia exists, Retorno becomes 15 and nothing is written.
	''' Otherwise it sets 0 on success and 2 on translation failure or error.
	''' </summary>
	Sub Inclui()
	' ---------------------------------------------------------------------------------------
	' Nome do Procedimento  : *.Inclui
	'
	' Descrição do Objetivo : Inclui nova tupla na tabela BANCO_AGENCIA a partir das propriedades 
	'                         da classe 
	' ---------------------------------------------------------------------------------------

	Dim lRst As ADODB.Recordset
	Dim lStr As String

	On Error GoTo TrataErro

	lStr = "SELECT bcoCodBancoAgencia"
	lStr = lStr & " FROM "
	lStr = lStr & "BANCO_AGENCIA"
	lStr = lStr & " WHERE "
    lStr = lStr & "bcoCodBancoAgencia = $[" & oLib.CR_fCheckTexto(mbcoCodBancoAgencia) & "]"

	With oSQL
		If .CR_Traduz(lStr, False) Then
			lRst = mCnx.Execute(.CR_SQLGerado, , 0)
		Else 
			Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Inclui", 0)
			mRetorno = 2
			GoTo TrataFim
		End If
	End With

	If Not lRst.EOF Then
		mRetorno = 15

	Else 

		' Monta o SQL para inserção dos dados.
		lStr = "INSERT INTO BANCO_AGENCIA "

		lStr = lStr & "("
		' The column order here must match the VALUES list below one for one. A new column has to
		' be added in both lists and also in Edita and MoveDados.
		lStr = lStr & " bcoCodBancoAgencia,"
		lStr = lStr & " bcoCodBanco,"
		lStr = lStr & " bcoNomeBanco,"
		lStr = lStr & " bcoNroAgenciaDigito,"
		lStr = lStr & " bcoNomeAgencia,"
		lStr = lStr & " bcoTipoBancoAgencia,"
		lStr = lStr & " bcoPracaAgencia,"
		lStr = lStr & " bcoEndRua,"
		lStr = lStr & " bcoEndNumero,"
		lStr = lStr & " bcoEndComplem,"
		lStr = lStr & " bcoEndBairro,"
		lStr = lStr & " bcoEndCidade,"
		lStr = lStr & " bcoEndEstado,"
		lStr = lStr & " bcoEndCEP,"
		lStr = lStr & " bcoTelefone,"
		lStr = lStr & " bcoRamal,"
		lStr = lStr & " bcoFax,"
		lStr = lStr & " bcoReserva,"
		lStr = lStr & " bcoCodAgrup,"
		lStr = lStr & " bcoHabilitado)"

		lStr = lStr & " VALUES "

		lStr = lStr & "("
        lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoCodBancoAgencia) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoCodBanco) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoNomeBanco) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoNroAgenciaDigito) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoNomeAgencia) & "], "
		lStr = lStr & "%" & CStr(mbcoTipoBancoAgencia) & ", "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoPracaAgencia) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoEndRua) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoEndNumero) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoEndComplem) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoEndBairro) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoEndCidade) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoEndEstado) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoEndCEP) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoTelefone) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoRamal) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoFax) & "], "
		lStr = lStr & "$[" & oLib.CR_fCheckTexto(mbcoReserva) & "], "
		lStr = lStr & "%" & CStr(mbcoCodAgrup) & ", "
		lStr = lStr & "%" & CStr(mbcoHabilitado)
		lStr = lStr & ")"

		With oSQL
			If .CR_Traduz(lStr, False) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.CommandTypeEnum.adCmdUnspecified)
			Else 
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Inclui", 0)
				mRetorno = 2
				GoTo TrataFim
			End If
		End With

		mRetorno = 0

	End If

TrataFim: 
	'Libera os objetos auxiliares desta função
	If Not lRst Is Nothing AndAlso (lRst.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then lRst.Close()
	lRst=Nothing

	Exit Sub

TrataErro: 
	Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Inclui", 0)
	mRetorno = 2
	Resume TrataFim
	End Sub
	
	''' <summary>
	''' Advances the set built by MontaSet and loads the next row. Retorno 1 means there is no set
	''' or the end has been reached; 0 means the fields now hold a new row. The expected use is
	''' MontaSet, then LeProximo while Retorno stays 0. With Resume Next, a failing step is skipped
	''' instead of reported.
	''' </summary>
	Sub LeProximo()
	' ---------------------------------------------------------------------------------------
	' Nome do Procedimento  : *.LeProximo
	'
	' Descrição do Objetivo : Efetua leitura sequencial na tabela BANCO_AGENCIA
	' ---------------------------------------------------------------------------------------

	On Error Resume Next

    If mRst Is Nothing Then
        mRetorno = 1
        Exit Sub
    End If

	mRst.MoveNext()
	If mRst.EOF Then
		mRetorno = 1
	Else 
		MoveDados()
	End If

	End Sub
	
    ''' <summary>
    ''' Closes any previous set and builds a SELECT * from three inputs: the key (unless mTotalSet
    ''' is True), the optional pTipoConsulta filter and mOrdemSet. It runs the query into mRst and
    ''' loads the first row. Retorno is 1 for an empty result and 0 when the first row is loaded. It
    ''' is 2 when mCnx is Nothing, when mTipoBanco is -1, when translation fails or on an error.
    ''' </summary>
    Sub MontaSet(Optional ByRef pTipoConsulta As Short = 0)
        ' ---------------------------------------------------------------------------------------
        ' Nome do Procedimento  : *.MontaSet
        '
        ' Descrição do Objetivo : Prepara um recordset com tuplas a partir de critérios (mTotalSet, 
        '                         mOrdemSet) da tabela BANCO_AGENCIA e das propriedades da classe 
        ' ---------------------------------------------------------------------------------------

        On Error GoTo TrataErro

        Dim lStr As String

        lStr = ""

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If


        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' The previous set is closed and dropped first, so LeProximo always walks the set from the latest
        ' MontaSet call.
        If Not mRst Is Nothing Then
            If (mRst.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mRst.Close()
        End If
        mRst = Nothing
        mRst = New ADODB.Recordset

        lStr = "SELECT *"
        lStr = lStr & " FROM "
        lStr = lStr & "BANCO_AGENCIA"

        If Not mTotalSet Then
            lStr = lStr & " WHERE "
            lStr = lStr & "bcoCodBancoAgencia = $[" & oLib.CR_fCheckTexto(mbcoCodBancoAgencia) & "]"
        End If

        If pTipoConsulta > 0 Then
            ' The extra filter joins with AND when the key clause is already present, and opens a
            ' WHERE otherwise. Example: mTotalSet False, pTipoConsulta 2 and mOrdemSet 2 give
            ' WHERE bcoCodBancoAgencia = $[key] AND bcoCodBanco = $[bank] AND bcoTipoBancoAgencia
            ' = %type ORDER BY bcoCodBanco ASC.
            If InStr(1, lStr, "WHERE") > 0 Then
                lStr = lStr & " AND "
            Else
                lStr = lStr & " WHERE "
            End If

            ' Case 1 filters on the type field and case 2 on bank code plus type. Case 3 keeps
            ' rows whose bcoCodBanco is neither null nor equal to the empty text. Every case reads
            ' the current property values.
            Select Case pTipoConsulta
                Case 1
                    'Consulta por Tipo de Banco Agencia
                    lStr = lStr & "bcoTipoBancoAgencia = %" & CStr(mbcoTipoBancoAgencia)

                Case 2
                    'Consulta por Banco
                    lStr = lStr & "bcoCodBanco = $[" & oLib.CR_fCheckTexto(mbcoCodBanco) & "]"

                    lStr = lStr & " AND "

                    lStr = lStr & "bcoTipoBancoAgencia = %" & CStr(mbcoTipoBancoAgencia)

                Case 3
                    lStr = lStr & "BANCO_AGENCIA.bcoCodBanco IS NOT NULL"
                    lStr = lStr & " AND "
                    lStr = lStr & "BANCO_AGENCIA.bcoCodBanco <> $['']"

            End Select
        End If

        If mOrdemSet > 0 Then
            lStr = lStr & " ORDER BY "

            Select Case mOrdemSet

                Case 1
                    lStr = lStr & "bcoCodBancoAgencia ASC"
                Case 2
                    lStr = lStr & "bcoCodBanco ASC"
            End Select
        End If

        With oSQL
            If .CR_Traduz(lStr, False) Then
                ' Only this method post-processes the translated text. Each run of six single
                ' quotes becomes a quoted space when HSIS.BDClasse is 1, and an empty quoted pair
                ' otherwise. The test reads the global HSIS.BDClasse, not this object's
                ' mTipoBanco.
                lStr = Replace(.CR_SQLGerado, "''''''", If(HSIS.BDClasse = 1, "' '", "''"))
                mRst = mCnx.Execute(lStr, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                GoTo TrataFim
            End If
        End With

        ' The set stays open after this so LeProximo can continue from the first row.
        If mRst.EOF Then
            mRetorno = 1
            GoTo TrataFim
        Else
            MoveDados()
        End If


TrataFim:

        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
        Resume TrataFim
    End Sub
	
	''' <summary>
	''' Copies the current row of mRst into the fields, so properties read after MontaSet or
	''' LeProximo show that row. Retorno is 1 when there is no set or it is at end, and 0 after
	''' copying. It is 2 when a column read fails, for example on an unknown column name; fields
	''' copied before the failure keep their new values.
	''' </summary>
	Private Sub MoveDados()
	
		'Mover as colunas para as variaveis internas
		On Error GoTo TrataErro

        If mRst Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mRst.EOF Then
            mRetorno = 1
            Exit Sub
        End If

		' Prefixing "" turns a null text column into an empty string rather than a failed
		' assignment.
		mbcoCodBancoAgencia = "" & mRst.Fields("bcoCodBancoAgencia").Value
		mbcoCodBanco = "" & mRst.Fields("bcoCodBanco").Value
		mbcoNomeBanco = "" & mRst.Fields("bcoNomeBanco").Value
		mbcoNroAgenciaDigito = "" & mRst.Fields("bcoNroAgenciaDigito").Value
		mbcoNomeAgencia = "" & mRst.Fields("bcoNomeAgencia").Value
		' The "0" prefix makes a null numeric column read as 0. A stored 7 becomes the text "07",
		' which converts to 7 for the Short field.
		mbcoTipoBancoAgencia = 0 & mRst.Fields("bcoTipoBancoAgencia").Value
		mbcoPracaAgencia = "" & mRst.Fields("bcoPracaAgencia").Value
		mbcoEndRua = "" & mRst.Fields("bcoEndRua").Value
		mbcoEndNumero = "" & mRst.Fields("bcoEndNumero").Value
		mbcoEndComplem = "" & mRst.Fields("bcoEndComplem").Value
		mbcoEndBairro = "" & mRst.Fields("bcoEndBairro").Value
		mbcoEndCidade = "" & mRst.Fields("bcoEndCidade").Value
		mbcoEndEstado = "" & mRst.Fields("bcoEndEstado").Value
		mbcoEndCEP = "" & mRst.Fields("bcoEndCEP").Value
		mbcoTelefone = "" & mRst.Fields("bcoTelefone").Value
		mbcoRamal = "" & mRst.Fields("bcoRamal").Value
		mbcoFax = "" & mRst.Fields("bcoFax").Value
		mbcoReserva = "" & mRst.Fields("bcoReserva").Value
        mbcoCodAgrup = 0 & mRst.Fields("bcoCodAgrup").Value
        mbcoHabilitado = 0 & mRst.Fields("bcoHabilitado").Value

		mRetorno = 0

	
	TrataFim: 

		Exit Sub

	TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	
		Resume TrataFim
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Closes the recordset and drops the recordset and connection references when the object
	''' is disposed.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		'Libera os objetos auxiliares desta função
		On Error Resume Next
		If Not mRst Is Nothing Then mRst.Close()
		mRst = Nothing
		mCnx = Nothing
	End Sub
	
	''' <summary>
	''' Starts with no connection and no set, mTipoBanco at -1 (so BDClasse must be set before
	''' CalcNroRegs or MontaSet), and every text field empty. The numeric fields, mTotalSet and
	''' mOrdemSet keep their defaults of 0 and False.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mCnx = Nothing
		mRst = Nothing
		mTipoBanco =  - 1
		mbcoCodBancoAgencia = ""
		mbcoCodBanco = ""
		mbcoNomeBanco = ""
		mbcoNroAgenciaDigito = ""
		mbcoNomeAgencia = ""
		mbcoPracaAgencia = ""
		mbcoEndRua = ""
		mbcoEndNumero = ""
		mbcoEndComplem = ""
		mbcoEndBairro = ""
		mbcoEndCidade = ""
		mbcoEndEstado = ""
		mbcoEndCEP = ""
		mbcoTelefone = ""
		mbcoRamal = ""
		mbcoFax = ""
		mbcoReserva = ""
		Class_Initialize_VB6()
	End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Runs the same cleanup whether disposing is True or False.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
