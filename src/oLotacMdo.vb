' Reads and maintains the links between lotações and mão de obra codes for a company, using an ADO
' connection that the caller supplies through BD. MontaSet and MontaSetMDO each open a query into
' the one shared recordset mvarDset and copy its current row into fields through sMoveDados or
' sMoveDadosMDO. LeProximo and LeProximoMDO then step through that same recordset, so each must be
' paired with the Monta method that opened it. For writes, the key properties are set, BuscaChave
' records whether the row exists, and Salva uses that answer to choose INSERT or UPDATE. Most
' operations report their outcome through Retorno: 0 success, 1 no row, 2 error.
Imports VBLibrary

Class oLotacMdo
    Implements IDisposable

    ''' <summary>
    ''' Set by BuscaChave or BuscaChaveMDO: the first says whether the looked-up row exists, the
    ''' second whether a lookup has finished. Salva refuses to run until the second is True, then
    ''' branches on the first.
    ''' </summary>
    Private mvarChaveExiste As Boolean
    Private mvarBuscaChave As Boolean

    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome code read through Retorno: 0 success, 1 no row or end of set, 2 error, plus 45 and
    ''' 15 from Salva.
    ''' </summary>
    Private mvarRetorno As Short

    ''' <summary>
    ''' Assigning BD always sets this True. It adds ORDER BY in MontaSet and makes ExcluiMDO delete
    ''' every mão de obra of the lotação, so write TotalSet False after BD when only one link should
    ''' go.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    Private mvarTipoBanco As Short 'Tipo de Banco de Dados
    Private mvarBDEsquema As String 'DBO para o SqlServer ou Nada para ORACLE
    Private mvarNroRegs As Integer

    Private mlmoCodEmpresa As String
    Private mlmoCodLotacao As String
    Private mlmoCodMaoObra As String
    '
    Private mLotAtiva As Short
    Private mlotDenominacao As String
    Private mcadMDODenominacao As String
    Private mcadMDOCodigo As String

    '
    Public WriteOnly Property LotAtiva() As Short
        Set(ByVal Value As Short)
            ' When this is 1, MontaSet adds the lotHabilitado condition; any other value,
            ' including the default 0, leaves that condition out.
            mLotAtiva = Value
        End Set
    End Property

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mlotDenominacao
        End Get
    End Property

    Public ReadOnly Property MDODenominacao() As String
        Get
            MDODenominacao = mcadMDODenominacao
        End Get
    End Property

    Public ReadOnly Property MDOCodigo() As String
        Get
            MDOCodigo = mcadMDOCodigo
        End Get
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mlmoCodEmpresa
        End Get
        Set(ByVal Value As String)
            mlmoCodEmpresa = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mlmoCodLotacao
        End Get
        Set(ByVal Value As String)
            mlmoCodLotacao = Value
        End Set
    End Property

    Public Property CodMaoObra() As String
        Get
            CodMaoObra = mlmoCodMaoObra
        End Get
        Set(ByVal Value As String)
            mlmoCodMaoObra = Value
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection also switches TotalSet on, so any TotalSet value you want
            ' must be written after BD.
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property NroRegs() As Integer
        Get
            ' Counts rows of the same join MontaSet uses, for CodEmpresa only and without the
            ' LotAtiva filter. Because the joins are LEFT JOINs, a lotação with three mão de obra
            ' rows counts three times and one with none counts once. Any failure yields 0.
            Dim Dset As ADODB.Recordset
            Dim sSql As String = ""
            On Error GoTo NRO_REG_ERR
            sSql = "SELECT Count(lotCodLotacao) as C FROM "
            sSql = sSql & " ((LOTACAO LEFT JOIN LOTACAO_MDO ON LOTACAO.lotCodEmpresa = LOTACAO_MDO.lmoCodEmpresa@"
            sSql = sSql & " AND LOTACAO.lotCodLotacao = LOTACAO_MDO.lmoCodLotacao@)"
            sSql = sSql & " LEFT JOIN MAOOBRA ON LOTACAO_MDO.lmoCodMaoObra = MAOOBRA.cadCodDetAssunto@)"
            sSql = sSql & " WHERE "
            sSql = sSql & " lotCodEmpresa = ?"
            ' The text goes through CR_Traduz and only the generated CR_SQLGerado is run; if
            ' translation fails the error is reported and the count falls back to 0.
            If CR77Lib.oSQL.CR_Traduz(sSql, False) Then
                Dset = fExecutaEmpresa(CR77Lib.oSQL.CR_SQLGerado)
            Else
                CR77Lib.oErr.CR_TrataErros(Err.Number, CR77Lib.oSQL.CR_MsgErro, 0, "Método: MontaSet")
                GoTo NRO_REG_ERR
            End If
            mvarNroRegs = Dset.Fields("c").Value
NRO_REG_END:
            NroRegs = mvarNroRegs
            ' Reached on both the normal and the error path; Dset is Nothing when the query never
            ' ran.
            If Not (Dset Is Nothing) Then
                Dset.Close()
            End If
            Dset = Nothing
            Exit Property
NRO_REG_ERR:
            mvarNroRegs = 0
            Resume NRO_REG_END
        End Get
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

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    Public WriteOnly Property BDEsquema() As String
        Set(ByVal Value As String)
            mvarBDEsquema = Value
        End Set
    End Property

    Public Sub MontaSet()
        ' Loads every lotação of CodEmpresa with its linked mão de obra, if any, and copies the
        ' first row into the fields; Retorno becomes 1 when nothing matches. Because the join is
        ' LEFT, a lotação without links still appears, with empty CodMaoObra and MDODenominacao
        ' after sMoveDados.
        Dim Dset As ADODB.Recordset
        Dim sSql As String = ""

        ' Both BD and TipoBanco must be set before calling; the constructor starts TipoBanco at -1
        ' to mark it unset.
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oLotacMdo:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oLotacMdo:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MONTA_SET_ERR

        ' mvarDset is shared with MontaSetMDO, so any earlier cursor is closed before a new one
        ' replaces it.
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSql = "SELECT * FROM "
        sSql = sSql & " ((LOTACAO LEFT JOIN LOTACAO_MDO ON LOTACAO.lotCodEmpresa = LOTACAO_MDO.lmoCodEmpresa@"
        sSql = sSql & " AND LOTACAO.lotCodLotacao = LOTACAO_MDO.lmoCodLotacao@)"
        sSql = sSql & " LEFT JOIN MAOOBRA ON LOTACAO_MDO.lmoCodMaoObra = MAOOBRA.cadCodDetAssunto@)"
        sSql = sSql & " WHERE "
        sSql = sSql & " lotCodEmpresa = ?"
        ' Example: LotAtiva set to 1 adds the lotHabilitado condition, while leaving it at 0 lists
        ' every lotação of the company.
        If mLotAtiva = 1 Then
            sSql = sSql & " AND lotHabilitado=%0"
        End If

        If mvarTotalSet Then
            sSql = sSql & " ORDER BY lotCodLotacao"
        End If
        'CR_SQLGERADO
        If CR77Lib.oSQL.CR_Traduz(sSql, False) Then
            ' The company code is bound to the ? placeholder by fExecutaEmpresa instead of being
            ' pasted into the SQL text.
            mvarDset = fExecutaEmpresa(CR77Lib.oSQL.CR_SQLGerado)
        Else
            CR77Lib.oErr.CR_TrataErros(Err.Number, CR77Lib.oSQL.CR_MsgErro, 0, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' An empty result keeps the previous field values, because sMoveDados is never reached.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
        Exit Sub
MONTA_SET_ERR:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Runs pSql with CodEmpresa bound as its only parameter, so the query text needs exactly one ?
    ''' placeholder. The parameter size is the code length with a floor of 1: code "12" gives 2, and
    ''' an empty code gives 1 rather than 0.
    ''' </summary>
    Private Function fExecutaEmpresa(ByVal pSql As String) As ADODB.Recordset
        Dim Cmd As New ADODB.Command
        Cmd.ActiveConnection = mvarCn
        Cmd.CommandText = pSql
        Cmd.Parameters.Append(Cmd.CreateParameter("lotCodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(mlmoCodEmpresa)), mlmoCodEmpresa))
        Return Cmd.Execute()
    End Function

    ''' <summary>
    ''' Lists the whole MAOOBRA table in cadCodDetAssunto order into the shared recordset, with no
    ''' filter on company or lotação. Read it with LeProximoMDO, not LeProximo, because sMoveDados
    ''' expects lotação columns.
    ''' </summary>
    Public Sub MontaSetMDO()
        Dim Dset As ADODB.Recordset
        Dim sSql As String = ""

        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oLotacMdo:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oLotacMdo:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MONTAMDO_SET_ERR

        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSql = "SELECT * FROM MAOOBRA"
        sSql = sSql & " ORDER BY cadCodDetAssunto ASC"

        'CR_SQLGERADO
        If CR77Lib.oSQL.CR_Traduz(sSql, False) Then
            ' There is no parameter here, so the plain connection Execute is used instead of
            ' fExecutaEmpresa.
            mvarDset = mvarCn.Execute(CR77Lib.oSQL.CR_SQLGerado, , 0)
        Else
            CR77Lib.oErr.CR_TrataErros(Err.Number, CR77Lib.oSQL.CR_MsgErro, 0, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDadosMDO()
        Exit Sub
MONTAMDO_SET_ERR:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetMDO")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Checks whether CodEmpresa and CodLotacao already have any LOTACAO_MDO row, ignoring
    ''' CodMaoObra, and stores the answer for Salva. If TipoBanco is unset it returns False without
    ''' marking a lookup as done, so Salva will still refuse. BD must be set, or Execute fails into
    ''' the error path.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim Dset As ADODB.Recordset
        Dim sSql As String = ""        'CR_SQLGERADO
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oLotacMdo:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BUSCA_CHAVE_ERR

        ' mvarBDEsquema is prepended with no separator, so any schema value must end with its own
        ' separator.
        sSql = "SELECT * FROM " & mvarBDEsquema & "LOTACAO_MDO"
        'CR_SQLGERADO
        sSql = sSql & " WHERE "
        ' Single quotes in the codes are doubled so they stay inside the SQL literals.
        sSql = sSql & " lmoCodEmpresa ='" & Replace(mlmoCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND lmoCodLotacao ='" & Replace(mlmoCodLotacao, "'", "''") & "'"

        Dset = mvarCn.Execute(sSql, , 0)

        If Dset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' The flag stays True on later calls until an error resets it, so Salva acts on the last
        ' lookup even if the codes have changed since.
        mvarBuscaChave = True

BUSCA_CHAVE_END:
        If Not (Dset Is Nothing) Then
            Dset.Close()
        End If
        Dset = Nothing
        Exit Function

' A failed lookup clears the flag, which blocks Salva until a lookup succeeds.
BUSCA_CHAVE_ERR:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume BUSCA_CHAVE_END
    End Function

    ''' <summary>
    ''' Works like BuscaChave but also matches CodMaoObra, so it answers whether this exact link
    ''' exists. It updates the same two flags that Salva reads.
    ''' </summary>
    Public Function BuscaChaveMDO() As Boolean
        Dim Dset As ADODB.Recordset
        Dim sSql As String = ""        'CR_SQLGERADO
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oLotacMdo:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BUSCACHAVEMDO_ERR

        sSql = "SELECT * FROM " & mvarBDEsquema & "LOTACAO_MDO"
        'CR_SQLGERADO
        sSql = sSql & " WHERE "
        sSql = sSql & " lmoCodEmpresa ='" & Replace(mlmoCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND lmoCodLotacao ='" & Replace(mlmoCodLotacao, "'", "''") & "'"
        sSql = sSql & " AND lmoCodMaoObra ='" & Replace(mlmoCodMaoObra, "'", "''") & "'"

        Dset = mvarCn.Execute(sSql, , 0)

        If Dset.EOF Then
            mvarChaveExiste = False
            BuscaChaveMDO = False
        Else
            mvarChaveExiste = True
            BuscaChaveMDO = True
        End If
        mvarBuscaChave = True

BUSCACHAVEMDO_END:
        If Not (Dset Is Nothing) Then
            Dset.Close()
        End If
        Dset = Nothing
        Exit Function

BUSCACHAVEMDO_ERR:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChaveMDO")
        mvarBuscaChave = False
        BuscaChaveMDO = False
        Resume BUSCACHAVEMDO_END
    End Function

    Public Sub Salva(ByVal pModo As Short)
        'pmodo - 1 =Inclusao, outro valor=Alteracao
        Dim sSql As String = ""
        ' pModo 1 inserts only when the last lookup found no row, otherwise Retorno is 15. Any
        ' other pModo updates only when a row was found, otherwise Retorno is 45. Example:
        ' BuscaChave returned False and pModo is 2, so Retorno is 45 and nothing is written.
        Dim pAlterar As Short

        If mvarBuscaChave = False Then
            VB6Methods.MsgBox6("oLotacMdo:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo SALVA_ERR

        If mvarChaveExiste = False Then
            If pModo = 1 Then
                pAlterar = 1
            Else
                mvarRetorno = 45 'Registro nao encontrado
                Exit Sub
            End If
        Else
            If pModo <> 1 Then
                pAlterar = 0
            Else
                mvarRetorno = 15 'Chave duplicada
                Exit Sub
            End If
        End If

' Retry point: the error handler jumps back here when CR_TrataErros returns 4, which rebuilds and
' re-runs the same statement.
SALVA_GRAVA:
        If pAlterar = 1 Then
            sSql = "INSERT INTO " & mvarBDEsquema & "LOTACAO_MDO("
            sSql = sSql & "lmoCodEmpresa,"
            sSql = sSql & "lmoCodLotacao,"
            sSql = sSql & "lmoCodMaoObra)"
            sSql = sSql & " VALUES ("
            sSql = sSql & "'" & Replace(mlmoCodEmpresa, "'", "''") & "',"
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mlmoCodLotacao) & "',"
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mlmoCodMaoObra) & "')"
            'CR_SQLGERADO
        Else
            ' The update rewrites lmoCodMaoObra on every row of this company and lotação, because
            ' the WHERE clause does not include the mão de obra code.
            sSql = "UPDATE " & mvarBDEsquema & "LOTACAO_MDO SET "
            sSql = sSql & "lmoCodMaoObra ='" & CR77Lib.oLib.CR_fCheckTexto(mlmoCodMaoObra) & "'"

            sSql = sSql & " WHERE "
            sSql = sSql & " lmoCodEmpresa ='" & Replace(mlmoCodEmpresa, "'", "''") & "'"
            sSql = sSql & " AND lmoCodLotacao ='" & Replace(mlmoCodLotacao, "'", "''") & "'"
            'CR_SQLGERADO
        End If

        mvarCn.Execute(sSql)

        mvarRetorno = 0
SALVA_END:
        Exit Sub
SALVA_ERR:
        If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
            Resume SALVA_GRAVA
        End If
        ' Any answer from CR_TrataErros other than 4 ends with Retorno 2.
        mvarRetorno = 2
        Resume SALVA_END
    End Sub

    Public Sub SalvaMDO()
        ' Inserts the current three codes without the BuscaChave check that Salva requires; if the
        ' database rejects the row, the error path sets Retorno 2.
        Dim sSql As String = ""

        On Error GoTo SALVAMDO_ERR

        sSql = "INSERT INTO " & mvarBDEsquema & "LOTACAO_MDO("
        sSql = sSql & "lmoCodEmpresa,"
        sSql = sSql & "lmoCodLotacao,"
        sSql = sSql & "lmoCodMaoObra)"
        sSql = sSql & " VALUES ("
        sSql = sSql & "'" & Replace(mlmoCodEmpresa, "'", "''") & "',"
        sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mlmoCodLotacao) & "',"
        sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mlmoCodMaoObra) & "')"
        'CR_SQLGERADO

        mvarCn.Execute(sSql)

        mvarRetorno = 0
SALVAMDO_END:
        Exit Sub
SALVAMDO_ERR:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: SalvaMDO")
        mvarRetorno = 2
        Resume SALVAMDO_END
    End Sub

    ''' <summary>
    ''' Copies the current row of the MontaSet join into the fields. It also replaces CodEmpresa,
    ''' CodLotacao and CodMaoObra, so a later Salva, BuscaChave or Exclui works on the row last
    ''' read. Database nulls become empty strings.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo MOVE_DADOS_ERR

        If Not (mvarDset Is Nothing) Then
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If
        Else
            'Não foi aberto ainda!
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("lotCodEmpresa").Value) Then
            mlmoCodEmpresa = ""
        Else
            mlmoCodEmpresa = mvarDset.Fields("lotCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("lotCodLotacao").Value) Then
            mlmoCodLotacao = ""
        Else
            mlmoCodLotacao = mvarDset.Fields("lotCodLotacao").Value
        End If
        If IsDBNull(mvarDset.Fields("lotDenominacao").Value) Then
            mlotDenominacao = ""
        Else
            mlotDenominacao = mvarDset.Fields("lotDenominacao").Value
        End If
        If IsDBNull(mvarDset.Fields("lmoCodMaoObra").Value) Then
            mlmoCodMaoObra = ""
        Else
            mlmoCodMaoObra = mvarDset.Fields("lmoCodMaoObra").Value
        End If
        If IsDBNull(mvarDset.Fields("cadDenominacao").Value) Then
            mcadMDODenominacao = ""
        Else
            mcadMDODenominacao = mvarDset.Fields("cadDenominacao").Value
        End If

        mvarRetorno = 0
MOVE_DADOS_END:
        Exit Sub
MOVE_DADOS_ERR:
        Dim vbErrReturn As Short
        vbErrReturn = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        ' When CR_TrataErros returns 5, Resume Next skips the failing assignment and keeps copying
        ' the remaining columns; any other answer sets Retorno 2 and stops.
        If (vbErrReturn = 5) Then
            Resume Next
        End If
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Copies only cadCodDetAssunto and cadDenominacao from the MAOOBRA row into MDOCodigo and
    ''' MDODenominacao; the lotação keys are left as they were.
    ''' </summary>
    Private Sub sMoveDadosMDO()

        On Error GoTo MOVE_DADOS_MDO_ERR

        If Not (mvarDset Is Nothing) Then
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If
        Else
            'Não foi aberto ainda!
            mvarRetorno = 1
            Exit Sub
        End If
        If IsDBNull(mvarDset.Fields("cadCodDetAssunto").Value) Then
            mcadMDOCodigo = ""
        Else
            mcadMDOCodigo = mvarDset.Fields("cadCodDetAssunto").Value
        End If

        If IsDBNull(mvarDset.Fields("cadDenominacao").Value) Then
            mcadMDODenominacao = ""
        Else
            mcadMDODenominacao = mvarDset.Fields("cadDenominacao").Value
        End If

        mvarRetorno = 0
MOVE_DADOS_MDO_END:
        Exit Sub
MOVE_DADOS_MDO_ERR:
        Dim vbErrReturn As Short
        vbErrReturn = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDadosMDO")
        If (vbErrReturn = 5) Then
            Resume Next
        End If
        mvarRetorno = 2
    End Sub

    Public Sub Exclui()
        ' Deletes every LOTACAO_MDO row of CodEmpresa and CodLotacao, whatever their mão de obra
        ' code.
        Dim Dset As ADODB.Recordset
        Dim sSql As String = ""
        'CR_SQLGERADO
        On Error GoTo EXCLUI_ERR
        sSql = "DELETE FROM " & mvarBDEsquema & "LOTACAO_MDO"
        sSql = sSql & " WHERE "
        sSql = sSql & " lmoCodEmpresa ='" & Replace(mlmoCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND lmoCodLotacao ='" & Replace(mlmoCodLotacao, "'", "''") & "'"

        mvarCn.Execute(sSql)

        mvarRetorno = 0
EXCLUI_END:
        Exit Sub
EXCLUI_ERR:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    Public Sub ExcluiMDO()
        Dim Dset As ADODB.Recordset
        Dim sSql As String = ""
        'CR_SQLGERADO
        On Error GoTo EXCLUIMDO_ERR
        sSql = "DELETE FROM " & mvarBDEsquema & "LOTACAO_MDO"
        sSql = sSql & " WHERE "
        sSql = sSql & " lmoCodEmpresa ='" & Replace(mlmoCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND lmoCodLotacao ='" & Replace(mlmoCodLotacao, "'", "''") & "'"
        ' With TotalSet True, which assigning BD turns on, the mão de obra condition is dropped
        ' and all links of the lotação are deleted, as in Exclui.
        If Not mvarTotalSet Then
            sSql = sSql & " AND lmoCodMaoObra ='" & Replace(mlmoCodMaoObra, "'", "''") & "'"
        End If

        mvarCn.Execute(sSql)

        mvarRetorno = 0
EXCLUIMDO_END:
        Exit Sub
EXCLUIMDO_ERR:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExcluiMDO")
        mvarRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Advances the recordset opened by MontaSet and refreshes the fields, with Retorno 1
        ' marking the end. On Error Resume Next sends a failed MoveNext on to the EOF test instead
        ' of raising.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
    End Sub

    Public Sub LeProximoMDO()
        ' Steps the same way through the set opened by MontaSetMDO, refreshing MDOCodigo and
        ' MDODenominacao.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDadosMDO()
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
        ' Sets the starting state: no connection or recordset, no lookup done, and empty strings
        ' for the codes and schema. TipoBanco is set to -1, the unset marker that the Monta and
        ' BuscaChave methods check.
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarBDEsquema = ""
        mlmoCodEmpresa = ""
        mlmoCodLotacao = ""
        mlmoCodMaoObra = ""
        mlotDenominacao = ""
        mcadMDODenominacao = ""
        mcadMDOCodigo = ""
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    Private Sub Class_Terminate_VB6()
        ' Closes only the recordset; the connection supplied through BD is not closed here.
        On Error Resume Next
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub
#Region "IDisposable Support"
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Runs the same cleanup whether or not disposing is True.
        Class_Terminate_VB6()
    End Sub
    ' Não é necessário alterar o código a seguir. Insira o código de limpeza da
    ' sub Dispose acima.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
