' Maps rows of the WEB_APROVACAO_STATUS table onto private fields exposed as properties, reading
' and writing them through an ADODB connection supplied via BD. The query methods close any open
' recordset, run SQL built by concatenating the current field values, and load the first row into
' the fields; LeProximo or LeProximo2 then advance the same shared cursor. Callers read Retorno
' after each call: 0 means a row was loaded or written, 1 means no row or end of data, 2 means an
' error, and Salva adds 15 and 45. BD and the key fields (Rotina, Nivel and, for some methods, the
' person codes and NroReq) must be set before calling a query or write.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Friend Class o77WebAprovacaoStatus
    Implements IDisposable
    '--------------------------------------------------------------
    'UNIDADE.........: ZZADM
    'OBJETO..........: o77WebAprovacaoStatus
    'ARQUIVO DE DADOS: WEB_APROVACAO_STATUS
    'CHAVE...........: Rotina
    '--------------------------------------------------------------

    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Shared cursor for the last query. It is reused by LeProximo/LeProximo2 and closed by the
    ''' next query, by ExcluiRotina and by Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Status code of the last operation, exposed read-only through Retorno. Not every method
    ''' resets it on success: SalvaNovoAprovador and ExisteRotina leave the previous value in place
    ''' unless they fail.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' Passed to CR_FormatDataEdit so date literals in Salva are written in the syntax of the
    ''' target database.
    ''' </summary>
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Set through OrdemSet. A value of 0 makes MontaSet filter by Rotina with levels ascending;
    ''' any other value returns every row with levels descending.
    ''' </summary>
    Private mvarOrdemSet As Short
    Private mvarTotalSet As Short
    '
    '--------------------------------------------------------------
    'Definição das propriedades públicas
    '--------------------------------------------------------------
    'CHAVE
    'WEB_APROVACAO_STATUS.Rotina
    Private mRotina As Short
    'WEB_APROVACAO_STATUS.Nivel
    Private mNivel As Short
    'WEB_APROVACAO_STATUS.DataEnvio
    Private mDataEnvio As String
    'WEB_APROVACAO_STATUS.CodPessoaAprov
    Private mCodPessoaAprov As Integer
    'WEB_APROVACAO_STATUS.DataAprov
    Private mDataAprov As String
    'WEB_APROVACAO_STATUS.Notificacao
    Private mNotificacao As Short
    'WEB_APROVACAO_STATUS.CodPessoaRequis
    Private mCodPessoaRequis As Integer
    'WEB_APROVACAO_STATUS.CodPessoaRequisitado
    Private mCodPessoaRequisitado As Integer

    ''' <summary>
    ''' These four fields are filled only by sMoveDados2, from the joined columns of
    ''' BuscaPendenciasAprovDemitidos. Salva never writes them, although SalvaNovoAprovador uses
    ''' NroReq in its WHERE clause.
    ''' </summary>
    Private mDescPessoaRequisitada As String
    Private mDescPessoaRequisitante As String
    Private mDescPessoaAprov As String
    Private mNroReq As Integer

    Public Property Rotina() As Short
        Get
            Rotina = mRotina
        End Get

        Set(ByVal Valor As Short)
            mRotina = Valor
        End Set
    End Property

    Public Property Nivel() As Short
        Get
            Nivel = mNivel
        End Get

        Set(ByVal Valor As Short)
            mNivel = Valor
        End Set
    End Property

    Public Property DataEnvio() As String
        Get
            DataEnvio = mDataEnvio
        End Get

        Set(ByVal Valor As String)
            mDataEnvio = Valor
        End Set
    End Property

    Public Property CodPessoaAprov() As Integer
        Get
            CodPessoaAprov = mCodPessoaAprov
        End Get

        Set(ByVal Valor As Integer)
            mCodPessoaAprov = Valor
        End Set
    End Property

    Public Property DataAprov() As String
        Get
            DataAprov = mDataAprov
        End Get

        Set(ByVal Valor As String)
            mDataAprov = Valor
        End Set
    End Property

    Public Property Notificacao() As Short
        Get
            Notificacao = mNotificacao
        End Get

        Set(ByVal Valor As Short)
            mNotificacao = Valor
        End Set
    End Property

    Public Property CodPessoaRequis() As Integer
        Get
            CodPessoaRequis = mCodPessoaRequis
        End Get

        Set(ByVal Valor As Integer)
            mCodPessoaRequis = Valor
        End Set
    End Property

    Public Property CodPessoaRequisitado() As Integer
        Get
            CodPessoaRequisitado = mCodPessoaRequisitado
        End Get

        Set(ByVal Valor As Integer)
            mCodPessoaRequisitado = Valor
        End Set
    End Property

    Public Property DescPessoaRequisitada() As String
        Get
            DescPessoaRequisitada = mDescPessoaRequisitada
        End Get

        Set(ByVal Valor As String)
            mDescPessoaRequisitada = Valor
        End Set
    End Property

    Public Property DescPessoaRequisitante() As String
        Get
            DescPessoaRequisitante = mDescPessoaRequisitante
        End Get

        Set(ByVal Valor As String)
            mDescPessoaRequisitante = Valor
        End Set
    End Property

    Public Property DescPessoaAprov() As String
        Get
            DescPessoaAprov = mDescPessoaAprov
        End Get

        Set(ByVal Valor As String)
            mDescPessoaAprov = Valor
        End Set
    End Property

    Public Property NroReq() As Integer
        Get
            NroReq = mNroReq
        End Get

        Set(ByVal Valor As Integer)
            mNroReq = Valor
        End Set
    End Property


    Public Property TotalSet() As Short
        Get
            TotalSet = mvarTotalSet
        End Get
        Set(ByVal Valor As Short)
            mvarTotalSet = Valor
        End Set
    End Property


    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Valor As ADODB.Connection)
            mvarCn = Valor
        End Set
    End Property

    '
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    '
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Valor As Short)
            mvarTipoBanco = Valor
        End Set
    End Property

    '
    Public Sub MontaSet()
        Dim CmdTxt As String
        CmdTxt = ""

        ' Without a connection the method shows a critical message and returns 2 before building
        ' any SQL.
        If mvarCn Is Nothing Then
            MsgBox6("o77WebAprovacaoStatus:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        ' Releases the previous query's cursor before the field is replaced. The Nothing check
        ' skips Close when no query has run yet.
        If (mvarDset Is Nothing) = False Then mvarDset.Close()
        mvarDset = Nothing

        CmdTxt = "SELECT * FROM WEB_APROVACAO_STATUS"

        ' Example with OrdemSet 0 and Rotina 5: "SELECT * FROM WEB_APROVACAO_STATUS WHERE Rotina =
        ' 5 ORDER BY Rotina ASC, Nivel ASC". With OrdemSet 1 the WHERE clause is dropped and the
        ' query ends with "ORDER BY Rotina ASC, Nivel DESC".
        If mvarOrdemSet = 0 Then
            CmdTxt = CmdTxt & " WHERE Rotina = " & mRotina
        End If

        If mvarOrdemSet = 0 Then

            CmdTxt = CmdTxt & " ORDER BY Rotina ASC, Nivel ASC"

        Else

            CmdTxt = CmdTxt & " ORDER BY Rotina ASC, Nivel DESC"

        End If

        mvarDset = mvarCn.Execute(CmdTxt, , 0)

        ' An empty result leaves the fields holding their previous values and only sets Retorno to
        ' 1. Callers must check Retorno before trusting the properties.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub

TrataErro:
        ' Any ADO or SQL error lands here. It is reported through the shared error object, and
        ' Retorno 2 tells the caller the recordset may be unusable.
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Valor As Short)
            'Seleciona a ordem de retorno para o MONTASET
            mvarOrdemSet = Valor
        End Set
    End Property
    ''' <summary>
    ''' Copies the current row of mvarDset into the fields and sets Retorno to 0. It returns 1 when
    ''' there is no cursor or it is at EOF. NULL numeric columns become 0.
    ''' </summary>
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

        ' Rotina is not trimmed, while Nivel is trimmed and then converted implicitly to Short
        ' under Option Strict Off. A Nivel value that cannot convert raises an error and yields
        ' Retorno 2.
        If IsDBNull(mvarDset.Fields("Rotina").Value) Then
            mRotina = 0
        Else
            mRotina = mvarDset.Fields("Rotina").Value
        End If
        If IsDBNull(mvarDset.Fields("Nivel").Value) Then
            mNivel = 0
        Else
            mNivel = Trim(mvarDset.Fields("Nivel").Value)
        End If
        ' Dates are tested with IsDate6 rather than IsDBNull. A NULL or any non-date value becomes
        ' "", so Salva later writes NULL for it.
        If IsDate6(mvarDset.Fields("DataEnvio").Value) = False Then
            mDataEnvio = ""
        Else
            mDataEnvio = mvarDset.Fields("DataEnvio").Value
        End If
        If IsDBNull(mvarDset.Fields("CodPessoaAprov").Value) Then
            mCodPessoaAprov = 0
        Else
            ' This goes through the property setter, not the field. The setter only stores the
            ' value, so the result is the same as a direct assignment.
            CodPessoaAprov = mvarDset.Fields("CodPessoaAprov").Value
        End If
        If IsDate6(mvarDset.Fields("DataAprov").Value) = False Then
            mDataAprov = ""
        Else
            mDataAprov = mvarDset.Fields("DataAprov").Value
        End If
        If IsDBNull(mvarDset.Fields("Notificacao").Value) Then
            mNotificacao = 0
        Else
            Notificacao = mvarDset.Fields("Notificacao").Value
        End If
        If IsDBNull(mvarDset.Fields("CodPessoaRequis").Value) Then
            mCodPessoaRequis = 0
        Else
            CodPessoaRequis = mvarDset.Fields("CodPessoaRequis").Value
        End If
        If IsDBNull(mvarDset.Fields("CodPessoaRequisitado").Value) Then
            mCodPessoaRequisitado = 0
        Else
            CodPessoaRequisitado = mvarDset.Fields("CodPessoaRequisitado").Value
        End If

        mvarRetorno = 0

        Exit Sub
TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Same mapping as sMoveDados, plus the joined M1/M2/M3 and NroReq columns. Only use it on a
    ''' recordset from BuscaPendenciasAprovDemitidos, because the other queries return no such
    ''' columns and Fields() would fail, setting Retorno to 2.
    ''' </summary>
    Private Sub sMoveDados2()

        On Error GoTo TrataErro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("Rotina").Value) Then
            mRotina = 0
        Else
            mRotina = mvarDset.Fields("Rotina").Value
        End If
        If IsDBNull(mvarDset.Fields("Nivel").Value) Then
            mNivel = 0
        Else
            mNivel = Trim(mvarDset.Fields("Nivel").Value)
        End If
        If IsDate6(mvarDset.Fields("DataEnvio").Value) = False Then
            mDataEnvio = ""
        Else
            mDataEnvio = mvarDset.Fields("DataEnvio").Value
        End If
        If IsDBNull(mvarDset.Fields("CodPessoaAprov").Value) Then
            mCodPessoaAprov = 0
        Else
            CodPessoaAprov = mvarDset.Fields("CodPessoaAprov").Value
        End If
        If IsDate6(mvarDset.Fields("DataAprov").Value) = False Then
            mDataAprov = ""
        Else
            mDataAprov = mvarDset.Fields("DataAprov").Value
        End If
        If IsDBNull(mvarDset.Fields("Notificacao").Value) Then
            mNotificacao = 0
        Else
            Notificacao = mvarDset.Fields("Notificacao").Value
        End If
        If IsDBNull(mvarDset.Fields("CodPessoaRequis").Value) Then
            mCodPessoaRequis = 0
        Else
            CodPessoaRequis = mvarDset.Fields("CodPessoaRequis").Value
        End If
        If IsDBNull(mvarDset.Fields("CodPessoaRequisitado").Value) Then
            mCodPessoaRequisitado = 0
        Else
            mCodPessoaRequisitado = mvarDset.Fields("CodPessoaRequisitado").Value
        End If
        ' Each description is built as "matricula - nome". For example, M1MATR 1234 with M1NOME
        ' "ANA" gives "1234 - ANA". A NULL matricula, meaning the LEFT JOIN found no match, gives
        ' "".
        If IsDBNull(mvarDset.Fields("M1MATR").Value) Then
            mDescPessoaRequisitante = ""
        Else
            mDescPessoaRequisitante = mvarDset.Fields("M1MATR").Value & " - " & mvarDset.Fields("M1NOME").Value
        End If
        If IsDBNull(mvarDset.Fields("M2MATR").Value) Then
            mDescPessoaRequisitada = ""
        Else
            mDescPessoaRequisitada = mvarDset.Fields("M2MATR").Value & " - " & mvarDset.Fields("M2NOME").Value
        End If
        If IsDBNull(mvarDset.Fields("M3MATR").Value) Then
            mDescPessoaAprov = ""
        Else
            mDescPessoaAprov = mvarDset.Fields("M3MATR").Value & " - " & mvarDset.Fields("M3NOME").Value
        End If
        If IsDBNull(mvarDset.Fields("NroReq").Value) Then
            mNroReq = 0
        Else
            mNroReq = mvarDset.Fields("NroReq").Value
        End If

        mvarRetorno = 0

        Exit Sub
TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Advances the cursor opened by MontaSet or BuscaRotinaNivel and reloads the fields. On Error
    ''' Resume Next swallows any MoveNext failure. Loop until Retorno becomes 1.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF = True Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Counterpart of LeProximo for the joined recordset of BuscaPendenciasAprovDemitidos. It must
    ''' be paired with that query so that sMoveDados2 finds the joined columns.
    ''' </summary>
    Public Sub LeProximo2()

        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF = True Then
                mvarRetorno = 1
            Else
                sMoveDados2()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns True when the current Rotina has at least one row still lacking DataAprov. For
    ''' example, if Rotina 5 has levels 1 and 2 and only level 1 is approved, it returns True. On
    ''' error the result stays False and Retorno becomes 2.
    ''' </summary>
    Public Function ExisteRotina() As Boolean
        Dim CmdTxt As String
        CmdTxt = ""

        If mvarCn Is Nothing Then
            MsgBox6("o77WebAprovacaoStatus:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ExisteRotina")
            mvarRetorno = 2
            Exit Function
        End If

        On Error GoTo TrataErro

        ' Replaces the shared cursor with this query's result. Any iteration that was in progress
        ' through LeProximo is lost.
        If (mvarDset Is Nothing) = False Then mvarDset.Close()
        mvarDset = Nothing

        CmdTxt = "SELECT * FROM WEB_APROVACAO_STATUS"

        CmdTxt = CmdTxt & " WHERE Rotina = " & mRotina
        CmdTxt = CmdTxt & " AND DataAprov is NULL"

        mvarDset = mvarCn.Execute(CmdTxt, , 0)

        ExisteRotina = False
        If mvarDset.EOF Then

        Else
            Return True
        End If
        Exit Function

TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExisteRotina")
        mvarRetorno = 2
    End Function
    ''' <summary>
    ''' Loads the single row keyed by the current Rotina and Nivel. Retorno 1 means that pair does
    ''' not exist.
    ''' </summary>
    Public Sub BuscaRotinaNivel()
        Dim CmdTxt As String
        CmdTxt = ""

        If mvarCn Is Nothing Then
            MsgBox6("o77WebAprovacaoStatus:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaRotinaNivel")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        If (mvarDset Is Nothing) = False Then mvarDset.Close()
        mvarDset = Nothing

        CmdTxt = "SELECT * FROM WEB_APROVACAO_STATUS"

        CmdTxt = CmdTxt & " WHERE Rotina = " & mRotina
        CmdTxt = CmdTxt & " AND Nivel = " & mNivel

        mvarDset = mvarCn.Execute(CmdTxt, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaRotinaNivel")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Lists unapproved rows whose approver's MATRICULA_EXTERNA record has MTEULTSITUACAO '3'. Each
    ''' row carries requester, requested person and approver descriptions for sMoveDados2.
    ''' </summary>
    Public Sub BuscaPendenciasAprovDemitidos()
        Dim CmdTxt As String
        CmdTxt = ""

        If mvarCn Is Nothing Then
            MsgBox6("o77WebAprovacaoStatus:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaPendenciasAprovDemitido")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        If (mvarDset Is Nothing) = False Then mvarDset.Close()
        mvarDset = Nothing

        CmdTxt = "SELECT WEB_APROVACAO_STATUS.*, MTE1.MTENROMATREXTERNO M1MATR, MTE1.MTENOMEEXTENSO M1NOME, "
        CmdTxt &= " MTE2.MTENROMATREXTERNO M2MATR, MTE2.MTENOMEEXTENSO M2NOME, MTE3.MTENROMATREXTERNO M3MATR, MTE3.MTENOMEEXTENSO M3NOME "
        ' The nested parentheses group the three LEFT JOINs so that each one applies to the
        ' previous result. MTE1, MTE2 and MTE3 alias the same table for the requester, requested
        ' and approver codes.
        CmdTxt &= " FROM ((( WEB_APROVACAO_STATUS "
        CmdTxt &= " LEFT JOIN MATRICULA_EXTERNA MTE1 ON MTE1.MTECODPESSOA = CODPESSOAREQUIS)"
        CmdTxt &= " LEFT JOIN MATRICULA_EXTERNA MTE2 ON MTE2.MTECODPESSOA = CODPESSOAREQUISITADO)  "
        CmdTxt &= " LEFT JOIN MATRICULA_EXTERNA MTE3 ON MTE3.MTECODPESSOA = CODPESSOAAPROV)"

        ' The condition on MTE3 sits in WHERE, so rows whose approver has no MATRICULA_EXTERNA
        ' match are excluded even though the join is a LEFT JOIN. The ordering groups rows by
        ' routine and level, then by requester and approver.
        CmdTxt = CmdTxt & " WHERE DATAAPROV IS NULL AND MTE3.MTEULTSITUACAO = '3' ORDER BY ROTINA ASC, NIVEL ASC, CODPESSOAREQUIS ASC, CODPESSOAAPROV ASC"

        mvarDset = mvarCn.Execute(CmdTxt, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados2()
        End If
        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaPendenciasAprovDemitido")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Changes only CODPESSOAAPROV for rows matching all five key values, typically the row just
    ''' loaded by BuscaPendenciasAprovDemitidos with a new CodPessoaAprov assigned. It does not
    ''' touch mvarDset, so LeProximo2 can continue the same listing afterward.
    ''' </summary>
    Public Sub SalvaNovoAprovador()
        Dim CmdTxt As String
        CmdTxt = ""

        If mvarCn Is Nothing Then
            MsgBox6("o77WebAprovacaoStatus:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: SalvaNovoAprovador")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        CmdTxt = String.Format("UPDATE WEB_APROVACAO_STATUS SET CODPESSOAAPROV = {0}", mCodPessoaAprov)
        CmdTxt = CmdTxt & String.Format(" WHERE Rotina = {0} AND Nivel = {1} AND CodPessoaRequis = {2} AND CodPessoaRequisitado = {3} AND NroReq = {4}", _
                                        mRotina, mNivel, mCodPessoaRequis, mCodPessoaRequisitado, NroReq)
        mvarCn.Execute(CmdTxt)

        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: SalvaNovoAprovador")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' pModo 1 inserts and any other value updates. A row is first looked up by Rotina and Nivel.
    ''' Inserting over an existing row returns 15, and updating a missing row returns 45; neither
    ''' case writes anything.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo TrataErro

        Dim CmdTxt As String
        CmdTxt = ""
        Dim mvarDset0 As ADODB.Recordset
        Dim mvarExisteRegistro As Short

        CmdTxt = "SELECT * FROM WEB_APROVACAO_STATUS"
        CmdTxt = CmdTxt & " WHERE "
        CmdTxt = CmdTxt & " Rotina = " & mRotina
        CmdTxt = CmdTxt & " AND Nivel = " & mNivel

        mvarDset0 = mvarCn.Execute(CmdTxt, , 0)

        ' Worked cases: pModo 1 with no row sets mvarExisteRegistro to 1 and inserts. pModo 2 with
        ' an existing row sets it to 0 and updates. Every other combination jumps to Saida with 15
        ' or 45.
        If mvarDset0.EOF Then
            If pModo = 1 Then
                mvarExisteRegistro = 1
            Else
                mvarRetorno = 45
                GoTo Saida
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Saida
            Else
                mvarExisteRegistro = 0
            End If
        End If

        ' The INSERT omits CodPessoaRequis, CodPessoaRequisitado and NroReq, so those columns take
        ' their database defaults.
        If mvarExisteRegistro = 1 Then
            CmdTxt = "INSERT INTO WEB_APROVACAO_STATUS("
            CmdTxt = CmdTxt & " Rotina,"
            CmdTxt = CmdTxt & " Nivel,"
            CmdTxt = CmdTxt & " DataEnvio,"
            CmdTxt = CmdTxt & " CodPessoaAprov,"
            CmdTxt = CmdTxt & " DataAprov,"
            CmdTxt = CmdTxt & " Notificacao"
            CmdTxt = CmdTxt & ")"

            CmdTxt = CmdTxt & " VALUES ("
            CmdTxt = CmdTxt & mRotina & ","
            CmdTxt = CmdTxt & mNivel & ","
            ' The insert treats only blank text as NULL. A non-blank non-date such as "abc" is
            ' still passed to CR_FormatDataEdit, whereas the update branch turns it into NULL
            ' through IsDate6.
            If Trim(mDataEnvio) = "" Then
                CmdTxt = CmdTxt & "NULL,"
            Else
                CmdTxt = CmdTxt & oLib.CR_FormatDataEdit(mDataEnvio, mvarTipoBanco, "") & ","
            End If
            CmdTxt = CmdTxt & mCodPessoaAprov & ","
            If Trim(mDataAprov) = "" Then
                CmdTxt = CmdTxt & "NULL,"
            Else
                CmdTxt = CmdTxt & oLib.CR_FormatDataEdit(mDataAprov, mvarTipoBanco, "") & ","
            End If
            CmdTxt = CmdTxt & mNotificacao
            CmdTxt = CmdTxt & ")"

        Else

            ' The UPDATE rewrites both dates, the approver and Notificacao for the Rotina/Nivel
            ' row. It leaves the requester, the requested person and NroReq as they are.
            CmdTxt = "UPDATE WEB_APROVACAO_STATUS SET "
            If IsDate6(mDataEnvio) = False Then
                CmdTxt = CmdTxt & "DataEnvio = NULL,"
            Else
                CmdTxt = CmdTxt & "DataEnvio = " & oLib.CR_FormatDataEdit(mDataEnvio, mvarTipoBanco, "") & ","
            End If
            CmdTxt = CmdTxt & " CodPessoaAprov = " & mCodPessoaAprov & ","
            If IsDate6(mDataAprov) = False Then
                CmdTxt = CmdTxt & "DataAprov = NULL,"
            Else
                CmdTxt = CmdTxt & "DataAprov = " & oLib.CR_FormatDataEdit(mDataAprov, mvarTipoBanco, "") & ","
            End If
            CmdTxt = CmdTxt & " Notificacao = " & mNotificacao
            CmdTxt = CmdTxt & " WHERE Rotina = " & mRotina
            CmdTxt = CmdTxt & " AND Nivel = " & mNivel
        End If

        mvarCn.Execute(CmdTxt)

        mvarRetorno = 0

