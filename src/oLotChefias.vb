' Wraps ADO queries over LOTACAO_RESPONSAVEL, PESSOA_FUNC and MATRICULA_EXTERNA so a caller can
' list, look up, save and delete unit chiefs and their subordinates. The caller first sets BD,
' TipoBanco, CodEmpresa and the key properties. Then it calls MontaSet, BuscaSubordinados or
' BuscaSubordinadosNovo, which open the shared recordset mvarDset and copy its first row into the
' private fields. LeProximo or LeProximoSub then walk the remaining rows. Every step reports
' through Retorno: 0 ok, 1 no row, 2 error. Salva depends on flags left by an earlier BuscaChave,
' and Dispose closes whatever recordset is still open.
Imports VBLibrary.VB6Methods

Class oLotChefias
    Implements IDisposable
    'local variable(s) to hold property value(s)
    Private mvarChaveExiste As Boolean = False      'local copy
    ''' <summary>
    ''' True only after BuscaChave has run without error; Salva refuses to run while it is False.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False      'local copy
    Private mvarCn As ADODB.Connection = Nothing      'local copy
    ''' <summary>
    ''' The one cursor shared by the search methods and the LeProximo/LeProximoSub walkers; each
    ''' search closes the previous one before opening a new one.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing     'local copy
    Private mvarRetorno As Short            'local copy
    ''' <summary>
    ''' When True, MontaSet drops the person/filial/lotação filter and returns every chief of the
    ''' company.
    ''' </summary>
    Private mvarTotalSet As Boolean         'local copy
    ''' <summary>
    ''' Chooses MontaSet's ORDER BY: 0 by matrícula, 1 by name, any other value by filial and
    ''' lotação.
    ''' </summary>
    Private mvarOrdemSet As Short           'local copy
    ''' <summary>
    ''' -1 means not set, and MontaSet and BuscaChave refuse to run in that state; Exclui skips its
    ''' transaction calls when the value is 2.
    ''' </summary>
    Private mvarTipoBanco As Short = -1     's_sql/db2
    'dados da interface
    Private mltrCodPessoa As Integer
    Private mltrNroFilial As Short
    ''' <summary>
    ''' Holds one lotação code, or for BuscaSubordinados mode 0 a comma list of quoted codes; the
    ''' row readers overwrite it with the current row's code.
    ''' </summary>
    Private mltrCodLotacao As String = ""
    ''' <summary>
    ''' Company used to filter MATRICULA_EXTERNA and MontaSet's ltrCodEmpresa; the
    ''' LOTACAO_RESPONSAVEL key in BuscaChave, Salva and Exclui uses mltrCodEmpresaChefia instead.
    ''' </summary>
    Private mmteCodEmpresa As String = ""
    Private mmteNroMatrExterno As Integer
    Private mmteNomeExtenso As String = ""
    Private mlotDenominacao As String = ""
    ''' <summary>
    ''' Holds -1 when the row's supervisor column is NULL, which is the same value SetSupervisor
    ''' takes to write NULL.
    ''' </summary>
    Private mpfuCodPessoaSuperv As Integer
    Private mltrGrauChefia As String = ""
    Private mltrStatusChefia As String = ""
    Private mltrCodEmpresaChefia As String = ""
    ''' <summary>
    ''' 1 keeps only rows whose mteUltSituacao is not '3', 2 keeps only those equal to '3', and any
    ''' other value applies no situation filter.
    ''' </summary>
    Private mvarAtivos As Short
    Private mmteUltSituacao As String = ""

    Public Property GrauChefia() As String
        Get
            GrauChefia = mltrGrauChefia
        End Get
        Set(ByVal Value As String)
            mltrGrauChefia = Value
        End Set
    End Property

    Public Property StatusChefia() As String
        Get
            StatusChefia = mltrStatusChefia
        End Get
        Set(ByVal Value As String)
            mltrStatusChefia = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mltrCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mltrCodPessoa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mltrNroFilial
        End Get
        Set(ByVal Value As Short)
            mltrNroFilial = Value
        End Set
    End Property

    ''' <summary>
    ''' In mode 0 of both subordinate searches this may hold a list such as 'A','B'; a value without
    ''' quotes is treated as a single code.
    ''' </summary>
    Public Property CodLotacao() As String
        Get
            CodLotacao = mltrCodLotacao
        End Get
        Set(ByVal Value As String)
            mltrCodLotacao = Value
        End Set
    End Property

    Public Property CodEmpresaChefia() As String
        Get
            CodEmpresaChefia = mltrCodEmpresaChefia
        End Get
        Set(ByVal Value As String)
            mltrCodEmpresaChefia = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from lotDenominacao by the subordinate searches, but by a name lookup in sMoveDados
    ''' for MontaSet rows.
    ''' </summary>
    Public ReadOnly Property DenomLotacao() As String
        Get
            DenomLotacao = mlotDenominacao
        End Get
    End Property

    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            mmteCodEmpresa = Value
        End Set
    End Property

    Public ReadOnly Property NomePessoa() As String
        Get
            NomePessoa = mmteNomeExtenso
        End Get
    End Property

    Public ReadOnly Property UltSituacao() As String
        Get
            UltSituacao = mmteUltSituacao
        End Get
    End Property

    Public ReadOnly Property Matricula() As Integer
        Get
            Matricula = mmteNroMatrExterno
        End Get
    End Property

    Public Property CodPessoaSuperv() As Integer
        Get
            CodPessoaSuperv = mpfuCodPessoaSuperv
        End Get
        Set(ByVal Value As Integer)
            mpfuCodPessoaSuperv = Value
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning a connection also turns TotalSet on, so a caller who wants MontaSet
            ' filtered by key must set TotalSet False after setting BD.
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property Ativos() As Short
        Set(ByVal Value As Short)
            mvarAtivos = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    Private Function fTextoSql(ByVal pTexto As String) As String
        ' Doubles each single quote so a value can sit inside a SQL string literal, e.g. O'Neil
        ' becomes O''Neil.
        fTextoSql = Replace(pTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds a comma list of quoted texts so that each item is quoted and escaped again. Outside
    ''' quotes, whitespace is dropped and other characters are kept. Inside quotes, '' stands for
    ''' one quote. Example: 'A', 'B''C' gives items A and B'C, which come out as 'A','B''C'. An
    ''' empty input still yields one item, ''.
    ''' </summary>
    Private Function fListaTextoSql(ByVal pLista As String) As String
        'lista de textos entre aspas separados por vírgula: 'A','B'
        Dim xItens As New System.Collections.Generic.List(Of String)
        Dim xItem As New System.Text.StringBuilder()
        Dim xAspas As Boolean = False
        Dim i As Integer = 0
        Do While i < pLista.Length
            Dim c As Char = pLista(i)
            If xAspas Then
                If c = "'"c Then
                    ' A doubled quote inside quotes is an escaped quote, so one quote is kept and
                    ' the second character is skipped.
                    If i + 1 < pLista.Length AndAlso pLista(i + 1) = "'"c Then
                        xItem.Append("'"c)
                        i += 1
                    Else
                        xAspas = False
                    End If
                Else
                    xItem.Append(c)
                End If
            ElseIf c = "'"c Then
                xAspas = True
            ElseIf c = ","c Then
                ' A comma outside quotes ends the current item; commas inside quotes stay part of
                ' the text.
                xItens.Add("'" & fTextoSql(xItem.ToString()) & "'")
                xItem.Length = 0
            ElseIf Not Char.IsWhiteSpace(c) Then
                xItem.Append(c)
            End If
            i += 1
        Loop
        ' The last item has no trailing comma, so it is flushed here after the loop.
        xItens.Add("'" & fTextoSql(xItem.ToString()) & "'")
        Return String.Join(",", xItens.ToArray())
    End Function

    ''' <summary>
    ''' Turns a comma list of integers into SQL text by parsing each item as a Long with an optional
    ''' sign and writing it back in invariant culture, so only digits and a sign reach the query.
    ''' Blank items are skipped, e.g. " 12, -3,,7" gives "12,-3,7". A non-numeric item throws, and
    ''' the caller's On Error handler catches it.
    ''' </summary>
    Private Function fListaNumerosSql(ByVal pLista As String) As String
        'lista de códigos numéricos separados por vírgula
        Dim xItens As New System.Collections.Generic.List(Of String)
        For Each xParte As String In pLista.Split(","c)
            If xParte.Trim() <> "" Then
                xItens.Add(Long.Parse(xParte.Trim(), Globalization.NumberStyles.AllowLeadingSign, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture))
            End If
        Next
        Return String.Join(",", xItens.ToArray())
    End Function

    ''' <summary>
    ''' Loads chief rows joined to their matrícula data into mvarDset and copies the first row into
    ''' the fields. pEmp and pCdCust are passed on to sMoveDados for the lotação name and the extra
    ''' columns.
    ''' </summary>
    Public Sub MontaSet(ByVal pEmp As String, ByVal pCdCust As String)
        'retorno: 0(ok)
        '       : 1(não existe)
        '       : 2(erro)
        Dim xSql As String = ""
        If mvarCn Is Nothing Then
            MsgBox6("oLotChefias:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            MsgBox6("oLotChefias:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Err_Rtn
        ' Closes any earlier cursor so that LeProximo only ever walks the newest result.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        xSql = "SELECT LOTACAO_RESPONSAVEL.*,mteNroMatrExterno,mteNomeExtenso, mteUltSituacao"
        xSql = xSql & " FROM LOTACAO_RESPONSAVEL, MATRICULA_EXTERNA"
        xSql = xSql & " WHERE "
        xSql = xSql & " mteCodPessoa=ltrCodPessoa"
        xSql = xSql & " AND ltrCodEmpresa='" & fTextoSql(mmteCodEmpresa) & "'"
        ' With TotalSet False, the result is narrowed to the single chief key held in CodPessoa,
        ' NroFilial and CodLotacao.
        If mvarTotalSet = False Then
            xSql = xSql & " AND ltrCodPessoa = " & mltrCodPessoa
            xSql = xSql & " AND ltrNroFilial = " & mltrNroFilial
            xSql = xSql & " AND ltrCodLotacao = '" & fTextoSql(mltrCodLotacao) & "'"
        End If
        If mvarOrdemSet = 0 Then
            xSql = xSql & " ORDER BY mteNroMatrExterno,ltrCodPessoa,ltrNroFilial,ltrCodLotacao"
        ElseIf mvarOrdemSet = 1 Then
            xSql = xSql & " ORDER BY mteNomeExtenso,ltrNroFilial,ltrCodLotacao"
        Else
            xSql = xSql & " ORDER BY ltrNroFilial,ltrCodLotacao,mteNomeExtenso"
        End If
        mvarDset = mvarCn.Execute(xSql, , 0)
        ' Retorno 0 comes from sMoveDados, so an empty result stops here with 1 and the fields
        ' keep their old values.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        Call sMoveDados(pCdCust, pEmp)
        Exit Sub

Err_Rtn:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Lists people with their lotação. pModo 0 lists people in the chief's filial and lotação(s).
    ''' Any other pModo lists people whose supervisor is pCodPessSup. The supervisor is always left
    ''' out of the result. The first row is loaded through sMoveDadosSub.
    ''' </summary>
    Public Sub BuscaSubordinados(ByVal pCodPessSup As Integer, ByVal pModo As Short)
        '
        Dim xSql As String = ""
        If mvarCn Is Nothing Then
            MsgBox6("oChefias:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaSubordinados")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Err_Rtn
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        xSql = "SELECT mteCodPessoa,mteNroMatrExterno,mteNomeExtenso,pfuCodPessoaSuperv,mteUltSituacao, "
        xSql = xSql & " pfuCodLotacao, lotDenominacao "
        xSql = xSql & " FROM PESSOA_FUNC,MATRICULA_EXTERNA, LOTACAO "
        xSql = xSql & " WHERE pfuCodPessoa=mteCodPessoa"
        xSql = xSql & " AND mteCodEmpresa = '" & fTextoSql(mmteCodEmpresa) & "'"
        xSql = xSql & " AND pfuCodLotacao = lotCodLotacao"
        ' The lotação table is matched on P_EmpLotac, not on CodEmpresa.
        xSql = xSql & " AND lotCodEmpresa = '" & fTextoSql(P_EmpLotac) & "'"

        If pModo = 0 Then   'supervisores na mesma lotação da chefia
            xSql = xSql & " AND mteNroFilial=" & mltrNroFilial
            ' An empty CodLotacao leaves mode 0 filtered only by filial.
            If Trim(mltrCodLotacao) <> "" Then
                ' Text with no quote is taken as one code; text containing quotes is reparsed by
                ' fListaTextoSql as a list.
                If InStr(mltrCodLotacao, "'") = 0 Then
                    xSql = xSql & " AND pfuCodLotacao IN ('" & mltrCodLotacao & "')"
                Else
                    xSql = xSql & " AND pfuCodLotacao IN (" & fListaTextoSql(mltrCodLotacao) & ")"
                End If
            End If
        Else                'subordinados da chefia
            xSql = xSql & " AND pfuCodPessoaSuperv=" & pCodPessSup
        End If
        If mvarAtivos = 1 Then  'só ativos
            xSql = xSql & " AND mteUltSituacao<>'3'"
        ElseIf mvarAtivos = 2 Then  'inativos
            xSql = xSql & " AND mteUltSituacao='3'"
        End If
        ' Removes the supervisor from their own list, both in mode 0 and when listing direct
        ' reports.
        xSql = xSql & " AND pfuCodPessoa<>" & pCodPessSup
        xSql = xSql & " ORDER BY mteNomeExtenso"
        mvarDset = mvarCn.Execute(xSql, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        Call sMoveDadosSub()
        Exit Sub

Err_Rtn:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaSubordinados")
        mvarRetorno = 2
    End Sub

    '04-06-2012
    Public Sub BuscaSubordinadosNovo(ByVal pCodPessSup As Integer, _
                                        ByVal pModo As Short, _
                                        ByVal pTipoPessoa As String, _
                                        ByVal pOrdem As crOrdemVisualizacao, _
                                        Optional ByVal pChefias As String = "")
        '
        Dim xSql As String = ""
        If mvarCn Is Nothing Then
            MsgBox6("oChefias:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaSubordinados")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Err_Rtn
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        xSql = "SELECT mteCodPessoa,mteNroMatrExterno,mteNomeExtenso,pfuCodPessoaSuperv,mteUltSituacao, "
        xSql = xSql & " pfuCodLotacao, lotDenominacao "
        xSql = xSql & " FROM PESSOA_FUNC,MATRICULA_EXTERNA, LOTACAO, PESSOA_PESS "
        xSql = xSql & " WHERE pfuCodPessoa=mteCodPessoa"
        xSql = xSql & " AND mteCodPessoa=pesCodPessoa"
        xSql = xSql & " AND mteCodEmpresa = '" & fTextoSql(mmteCodEmpresa) & "'"
        xSql = xSql & " AND pfuCodLotacao = lotCodLotacao"
        xSql = xSql & " AND lotCodEmpresa = '" & fTextoSql(P_EmpLotac) & "'"
        xSql = xSql & " AND pesTipoPessoa = '" & fTextoSql(pTipoPessoa) & "'"

        If pModo = 0 Then   'supervisores na mesma lotação da chefia
            xSql = xSql & " AND mteNroFilial=" & mltrNroFilial
            If Trim(mltrCodLotacao) <> "" Then
                If InStr(mltrCodLotacao, "'") = 0 Then
                    xSql = xSql & " AND pfuCodLotacao IN ('" & mltrCodLotacao & "')"
                Else
                    xSql = xSql & " AND pfuCodLotacao IN (" & fListaTextoSql(mltrCodLotacao) & ")"
                End If
            End If
        Else                'subordinados da chefia
            xSql = xSql & " AND pfuCodPessoaSuperv=" & pCodPessSup
        End If
        If mvarAtivos = 1 Then  'só ativos
            xSql = xSql & " AND mteUltSituacao<>'3'"
        ElseIf mvarAtivos = 2 Then  'inativos
            xSql = xSql & " AND mteUltSituacao='3'"
        End If
        ' Here the supervisor is excluded only when a positive code is passed, so 0 or a negative
        ' value lists without that exclusion.
        If pCodPessSup > 0 Then
            xSql = xSql & " AND pfuCodPessoa<>" & pCodPessSup
        End If
        ' pChefias is a comma list of person codes, e.g. "10,25"; it is rebuilt by
        ' fListaNumerosSql before being placed in NOT IN.
        If pChefias.Trim <> "" Then
            'nao filtrar supervisores
            xSql = xSql & " AND pfuCodPessoa not in (" & fListaNumerosSql(pChefias) & ")"
        End If
        ' Ordering by matrícula is chosen only for crMatricula; every other value sorts by
        ' lotação, then name.
        If pOrdem = crOrdemVisualizacao.crMatricula Then
            xSql = xSql & " ORDER BY mteNroMatrExterno"
        Else
            xSql = xSql & " ORDER BY pfuCodLotacao, mteNomeExtenso"
        End If
        mvarDset = mvarCn.Execute(xSql, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        Call sMoveDadosSub()
        Exit Sub

Err_Rtn:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaSubordinados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Checks whether a LOTACAO_RESPONSAVEL row exists for CodPessoa, CodEmpresaChefia, NroFilial
    ''' and CodLotacao. It records the answer for Salva and returns it. With TipoBanco unset it
    ''' returns False and leaves both flags as they were.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim rsBusca As ADODB.Recordset
        Dim xSql As String = ""
        If mvarTipoBanco = -1 Then
            MsgBox6("oLotChefias:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
        On Error GoTo Err_Rtn
        xSql = "SELECT * FROM LOTACAO_RESPONSAVEL"
        xSql = xSql & " WHERE "
        xSql = xSql & " ltrCodPessoa = " & mltrCodPessoa
        xSql = xSql & " AND ltrCodEmpresa = '" & fTextoSql(mltrCodEmpresaChefia) & "'"
        xSql = xSql & " AND ltrNroFilial = " & mltrNroFilial
        xSql = xSql & " AND ltrCodLotacao ='" & fTextoSql(mltrCodLotacao) & "'"
        rsBusca = mvarCn.Execute(xSql, , 0)
        If rsBusca.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' Marks that a lookup finished, so that a following Salva may trust mvarChaveExiste.
        mvarBuscaChave = True
' Reached both after success and, through Resume, after an error, so the temporary recordset is
' closed either way.
Fim_Rtn:
        If Not rsBusca Is Nothing Then
            rsBusca.Close()
        End If
        rsBusca = Nothing
        Exit Function

Err_Rtn:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' A failed lookup clears the flag, so Salva refuses to run until BuscaChave succeeds.
        mvarBuscaChave = False
        BuscaChave = False
        Resume Fim_Rtn
    End Function

    ''' <summary>
    ''' Copies the current row of a subordinate search into the fields. The "" &amp; prefix turns
    ''' DBNull text columns into empty strings, and a NULL supervisor becomes -1.
    ''' </summary>
    Private Sub sMoveDadosSub()
        On Error GoTo Err_Rtn
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        mltrCodPessoa = mvarDset.Fields("mteCodPessoa").Value
        mmteNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
        mmteNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value
        If IsDBNull(mvarDset.Fields("pfuCodPessoaSuperv").Value) Then
            mpfuCodPessoaSuperv = -1
        Else
            mpfuCodPessoaSuperv = mvarDset.Fields("pfuCodPessoaSuperv").Value
        End If
        mmteUltSituacao = "" & mvarDset.Fields("mteUltSituacao").Value
        mltrCodLotacao = "" & mvarDset.Fields("pfuCodLotacao").Value
        mlotDenominacao = "" & mvarDset.Fields("lotDenominacao").Value
        mvarRetorno = 0         'ok
        Exit Sub

Err_Rtn:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDadosSub")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Advances a subordinate search one row and loads it. Errors are ignored here, so a failure
    ''' leaves Retorno from the last successful step.
    ''' </summary>
    Public Sub LeProximoSub()
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDadosSub()
        End If
    End Sub

    ''' <summary>
    ''' Inserts or updates the chief row for the current key, using the existence flag left by
    ''' BuscaChave. A new key with pModo 1 inserts, and a new key with any other mode returns 45. An
    ''' existing key with pModo 1 returns 15, and an existing key with any other mode updates.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short, ByVal pCdCust As String)
        'pmodo= 1(Inclui), 2(Altera)
        'retorno= 0(OK)
        '       = 15(Chave já existente, inclusão não permitida)
        '       = 45(Chave não encontrada, alteração não permitida)
        '       = 2(erro)
        Dim xModo As Short
        Dim xSql As String = ""
        If mvarBuscaChave = False Then
            MsgBox6("oLotChefias:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Err_Rtn
        If mvarChaveExiste = False Then
            If pModo <> 1 Then '1=inclusão
                mvarRetorno = 45
                Exit Sub
            End If
            xModo = 1
        Else
            If pModo <> 1 Then
                xModo = 0
            Else
                mvarRetorno = 15    'chave já existe
                Exit Sub
            End If
        End If

        If xModo = 1 Then
            xSql = "INSERT INTO LOTACAO_RESPONSAVEL("
            xSql = xSql & "ltrCodPessoa,"
            xSql = xSql & "ltrCodEmpresa,"
            xSql = xSql & "ltrNroFilial,"
            ' For cost-centre code CST0042 the insert also writes GrauChefia and StatusChefia;
            ' other codes insert only the key columns.
            If pCdCust = "CST0042" Then
                xSql = xSql & "ltrCodLotacao,"
                xSql = xSql & "ltrGrauChefia,"
                xSql = xSql & "ltrStatusChefia)"
            Else
                xSql = xSql & "ltrCodLotacao)"
            End If
            xSql = xSql & " VALUES ("
            xSql = xSql & mltrCodPessoa & ","
            xSql = xSql & "'" & fTextoSql(mltrCodEmpresaChefia) & "',"
            xSql = xSql & mltrNroFilial & ","
            If pCdCust = "CST0042" Then
                xSql = xSql & "'" & oLib.CR_fCheckTexto(mltrCodLotacao) & "',"
                xSql = xSql & "'" & fTextoSql(mltrGrauChefia) & "',"
                xSql = xSql & "'" & fTextoSql(mltrStatusChefia) & "')"
            Else
                xSql = xSql & "'" & oLib.CR_fCheckTexto(mltrCodLotacao) & "')"
            End If
            mvarCn.Execute(xSql)
        Else 'update
            ' Only CST0042 has non-key columns to change, so for other codes this branch runs no
            ' statement and Retorno is still 0.
            If pCdCust = "CST0042" Then
                xSql = "UPDATE LOTACAO_RESPONSAVEL SET "
                xSql = xSql & "ltrGrauChefia = '" & fTextoSql(mltrGrauChefia) & "',"
                xSql = xSql & "ltrStatusChefia = '" & fTextoSql(mltrStatusChefia) & "'"
                xSql = xSql & " WHERE "
                xSql = xSql & " ltrCodPessoa = " & mltrCodPessoa
                xSql = xSql & " AND ltrCodEmpresa ='" & fTextoSql(mltrCodEmpresaChefia) & "'"
                xSql = xSql & " AND ltrNroFilial = " & mltrNroFilial
                xSql = xSql & " AND ltrCodLotacao ='" & fTextoSql(mltrCodLotacao) & "'"
                mvarCn.Execute(xSql)
            End If
        End If
        mvarRetorno = 0     'inclusão/alteração ok
Fim_Rtn:
        Exit Sub

Err_Rtn:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Fim_Rtn
    End Sub

    ''' <summary>
    ''' Copies the current MontaSet row into the fields, using 0 or "" for NULL key columns. The
    ''' lotação name is fetched through oModObj for pEmp instead of being read from the query. Grau
    ''' and status are read only for CST0042, so for other codes they keep their earlier values.
    ''' </summary>
    Private Sub sMoveDados(ByVal pCdCust As String, ByVal pEmp As String)
        On Error GoTo Err_Rtn
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        If IsDBNull(mvarDset.Fields("ltrCodPessoa").Value) Then
            mltrCodPessoa = 0
        Else
            mltrCodPessoa = mvarDset.Fields("ltrCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("ltrCodEmpresa").Value) Then
            mltrCodEmpresaChefia = ""
        Else
            mltrCodEmpresaChefia = mvarDset.Fields("ltrCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("ltrNroFilial").Value) Then
            mltrNroFilial = 0
        Else
            mltrNroFilial = mvarDset.Fields("ltrNroFilial").Value
        End If
        If IsDBNull(mvarDset.Fields("ltrCodLotacao").Value) Then
            mltrCodLotacao = ""
        Else
            mltrCodLotacao = mvarDset.Fields("ltrCodLotacao").Value
        End If
        mmteNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value
        mmteNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
        mlotDenominacao = oModObj.CR_fGetNomeLotacao(pEmp, mltrCodLotacao)

        If pCdCust = "CST0042" Then
            If IsDBNull(mvarDset.Fields("ltrGrauChefia").Value) Then
                mltrGrauChefia = ""
            Else
                mltrGrauChefia = mvarDset.Fields("ltrGrauChefia").Value
            End If
            If IsDBNull(mvarDset.Fields("ltrStatusChefia").Value) Then
                mltrStatusChefia = ""
            Else
                mltrStatusChefia = mvarDset.Fields("ltrStatusChefia").Value
            End If
        End If
        mmteUltSituacao = "" & mvarDset.Fields("mteUltSituacao").Value
        mvarRetorno = 0
        Exit Sub

Err_Rtn:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Rewrites pfuCodPessoaSuperv, writing NULL when pCodNovoSup is -1. pModo 0 changes only the
    ''' current person (CodPessoa). Any other pModo moves everyone under CodPessoaSuperv in the
    ''' current lotação and filial of CodEmpresa. For example, with CodPessoaSuperv 10 and
    ''' pCodNovoSup 20, all of 10's people there move to 20. It returns False only when an error is
    ''' raised.
    ''' </summary>
    Public Function SetSupervisor(ByVal pModo As Short, ByVal pCodNovoSup As Integer) As Boolean
        'pModo=0:Subordinados da chefia sendo aproveitados p/outra chefia: mudanca do campo pfuCodPessoaSuperv
        Dim xSql As String = ""
        On Error GoTo Err_Rtn
        SetSupervisor = True
        xSql = "UPDATE PESSOA_FUNC"
        If pCodNovoSup = -1 Then
            xSql = xSql & " SET pfuCodPessoaSuperv=NULL"
        Else
            xSql = xSql & " SET pfuCodPessoaSuperv=" & pCodNovoSup
        End If
        If pModo = 0 Then
            xSql = xSql & " WHERE pfuCodPessoa =" & mltrCodPessoa
        Else
            xSql = xSql & " WHERE pfuCodPessoaSuperv = " & mpfuCodPessoaSuperv
            xSql = xSql & " AND pfuCodLotacao ='" & fTextoSql(mltrCodLotacao) & "'"
            xSql = xSql & " AND pfuCodPessoa IN"
            xSql = xSql & " (SELECT mteCodPessoa FROM MATRICULA_EXTERNA"
            xSql = xSql & "  WHERE mteCodEmpresa='" & fTextoSql(mmteCodEmpresa) & "'"
            xSql = xSql & "  AND mteNroFilial = " & mltrNroFilial & ")"
        End If
        mvarCn.Execute(xSql)
        Exit Function
Err_Rtn:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: SetSupervisor")
        SetSupervisor = False
    End Function

    ''' <summary>
    ''' Deletes chief rows and then clears the supervisor link of their subordinates, setting it to
    ''' 0, not NULL. pModo 0 removes every row of the person, 1 limits the delete to company and
    ''' filial, and 2 also limits it to the lotação. Both statements run in one transaction unless
    ''' TipoBanco is 2.
    ''' </summary>
    Public Sub Exclui(ByVal pModo As Short)
        'se pModo=0 exclui a chefia
        '   modo=1 exclui todas as lotações da chefia
        On Error GoTo Err_Rtn
        Dim xSql As String = ""
        If mvarTipoBanco <> 2 Then
            mvarCn.BeginTrans()
        End If
        xSql = "DELETE FROM LOTACAO_RESPONSAVEL"
        xSql = xSql & " WHERE "
        xSql = xSql & " ltrCodPessoa = " & mltrCodPessoa
        If pModo = 1 Then
            xSql = xSql & " AND ltrCodEmpresa = '" & fTextoSql(mltrCodEmpresaChefia) & "'"
            xSql = xSql & " AND ltrNroFilial = " & mltrNroFilial
        ElseIf pModo = 2 Then
            xSql = xSql & " AND ltrCodEmpresa = '" & fTextoSql(mltrCodEmpresaChefia) & "'"
            xSql = xSql & " AND ltrNroFilial = " & mltrNroFilial
            xSql = xSql & " AND ltrCodLotacao ='" & fTextoSql(mltrCodLotacao) & "'"
        End If
        mvarCn.Execute(xSql)
        xSql = "UPDATE PESSOA_FUNC"
        xSql = xSql & " SET pfuCodPessoaSuperv=0"
        ' The subordinate reset uses the same scope as the delete; in mode 0 it reaches every
        ' person supervised by this chief.
        xSql = xSql & " WHERE pfuCodPessoaSuperv = " & mltrCodPessoa
        If pModo = 1 Then
            xSql = xSql & " AND pfuCodPessoa IN"
            xSql = xSql & " (SELECT mteCodPessoa FROM MATRICULA_EXTERNA"
            xSql = xSql & "  WHERE mteCodEmpresa='" & fTextoSql(mmteCodEmpresa) & "'"
            xSql = xSql & "  AND mteNroFilial = " & mltrNroFilial & ")"
        ElseIf pModo = 2 Then
            xSql = xSql & " AND pfuCodLotacao ='" & fTextoSql(mltrCodLotacao) & "'"
            xSql = xSql & " AND pfuCodPessoa IN"
            xSql = xSql & " (SELECT mteCodPessoa FROM MATRICULA_EXTERNA"
            xSql = xSql & "  WHERE mteCodEmpresa='" & fTextoSql(mmteCodEmpresa) & "'"
            xSql = xSql & "  AND mteNroFilial = " & mltrNroFilial & ")"
        End If
        mvarCn.Execute(xSql)
        If mvarTipoBanco <> 2 Then
            mvarCn.CommitTrans()
        End If
        mvarRetorno = 0     'exclusao ok
        Exit Sub
Err_Rtn:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        ' The rollback undoes the delete when the update fails, but only in the same case where a
        ' transaction was opened.
        If mvarTipoBanco <> 2 Then
            mvarCn.RollbackTrans()
        End If
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Walks MontaSet results the way LeProximoSub walks subordinate results. pCdCust and pEmp must
    ''' match what MontaSet received so that each row is read the same way.
    ''' </summary>
    Public Sub LeProximo(ByVal pCdCust As String, ByVal pEmp As String)
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados(pCdCust, pEmp)
        End If
    End Sub


    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes any open cursor and ignores errors, so it can run twice or on an already closed
    ''' recordset.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        'When this class terminates e.g. form unloads
        'make sure the recordset is closed
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ' IDisposable
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Both Dispose paths just close the recordset; the disposing flag is not consulted.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub


End Class
