''' <summary>
''' The history of a collaborator's supervisors (table HIST_CHEFIAS): from which date (DataAlteracao,
''' text dd/MM/yyyy) which supervisor, with the supervisor's company and filial at that time. The key
''' is collaborator, date and supervisor.
''' </summary>
Friend Class o77HistChefias
    Implements IDisposable

    ''' <summary>
    ''' Reads and writes one collaborator's supervisor history through an ADO connection supplied by
    ''' the caller, loading one row at a time into this instance's fields. BDConexao and BDClasse
    ''' must be set first, and fConexaoOk checks both before any command runs. Carrega opens the set
    ''' and loads its first row, then LeProximo steps forward until Retorno becomes 1. Inclui and
    ''' Exclui take their key and values from another instance passed in and build
    ''' positional-parameter commands through Comando. They report the outcome only in this
    ''' instance's Retorno.
    ''' </summary>
    Private mCnx As ADODB.Connection = Nothing
    Private mDset As ADODB.Recordset = Nothing
    Private mRetorno As Short
    ''' <summary>-1 means BDClasse has not been set yet.</summary>
    Private mTipoBanco As Short = -1

    'Campos da Tabela
    Private mhchCodPessoa As Integer
    Private mhchCodPessoaSuperv As Integer
    Private mhchCodEmpresaSuperv As String = ""
    Private mhchNroFilialSuperv As Short
    Private mhchDataAlteracao As String = ""

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    ''' <summary>0 ok (a row is current), 1 no (more) rows, 2 error.</summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mhchCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mhchCodPessoa = Value
        End Set
    End Property

    Public Property CodPessoaSuperv() As Integer
        Get
            CodPessoaSuperv = mhchCodPessoaSuperv
        End Get
        Set(ByVal Value As Integer)
            mhchCodPessoaSuperv = Value
        End Set
    End Property

    Public Property CodEmpresaSuperv() As String
        Get
            CodEmpresaSuperv = mhchCodEmpresaSuperv
        End Get
        Set(ByVal Value As String)
            mhchCodEmpresaSuperv = Value
        End Set
    End Property

    Public Property NroFilialSuperv() As Short
        Get
            NroFilialSuperv = mhchNroFilialSuperv
        End Get
        Set(ByVal Value As Short)
            mhchNroFilialSuperv = Value
        End Set
    End Property

    ''' <summary>The date of the change as dd/MM/yyyy.</summary>
    Public Property DataAlteracao() As String
        Get
            DataAlteracao = mhchDataAlteracao
        End Get
        Set(ByVal Value As String)
            mhchDataAlteracao = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a command on the shared connection with one unnamed parameter per value, appended in
    ''' argument order. The values must therefore follow the order of the ? marks in pSql. String
    ''' values are sent as adVarChar.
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
    ''' Checks the connection first and BDClasse second. On either failure it shows error 1002 or
    ''' 1020, sets Retorno to 2 and returns False, so the calling method exits without touching the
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

    ''' <summary>The date text dd/MM/yyyy as a date; an error when it is not one.</summary>
    Private Shared Function fData(ByVal pData As String) As Date
        ' Accepts only the two-digit form: "05/03/2021" becomes 5 March 2021, while "5/3/2021" or
        ' empty text throws. Inclui and Exclui catch that error and set Retorno to 2.
        Return Date.ParseExact(Trim(pData), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Opens the history of pCodPessoa, latest change first, and loads its first row.</summary>
    Public Sub Carrega(ByVal pCodPessoa As Integer)
        On Error GoTo Trata_Erro

        If Not fConexaoOk("Método: Carrega") Then Exit Sub
        ' The newest change comes first and ties on the same date are ordered by supervisor. An
        ' empty history gives Retorno 1 through sMoveDados.
        mDset = Comando("SELECT * FROM HIST_CHEFIAS WHERE hchCodPessoa = ?" &
                        " ORDER BY hchDataAlteracao DESC, hchCodPessoaSuperv", pCodPessoa).Execute()
        sMoveDados()
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Carrega", 0)
        mRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Errors are ignored here. After the last row, MoveNext reaches EOF and sMoveDados sets
        ' Retorno to 1.
        On Error Resume Next
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        mDset.MoveNext()
        sMoveDados()
    End Sub

    Private Sub sMoveDados()
        ' On an empty set or past the last row, the fields keep the values of the last row loaded.
        ' This routine has no error handler of its own, so a failure while reading a field is
        ' handled by the caller's handler.
        If mDset Is Nothing OrElse mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        mhchCodPessoa = CInt(mDset.Fields("hchCodPessoa").Value)
        mhchCodPessoaSuperv = CInt(mDset.Fields("hchCodPessoaSuperv").Value)
        ' Concatenating with "" turns a null company into "". Val turns a null or blank filial
        ' into 0, and "12" becomes 12.
        mhchCodEmpresaSuperv = Trim(mDset.Fields("hchCodEmpresaSuperv").Value & "")
        mhchNroFilialSuperv = CShort(Val(mDset.Fields("hchNroFilialSuperv").Value & ""))
        ' The date is turned back into dd/MM/yyyy text, so a loaded row can be passed to Inclui or
        ' Exclui and parsed again by fData.
        mhchDataAlteracao = CDate(mDset.Fields("hchDataAlteracao").Value).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
        mRetorno = 0
    End Sub

    ''' <summary>Records the change held in pObjeto; the same key saved again keeps one row with the new company and filial.</summary>
    Public Sub Inclui(ByVal pObjeto As o77HistChefias)
        Dim lAlterados As Object = Nothing

        On Error GoTo Trata_Erro

        If Not fConexaoOk("Método: Inclui") Then Exit Sub
        With pObjeto
            ' The update runs first, and Execute writes the number of affected rows into
            ' lAlterados. A row is inserted only when no row has this collaborator, date and
            ' supervisor. Saving the same key with filial 3 instead of 2 therefore changes 1 row
            ' and skips the INSERT.
            Dim lCmd As ADODB.Command = Comando("UPDATE HIST_CHEFIAS SET hchCodEmpresaSuperv = ?, hchNroFilialSuperv = ?" &
                                                " WHERE hchCodPessoa = ? AND hchDataAlteracao = ? AND hchCodPessoaSuperv = ?",
                                                .CodEmpresaSuperv, CInt(.NroFilialSuperv), .CodPessoa, fData(.DataAlteracao), .CodPessoaSuperv)
            lCmd.Execute(lAlterados)
            If CInt(lAlterados) = 0 Then
                Comando("INSERT INTO HIST_CHEFIAS (hchCodPessoa, hchDataAlteracao, hchCodPessoaSuperv, hchCodEmpresaSuperv, hchNroFilialSuperv)" &
                        " VALUES (?, ?, ?, ?, ?)", .CodPessoa, fData(.DataAlteracao), .CodPessoaSuperv, .CodEmpresaSuperv, CInt(.NroFilialSuperv)).Execute()
            End If
        End With
        mRetorno = 0
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Inclui", 0)
        mRetorno = 2
    End Sub

    ''' <summary>Deletes the change of pObjeto's key (collaborator, date, supervisor).</summary>
    Public Sub Exclui(ByVal pObjeto As o77HistChefias)
        On Error GoTo Trata_Erro

        If Not fConexaoOk("Método: Exclui") Then Exit Sub
        With pObjeto
            ' A key with no matching row is not an error, and Retorno is still 0.
            Comando("DELETE FROM HIST_CHEFIAS WHERE hchCodPessoa = ? AND hchDataAlteracao = ? AND hchCodPessoaSuperv = ?",
                    .CodPessoa, fData(.DataAlteracao), .CodPessoaSuperv).Execute()
        End With
        mRetorno = 0
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
    End Sub

    ' IDisposable
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Only drops the references; the recordset and the connection are not closed here.
        mDset = Nothing
        mCnx = Nothing
        GC.SuppressFinalize(Me)
    End Sub

End Class