' Reached on success, on the 15/45 early exits, and via Resume Saida after an error, so the lookup
' recordset is closed on every path.
Saida:
        If (mvarDset0 Is Nothing) = False Then mvarDset0.Close()
        mvarDset0 = Nothing

        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Saida
    End Sub

    ''' <summary>
    ''' Deletes every level of the current Rotina in one statement. The shared cursor is closed
    ''' first so no reader is left on removed rows.
    ''' </summary>
    Public Sub ExcluiRotina()

        Dim CmdTxt As String
        CmdTxt = ""

        If mvarCn Is Nothing Then
            MsgBox6("o77WebAprovacaoStatus:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ExcluiRotina")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        If (mvarDset Is Nothing) = False Then mvarDset.Close()
        mvarDset = Nothing

        CmdTxt = "DELETE FROM WEB_APROVACAO_STATUS"
        CmdTxt = CmdTxt & " WHERE Rotina = " & mRotina

        mvarCn.Execute(CmdTxt)
        mvarRetorno = 0

        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExcluiRotina")
        mvarRetorno = 2
    End Sub
    Private Sub Class_Initialize_VB6()
        'Inicializando o objeto
    End Sub
    ''' <summary>
    ''' On Error Resume Next lets disposal finish even if the recordset is already closed. The
    ''' connection in mvarCn is not closed here; it stays the caller's to manage.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If (mvarDset Is Nothing) = False Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' Starts the date fields as "" so that a Salva with no dates assigned writes NULL for both.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing
        mDataEnvio = ""
        mDataAprov = ""
        Class_Initialize_VB6()
    End Sub
#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Closes the recordset whether disposing is True or False. No finalizer calls this method, so
    ''' it runs only through Dispose.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
