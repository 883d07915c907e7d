''' <summary>
''' The hierarchical structure of the chiefs (table ESTRUTURA_CHEFIAS), one row per collaborator:
''' EstrutEspecifica holds the collaborator and then each supervisor up the chain, EstrutNavegacao the
''' same chain from the top supervisor down to the collaborator, both as 20 slots of 12 digits;
''' NivelChefia counts the levels, the collaborator included.
''' </summary>
Friend Class o77EstrutChefias
    Implements IDisposable

    ''' <summary>
    ''' The connection belongs to the caller: Dispose drops this reference but never closes it.
    ''' </summary>
    Private mCnx As ADODB.Connection = Nothing
    Private mDset As ADODB.Recordset = Nothing
    Private mRetorno As Short
    Private mTotalSet As Boolean
    ''' <summary>-1 means BDClasse has not been set yet.</summary>
    Private mTipoBanco As Short = -1

    'Campos da Tabela
    Private mechCodPessoa As Integer
    Private mechCodEmpresa As String = ""
    Private mechNroFilial As Short
    Private mechCodEmpLotac As String = ""
    Private mechCodLotacao As String = ""
    Private mechNivelChefia As Short
    Private mechEstrutEspecifica As String = ""
    Private mechEstrutNavegacao As String = ""
    Private mechCodGPS As Short
    Private mEstrutBase As Integer
    'Dados do colaborador lido
    Private mpfuCodPessoaSuperv As Integer
    ''' <summary>
    ''' These three fields and mpfuCodPessoaSuperv come from the joined tables in sMoveDados and are
    ''' never written back by Salva.
    ''' </summary>
    Private mmteNroMatrExterno As Integer
    Private mmteNomeExtenso As String = ""
    Private mmteUltSituacao As String = ""

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
            ' Every assignment of BDConexao turns TotalSet back to True, so setting TotalSet False
            ' must come after the connection is set.
            mTotalSet = True
        End Set
    End Property

    ''' <summary>
    ''' fConexaoOk refuses every database method while this is still -1, so it has to be set before
    ''' the first call; any other value passes the check.
    ''' </summary>
    Public Property BDClasse() As Short
        Get
            BDClasse = mTipoBanco
        End Get
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    ''' <summary>True: CarregaColaboradoresBasico reads every collaborator; False: only CodPessoa.</summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property

    ''' <summary>0 ok (a row is current), 1 no (more) rows, 2 error.</summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    ''' <summary>
    ''' The key for Salva, ExcluiPessoa and the single-collaborator read; each row loaded by
    ''' sMoveDados overwrites it.
    ''' </summary>
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mechCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mechCodPessoa = Value
        End Set
    End Property

    ''' <summary>The company of the row saved; for the reads, the company whose structure is current.</summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mechCodEmpresa
        End Get
        Set(ByVal Value As String)
            mechCodEmpresa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mechNroFilial
        End Get
        Set(ByVal Value As Short)
            mechNroFilial = Value
        End Set
    End Property

    Public Property CodEmpLotac() As String
        Get
            CodEmpLotac = mechCodEmpLotac
        End Get
        Set(ByVal Value As String)
            mechCodEmpLotac = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mechCodLotacao
        End Get
        Set(ByVal Value As String)
            mechCodLotacao = Value
        End Set
    End Property

    Public Property NivelChefia() As Short
        Get
            NivelChefia = mechNivelChefia
        End Get
        Set(ByVal Value As Short)
            mechNivelChefia = Value
        End Set
    End Property

    Public Property EstrutEspecifica() As String
        Get
            EstrutEspecifica = mechEstrutEspecifica
        End Get
        Set(ByVal Value As String)
            mechEstrutEspecifica = Value
        End Set
    End Property

    ''' <summary>
    ''' A subordinate's path begins with his supervisor's path. PossuiSubordinadosEmpCorrente's LIKE
    ''' prefix match and the ORDER BY in CarregaColaboradoresBasico rely on this.
    ''' </summary>
    Public Property EstrutNavegacao() As String
        Get
            EstrutNavegacao = mechEstrutNavegacao
        End Get
        Set(ByVal Value As String)
            mechEstrutNavegacao = Value
        End Set
    End Property

    Public Property CodGPS() As Short
        Get
            CodGPS = mechCodGPS
        End Get
        Set(ByVal Value As Short)
            mechCodGPS = Value
        End Set
    End Property

    ''' <summary>The collaborator whose row of company CodEmpresa Exclui deletes.</summary>
    Public Property EstrutBase() As Integer
        Get
            EstrutBase = mEstrutBase
        End Get
        Set(ByVal Value As Integer)
            mEstrutBase = Value
        End Set
    End Property

    ''' <summary>The current supervisor (PESSOA_FUNC) of the collaborator read; -1 when none.</summary>
    Public ReadOnly Property CodPessoaSuperv() As Integer
        Get
            CodPessoaSuperv = mpfuCodPessoaSuperv
        End Get
    End Property

    Public ReadOnly Property Matricula() As Integer
        Get
            Matricula = mmteNroMatrExterno
        End Get
    End Property

    Public ReadOnly Property NomePessoa() As String
        Get
            NomePessoa = mmteNomeExtenso
        End Get
    End Property

    ''' <summary>The last situation of the collaborator read ("3" dismissed).</summary>
    Public ReadOnly Property UltSituacao() As String
        Get
            UltSituacao = mmteUltSituacao
        End Get
    End Property

    ''' <summary>
    ''' A String value goes as adVarChar and any other value as adInteger, with no size given.
    ''' Values bind by position in the order of the ? marks.
    ''' </summary>
    Private Function Comando(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Command
        Dim lCmd As New ADODB.Command
        lCmd.ActiveConnection = mCnx
        lCmd.CommandText = pSql
        For Each lValor As Object In pValores
            lCmd.Parameters.Append(lCmd.CreateParameter("", If(TypeOf lValor Is String, ADODB.DataTypeEnum.adVarChar, ADODB.DataTypeEnum.adInteger), , , lValor))
        Next
        Return lCmd
    End Function

    ''' <summary>
    ''' The connection is checked first (error 1002), then BDClasse (error 1020). Each failure shows
    ''' the error, sets Retorno 2 and returns False, so the caller exits before touching the
    ''' database.
    ''' </summary>
    Private Function fConexaoOk(ByVal pOnde As String) As Boolean
        If mCnx Is Nothing Then
            oErr.CR_ExibeErros(1002, "", 16, pOnde, 1)
            mRetorno = 2
            Return False
        End If
        If mTipoBanco = -1 Then
            oErr.CR_ExibeErros(1020, "", 16, pOnde, 1)
            mRetorno = 2
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Opens the structure ordered by EstrutNavegacao, so each supervisor comes before the
    ''' collaborators under him, and loads the first row. pSomenteAtivos leaves out the dismissed;
    ''' pSomenteEmpresa keeps the rows of company CodEmpresa only.
    ''' </summary>
    Public Sub CarregaColaboradoresBasico(ByVal pSomenteAtivos As Boolean, ByVal pSomenteEmpresa As Boolean)
        Dim lSql As String
        ' Collects the parameter values in the same order as the ? marks appended to lSql below.
        Dim lValores As New List(Of Object)

        On Error GoTo Trata_Erro

        If Not fConexaoOk("Método: CarregaColaboradoresBasico") Then Exit Sub
        ' WHERE 1 = 1 lets each optional filter be appended with AND. The INNER JOIN drops
        ' structure rows that have no MATRICULA_EXTERNA row; the LEFT JOIN keeps rows without
        ' PESSOA_FUNC, whose supervisor then reads as Null.
        lSql = "SELECT E.echCodPessoa, E.echNivelChefia, E.echEstrutEspecifica, E.echEstrutNavegacao, E.echNroFilial, E.echCodLotacao," &
               " M.mteNroMatrExterno, M.mteNomeExtenso, M.mteUltSituacao, P.pfuCodPessoaSuperv" &
               " FROM ESTRUTURA_CHEFIAS E INNER JOIN MATRICULA_EXTERNA M ON M.mteCodPessoa = E.echCodPessoa" &
               " LEFT JOIN PESSOA_FUNC P ON P.pfuCodPessoa = E.echCodPessoa WHERE 1 = 1"
        ' With TotalSet False and both flags True, the text ends "AND E.echCodPessoa = ? AND
        ' M.mteUltSituacao <> '3' AND E.echCodEmpresa = ?" and the values are CodPessoa then
        ' CodEmpresa.
        If Not mTotalSet Then
            lSql = lSql & " AND E.echCodPessoa = ?"
            lValores.Add(mechCodPessoa)
        End If
        If pSomenteAtivos Then lSql = lSql & " AND M.mteUltSituacao <> '3'"
        If pSomenteEmpresa Then
            lSql = lSql & " AND E.echCodEmpresa = ?"
            lValores.Add(mechCodEmpresa)
        End If
        lSql = lSql & " ORDER BY E.echEstrutNavegacao"
        mDset = Comando(lSql, lValores.ToArray()).Execute()
        ' Loads the first row, or sets Retorno 1 when no collaborator matched.
        sMoveDados()
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CarregaColaboradoresBasico", 0)
        mRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Any error on the move is skipped. When the move goes past the last row, sMoveDados sees
        ' EOF and sets Retorno 1.
        On Error Resume Next
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        mDset.MoveNext()
        sMoveDados()
    End Sub

    ' The company (CodEmpresa) is left as the caller set it: it names the current company.
    Private Sub sMoveDados()
        ' On Nothing or EOF the fields keep the previous row's values, so callers must test
        ' Retorno before reading them.
        If mDset Is Nothing OrElse mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        ' The person code is converted with CInt directly. The numeric columns below go through
        ' Val(value & ""), so Null or non-numeric text reads as 0; a Null level, for example,
        ' gives "" and then 0.
        mechCodPessoa = CInt(mDset.Fields("echCodPessoa").Value)
        mechNivelChefia = CShort(Val(mDset.Fields("echNivelChefia").Value & ""))
        mechEstrutEspecifica = mDset.Fields("echEstrutEspecifica").Value & ""
        mechEstrutNavegacao = mDset.Fields("echEstrutNavegacao").Value & ""
        mechNroFilial = CShort(Val(mDset.Fields("echNroFilial").Value & ""))
        mechCodLotacao = Trim(mDset.Fields("echCodLotacao").Value & "")
        mmteNroMatrExterno = CInt(Val(mDset.Fields("mteNroMatrExterno").Value & ""))
        mmteNomeExtenso = Trim(mDset.Fields("mteNomeExtenso").Value & "")
        mmteUltSituacao = Trim(mDset.Fields("mteUltSituacao").Value & "")
        ' A Null here, either from no PESSOA_FUNC row through the LEFT JOIN or from a Null column,
        ' becomes -1.
        If IsDBNull(mDset.Fields("pfuCodPessoaSuperv").Value) Then
            mpfuCodPessoaSuperv = -1
        Else
            mpfuCodPessoaSuperv = CInt(mDset.Fields("pfuCodPessoaSuperv").Value)
        End If
        mRetorno = 0
    End Sub

    ''' <summary>The supervisor of pCodPessoa (PESSOA_FUNC); 0 when he has none (none, 0, -1 or himself).</summary>
    Public Function BuscaSupervisor(ByVal pCodPessoa As Integer) As Integer
        Dim lRs As ADODB.Recordset

        On Error GoTo Trata_Erro

        ' Preset so that a failed connection check or an error returns 0.
        BuscaSupervisor = 0
        If Not fConexaoOk("Método: BuscaSupervisor") Then Exit Function
        lRs = Comando("SELECT pfuCodPessoaSuperv FROM PESSOA_FUNC WHERE pfuCodPessoa = ?", pCodPessoa).Execute()
        If Not lRs.EOF Then
            If Not IsDBNull(lRs.Fields(0).Value) Then
                ' For pCodPessoa 57, a stored 12 returns 12, while a stored 57, 0 or -1 leaves the
                ' result at 0.
                If CInt(lRs.Fields(0).Value) > 0 And CInt(lRs.Fields(0).Value) <> pCodPessoa Then BuscaSupervisor = CInt(lRs.Fields(0).Value)
            End If
        End If
        lRs.Close()
        mRetorno = 0
        Exit Function

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaSupervisor", 0)
        mRetorno = 2
    End Function

    ''' <summary>How many collaborators have pCodPessoa as supervisor (PESSOA_FUNC).</summary>
    Public Function VerifSupervisorGeral(ByVal pCodPessoa As Integer) As Integer
        On Error GoTo Trata_Erro

        VerifSupervisorGeral = 0
        If Not fConexaoOk("Método: VerifSupervisorGeral") Then Exit Function
        ' Rows where a person is his own supervisor are left out. If 57 supervises 12, 30 and
        ' himself, the count is 2.
        VerifSupervisorGeral = CInt(Comando("SELECT COUNT(*) FROM PESSOA_FUNC WHERE pfuCodPessoaSuperv = ? AND pfuCodPessoa <> ?",
                                            pCodPessoa, pCodPessoa).Execute().Fields(0).Value)
        mRetorno = 0
        Exit Function

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: VerifSupervisorGeral", 0)
        mRetorno = 2
    End Function

    ''' <summary>Marks (1) or unmarks (0) the structure row of pCodPessoa as a manager's.</summary>
    Public Sub SetaGestor(ByVal pCodPessoa As Integer, ByVal pGestor As Short)
        On Error GoTo Trata_Erro

        If Not fConexaoOk("Método: SetaGestor") Then Exit Sub
        ' Updates every structure row of pCodPessoa, whatever its company.
        Comando("UPDATE ESTRUTURA_CHEFIAS SET echGestor = ? WHERE echCodPessoa = ?", CInt(pGestor), pCodPessoa).Execute()
        mRetorno = 0
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: SetaGestor", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' True when a collaborator of the current company (CodEmpresa) other than pCodPessoa sits under
    ''' the navigation path pEstrutNav (the path down to pCodPessoa).
    ''' </summary>
    Public Function PossuiSubordinadosEmpCorrente(ByVal pCodPessoa As Integer, ByVal pEstrutNav As String) As Boolean
        On Error GoTo Trata_Erro

        PossuiSubordinadosEmpCorrente = False
        If Not fConexaoOk("Método: PossuiSubordinadosEmpCorrente") Then Exit Function
        ' pEstrutNav & "%" matches the path itself and every longer path that starts with it.
        ' Leaving pCodPessoa out keeps only the collaborators below him in the current company.
        PossuiSubordinadosEmpCorrente = CInt(Comando("SELECT COUNT(*) FROM ESTRUTURA_CHEFIAS WHERE echCodEmpresa = ?" &
                                                     " AND echEstrutNavegacao LIKE ? AND echCodPessoa <> ?",
                                                     mechCodEmpresa, pEstrutNav & "%", pCodPessoa).Execute().Fields(0).Value) > 0
        Exit Function

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: PossuiSubordinadosEmpCorrente", 0)
    End Function

    ''' <summary>Saves the structure row of CodPessoa (replacing the one it has).</summary>
    Public Sub Salva()
        ' Receives the number of records the UPDATE changed, through the first argument of
        ' Command.Execute.
        Dim lAlterados As Object = Nothing

        On Error GoTo Trata_Erro

        If Not fConexaoOk("Método: Salva") Then Exit Sub
        Comando("UPDATE ESTRUTURA_CHEFIAS SET echCodEmpresa = ?, echNroFilial = ?, echCodEmpLotac = ?, echCodLotacao = ?, echNivelChefia = ?," &
                " echEstrutEspecifica = ?, echEstrutNavegacao = ?, echCodGPS = ? WHERE echCodPessoa = ?",
                mechCodEmpresa, CInt(mechNroFilial), mechCodEmpLotac, mechCodLotacao, CInt(mechNivelChefia),
                mechEstrutEspecifica, mechEstrutNavegacao, CInt(mechCodGPS), mechCodPessoa).Execute(lAlterados)
        ' Zero rows changed means the collaborator has no structure row yet, so one is inserted
        ' with echGestor 0. An existing row keeps its echGestor, because the UPDATE does not set
        ' it.
        If CInt(lAlterados) = 0 Then
            Comando("INSERT INTO ESTRUTURA_CHEFIAS (echCodPessoa, echCodEmpresa, echNroFilial, echCodEmpLotac, echCodLotacao, echNivelChefia," &
                    " echEstrutEspecifica, echEstrutNavegacao, echCodGPS, echGestor) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, 0)",
                    mechCodPessoa, mechCodEmpresa, CInt(mechNroFilial), mechCodEmpLotac, mechCodLotacao, CInt(mechNivelChefia),
                    mechEstrutEspecifica, mechEstrutNavegacao, CInt(mechCodGPS)).Execute()
        End If
        mRetorno = 0
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
        mRetorno = 2
    End Sub

    ''' <summary>Deletes the structure row of collaborator EstrutBase in company CodEmpresa.</summary>
    Public Sub Exclui()
        On Error GoTo Trata_Erro

        If Not fConexaoOk("Método: Exclui") Then Exit Sub
        ' Deletes by EstrutBase, not CodPessoa, and only within company CodEmpresa.
        Comando("DELETE FROM ESTRUTURA_CHEFIAS WHERE echCodPessoa = ? AND echCodEmpresa = ?", mEstrutBase, mechCodEmpresa).Execute()
        mRetorno = 0
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
    End Sub

    ''' <summary>Deletes the structure row of collaborator CodPessoa, whatever its company.</summary>
    Public Sub ExcluiPessoa()
        On Error GoTo Trata_Erro

        If Not fConexaoOk("Método: ExcluiPessoa") Then Exit Sub
        ' Deletes by CodPessoa, unlike Exclui's EstrutBase, and takes every company's row.
        Comando("DELETE FROM ESTRUTURA_CHEFIAS WHERE echCodPessoa = ?", mechCodPessoa).Execute()
        mRetorno = 0
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: ExcluiPessoa", 0)
        mRetorno = 2
    End Sub

    ' IDisposable
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Only drops the references: neither the record set nor the caller's connection is closed
        ' here.
        mDset = Nothing
        mCnx = Nothing
        GC.SuppressFinalize(Me)
    End Sub

End Class
