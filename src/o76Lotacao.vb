Option Strict Off
Option Explicit On

''' <summary>The sets o76Lotacao opens: the lotações of a company, or the levels of the lotação code.</summary>
Friend Enum crEnumLotSelectSet
    cr0Lotacao = 0
    cr3Estrutura = 3
End Enum

''' <summary>
''' The lotações of a company (LOTACAO: code, name, kind, parent node, access key and the names of
''' the levels above it) and the structure of the lotação code (ESTRUTURA_LOTACAO: one row per
''' level, with its first position, its length and its name). Retorno is 0 for success, 1 for no
''' row or end of set and 2 for an error; Salva also gives 15 (code already there) and 45 (code
''' not there).
''' </summary>
Friend Class o76Lotacao
    Implements IDisposable

    Private Const ctObj As String = "o76Lotacao"
    Private Const ctNiveis As Short = 10

    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    Private mvarTipoBanco As Short
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    Private mvarOrdemChave As Short
    Private mvarLotAtiva As Short
    Private mvarNroRegs As Integer
    ''' <summary>True when LOTACAO holds the parent node and the access key (see VerificaNodos).</summary>
    Private mvarTemNodos As Boolean

    Private mlotCodEmpresa As String
    Private mlotCodLotacao As String
    Private mlotDenominacao As String
    Private mlotHabilitado As Short
    Private mlotNodoPai As String
    Private mlotChaveAcesso As String
    Private mlotTipoLotacao As Short
    Private mlotVincProjeto As Short
    Private mlotCodLotacaoReduzido As String
    Private mlotCodLotacaoMega As String
    Private mlotDenomSubDv(ctNiveis) As String
    Private mlotNroPosSubDv(ctNiveis) As Short

    Private meslNroSeql As Short
    Private meslPosInic As Short
    Private meslQtdePos As Short
    Private meslDenominacao As String

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    ''' <summary>True opens every row of the company (or every level); False only the current code.</summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>1 orders the lotações by their parent node, then by code; 0 by code.</summary>
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    ''' <summary>1 orders the lotações by their access key (the tree, top down); 0 leaves OrdemSet's order.</summary>
    Public WriteOnly Property OrdemChave() As Short
        Set(ByVal Value As Short)
            mvarOrdemChave = Value
        End Set
    End Property

    ''' <summary>1 opens only the enabled lotações (lotHabilitado = 0).</summary>
    Public WriteOnly Property LotAtiva() As Short
        Set(ByVal Value As Short)
            mvarLotAtiva = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mlotCodEmpresa
        End Get
        Set(ByVal Value As String)
            mlotCodEmpresa = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mlotCodLotacao
        End Get
        Set(ByVal Value As String)
            mlotCodLotacao = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mlotDenominacao
        End Get
        Set(ByVal Value As String)
            mlotDenominacao = Value
        End Set
    End Property

    ''' <summary>0 enabled, 1 disabled (the "Desabilitada" box).</summary>
    Public Property Habilitado() As Short
        Get
            Habilitado = mlotHabilitado
        End Get
        Set(ByVal Value As Short)
            mlotHabilitado = Value
        End Set
    End Property

    ''' <summary>1 when the lotação is linked to a project.</summary>
    Public Property VincProjeto() As Short
        Get
            VincProjeto = mlotVincProjeto
        End Get
        Set(ByVal Value As Short)
            mlotVincProjeto = Value
        End Set
    End Property

    ''' <summary>0 analítica, 1 sintética.</summary>
    Public Property TipoLotacao() As Short
        Get
            TipoLotacao = mlotTipoLotacao
        End Get
        Set(ByVal Value As Short)
            mlotTipoLotacao = Value
        End Set
    End Property

    ''' <summary>The code of the lotação above this one; empty or its own code for a top one.</summary>
    Public Property NodoPai() As String
        Get
            NodoPai = mlotNodoPai
        End Get
        Set(ByVal Value As String)
            mlotNodoPai = Value
        End Set
    End Property

    ''' <summary>The codes from the top of the tree down to this lotação, kept by MontaChaveAcesso.</summary>
    Public ReadOnly Property ChaveAcesso() As String
        Get
            ChaveAcesso = mlotChaveAcesso
        End Get
    End Property

    Public Property CodLotacaoReduzido() As String
        Get
            CodLotacaoReduzido = mlotCodLotacaoReduzido
        End Get
        Set(ByVal Value As String)
            mlotCodLotacaoReduzido = Value
        End Set
    End Property

    Public Property CodLotacaoMega() As String
        Get
            CodLotacaoMega = mlotCodLotacaoMega
        End Get
        Set(ByVal Value As String)
            mlotCodLotacaoMega = Value
        End Set
    End Property

    ' The name and the code length of each level above the lotação, written by SalvaSubDv.
    Public WriteOnly Property DenomSubDv1() As String
        Set(ByVal Value As String)
            mlotDenomSubDv(1) = Value
        End Set
    End Property
    Public WriteOnly Property DenomSubDv2() As String
        Set(ByVal Value As String)
            mlotDenomSubDv(2) = Value
        End Set
    End Property
    Public WriteOnly Property DenomSubDv3() As String
        Set(ByVal Value As String)
            mlotDenomSubDv(3) = Value
        End Set
    End Property
    Public WriteOnly Property DenomSubDv4() As String
        Set(ByVal Value As String)
            mlotDenomSubDv(4) = Value
        End Set
    End Property
    Public WriteOnly Property DenomSubDv5() As String
        Set(ByVal Value As String)
            mlotDenomSubDv(5) = Value
        End Set
    End Property
    Public WriteOnly Property DenomSubDv6() As String
        Set(ByVal Value As String)
            mlotDenomSubDv(6) = Value
        End Set
    End Property
    Public WriteOnly Property DenomSubDv7() As String
        Set(ByVal Value As String)
            mlotDenomSubDv(7) = Value
        End Set
    End Property
    Public WriteOnly Property DenomSubDv8() As String
        Set(ByVal Value As String)
            mlotDenomSubDv(8) = Value
        End Set
    End Property
    Public WriteOnly Property DenomSubDv9() As String
        Set(ByVal Value As String)
            mlotDenomSubDv(9) = Value
        End Set
    End Property
    Public WriteOnly Property DenomSubDv10() As String
        Set(ByVal Value As String)
            mlotDenomSubDv(10) = Value
        End Set
    End Property
    Public WriteOnly Property NroPosSubDv1() As Short
        Set(ByVal Value As Short)
            mlotNroPosSubDv(1) = Value
        End Set
    End Property
    Public WriteOnly Property NroPosSubDv2() As Short
        Set(ByVal Value As Short)
            mlotNroPosSubDv(2) = Value
        End Set
    End Property
    Public WriteOnly Property NroPosSubDv3() As Short
        Set(ByVal Value As Short)
            mlotNroPosSubDv(3) = Value
        End Set
    End Property
    Public WriteOnly Property NroPosSubDv4() As Short
        Set(ByVal Value As Short)
            mlotNroPosSubDv(4) = Value
        End Set
    End Property
    Public WriteOnly Property NroPosSubDv5() As Short
        Set(ByVal Value As Short)
            mlotNroPosSubDv(5) = Value
        End Set
    End Property
    Public WriteOnly Property NroPosSubDv6() As Short
        Set(ByVal Value As Short)
            mlotNroPosSubDv(6) = Value
        End Set
    End Property
    Public WriteOnly Property NroPosSubDv7() As Short
        Set(ByVal Value As Short)
            mlotNroPosSubDv(7) = Value
        End Set
    End Property
    Public WriteOnly Property NroPosSubDv8() As Short
        Set(ByVal Value As Short)
            mlotNroPosSubDv(8) = Value
        End Set
    End Property
    Public WriteOnly Property NroPosSubDv9() As Short
        Set(ByVal Value As Short)
            mlotNroPosSubDv(9) = Value
        End Set
    End Property
    Public WriteOnly Property NroPosSubDv10() As Short
        Set(ByVal Value As Short)
            mlotNroPosSubDv(10) = Value
        End Set
    End Property

    ' A level of the lotação code (cr3Estrutura).
    Public Property LotacaoNroSeql() As Short
        Get
            LotacaoNroSeql = meslNroSeql
        End Get
        Set(ByVal Value As Short)
            meslNroSeql = Value
        End Set
    End Property

    Public Property LotacaoPosInic() As Short
        Get
            LotacaoPosInic = meslPosInic
        End Get
        Set(ByVal Value As Short)
            meslPosInic = Value
        End Set
    End Property

    Public Property LotacaoQtdePos() As Short
        Get
            LotacaoQtdePos = meslQtdePos
        End Get
        Set(ByVal Value As Short)
            meslQtdePos = Value
        End Set
    End Property

    Public Property LotacaoDenominacao() As String
        Get
            LotacaoDenominacao = meslDenominacao
        End Get
        Set(ByVal Value As String)
            meslDenominacao = Value
        End Set
    End Property

    ''' <summary>The number of rows of the set the last MontaSet opened.</summary>
    Public Function NroRegs() As Integer
        NroRegs = mvarNroRegs
    End Function

    ''' <summary>
    ''' A command over the connection with the values bound, in order, to the ? marks of pSql:
    ''' numbers as integers, anything else as text.
    ''' </summary>
    Private Function fComando(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Command
        Dim vCmd As New ADODB.Command
        vCmd.ActiveConnection = mvarCn
        vCmd.CommandText = pSql
        vCmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For Each vValor As Object In pValores
            If TypeOf vValor Is Short OrElse TypeOf vValor Is Integer Then
                vCmd.Parameters.Append(vCmd.CreateParameter("", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(vValor)))
            Else
                Dim vTexto As String = vValor & ""
                vCmd.Parameters.Append(vCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(vTexto)), vTexto))
            End If
        Next
        Return vCmd
    End Function

    ''' <summary>False, with error 1002 shown and Retorno 2, when no connection was given.</summary>
    Private Function fTemConexao(ByVal pMetodo As String) As Boolean
        If mvarCn Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", MsgBoxStyle.Critical, "Método: " & pMetodo, 1)
            mvarRetorno = 2
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Opens the lotações of CodEmpresa (cr0Lotacao) or the levels of the code (cr3Estrutura) and
    ''' loads the first row; with TotalSet False only the current code (or level) is read.
    ''' </summary>
    Public Sub MontaSet(ByVal pSet As crEnumLotSelectSet)
        Dim vFiltro As String = ""
        Dim vOrdem As String = ""
        Dim vValores As New List(Of Object)
        Dim vDsetNR As ADODB.Recordset

        On Error GoTo MontaSet_Erro
        If Not fTemConexao("MontaSet") Then Exit Sub
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing
        mvarNroRegs = 0

        If pSet = crEnumLotSelectSet.cr3Estrutura Then
            If Not mvarTotalSet Then
                vFiltro = " WHERE eslNroSeql = ?"
                vValores.Add(meslNroSeql)
            End If
            vDsetNR = fComando("SELECT COUNT(*) FROM ESTRUTURA_LOTACAO" & vFiltro, vValores.ToArray()).Execute()
            mvarNroRegs = vDsetNR.Fields(0).Value
            mvarDset = fComando("SELECT * FROM ESTRUTURA_LOTACAO" & vFiltro & " ORDER BY eslNroSeql", vValores.ToArray()).Execute()
        Else
            vFiltro = " WHERE lotCodEmpresa = ?"
            vValores.Add(mlotCodEmpresa)
            If Not mvarTotalSet Then
                vFiltro = vFiltro & " AND lotCodLotacao = ?"
                vValores.Add(mlotCodLotacao)
            End If
            If mvarLotAtiva = 1 Then
                vFiltro = vFiltro & " AND (lotHabilitado = 0 OR lotHabilitado IS NULL)"
            End If
            If mvarOrdemChave = 1 And mvarTemNodos Then
                vOrdem = " ORDER BY lotChaveAcesso, lotCodLotacao"
            ElseIf mvarOrdemSet = 1 And mvarTemNodos Then
                vOrdem = " ORDER BY lotNodoPai, lotCodLotacao"
            Else
                vOrdem = " ORDER BY lotCodLotacao"
            End If
            vDsetNR = fComando("SELECT COUNT(*) FROM LOTACAO" & vFiltro, vValores.ToArray()).Execute()
            mvarNroRegs = vDsetNR.Fields(0).Value
            mvarDset = fComando("SELECT * FROM LOTACAO" & vFiltro & vOrdem, vValores.ToArray()).Execute()
        End If
        vDsetNR.Close()

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDados(pSet)
        Exit Sub
MontaSet_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>Moves to the next row of the set MontaSet opened; Retorno 1 at its end.</summary>
    Public Sub LeProximo(ByVal pSet As crEnumLotSelectSet)
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados(pSet)
        End If
    End Sub

    ''' <summary>Copies the current row into the properties, NULL as "" or 0.</summary>
    Private Sub sMoveDados(ByVal pSet As crEnumLotSelectSet)
        On Error GoTo MoveDados_Erro
        If pSet = crEnumLotSelectSet.cr3Estrutura Then
            meslNroSeql = CShort("0" & mvarDset.Fields("eslNroSeql").Value)
            meslPosInic = CShort("0" & mvarDset.Fields("eslPosInic").Value)
            meslQtdePos = CShort("0" & mvarDset.Fields("eslQtdePos").Value)
            meslDenominacao = Trim(mvarDset.Fields("eslDenominacao").Value & "")
        Else
            mlotCodEmpresa = Trim(mvarDset.Fields("lotCodEmpresa").Value & "")
            mlotCodLotacao = Trim(mvarDset.Fields("lotCodLotacao").Value & "")
            mlotDenominacao = Trim(mvarDset.Fields("lotDenominacao").Value & "")
            mlotHabilitado = CShort("0" & mvarDset.Fields("lotHabilitado").Value)
            mlotTipoLotacao = CShort("0" & mvarDset.Fields("lotTipoLotacao").Value)
            mlotVincProjeto = CShort("0" & mvarDset.Fields("lotVincProjeto").Value)
            mlotCodLotacaoReduzido = Trim(mvarDset.Fields("lotCodLotacaoReduzido").Value & "")
            mlotCodLotacaoMega = Trim(mvarDset.Fields("lotCodLotacaoMega").Value & "")
            If mvarTemNodos Then
                mlotNodoPai = Trim(mvarDset.Fields("lotNodoPai").Value & "")
                mlotChaveAcesso = Trim(mvarDset.Fields("lotChaveAcesso").Value & "")
            End If
        End If
        mvarRetorno = 0
        Exit Sub
MoveDados_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: MoveDados", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' pModo 1 includes the lotação (or the level, with cr3Estrutura), any other value changes it.
    ''' Including a code that is there gives Retorno 15, changing one that is not gives 45; neither
    ''' writes anything.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short, Optional ByVal pSet As crEnumLotSelectSet = crEnumLotSelectSet.cr0Lotacao)
        Dim vDset As ADODB.Recordset
        Dim vExiste As Boolean

        On Error GoTo Salva_Erro
        If Not fTemConexao("Salva") Then Exit Sub

        If pSet = crEnumLotSelectSet.cr3Estrutura Then
            vDset = fComando("SELECT eslNroSeql FROM ESTRUTURA_LOTACAO WHERE eslNroSeql = ?", meslNroSeql).Execute()
        Else
            vDset = fComando("SELECT lotCodLotacao FROM LOTACAO WHERE lotCodEmpresa = ? AND lotCodLotacao = ?", mlotCodEmpresa, mlotCodLotacao).Execute()
        End If
        vExiste = Not vDset.EOF
        vDset.Close()
        If pModo = 1 And vExiste Then
            mvarRetorno = 15
            Exit Sub
        ElseIf pModo <> 1 And Not vExiste Then
            mvarRetorno = 45
            Exit Sub
        End If

        If pSet = crEnumLotSelectSet.cr3Estrutura Then
            If pModo = 1 Then
                fComando("INSERT INTO ESTRUTURA_LOTACAO (eslNroSeql, eslPosInic, eslQtdePos, eslDenominacao) VALUES (?, ?, ?, ?)",
                         meslNroSeql, meslPosInic, meslQtdePos, meslDenominacao).Execute()
            Else
                fComando("UPDATE ESTRUTURA_LOTACAO SET eslPosInic = ?, eslQtdePos = ?, eslDenominacao = ? WHERE eslNroSeql = ?",
                         meslPosInic, meslQtdePos, meslDenominacao, meslNroSeql).Execute()
            End If
        ElseIf pModo = 1 Then
            fComando("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado, lotNodoPai, lotChaveAcesso," &
                     " lotTipoLotacao, lotVincProjeto, lotCodLotacaoReduzido, lotCodLotacaoMega) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                     mlotCodEmpresa, mlotCodLotacao, mlotDenominacao, mlotHabilitado, mlotNodoPai, "",
                     mlotTipoLotacao, mlotVincProjeto, mlotCodLotacaoReduzido, mlotCodLotacaoMega).Execute()
        Else
            fComando("UPDATE LOTACAO SET lotDenominacao = ?, lotHabilitado = ?, lotNodoPai = ?, lotTipoLotacao = ?, lotVincProjeto = ?," &
                     " lotCodLotacaoReduzido = ?, lotCodLotacaoMega = ? WHERE lotCodEmpresa = ? AND lotCodLotacao = ?",
                     mlotDenominacao, mlotHabilitado, mlotNodoPai, mlotTipoLotacao, mlotVincProjeto,
                     mlotCodLotacaoReduzido, mlotCodLotacaoMega, mlotCodEmpresa, mlotCodLotacao).Execute()
        End If
        mvarRetorno = 0
        Exit Sub
Salva_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: Salva", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>Deletes the current lotação of CodEmpresa (or, with cr3Estrutura, the current level).</summary>
    Public Sub Exclui(Optional ByVal pSet As crEnumLotSelectSet = crEnumLotSelectSet.cr0Lotacao)
        On Error GoTo Exclui_Erro
        If Not fTemConexao("Exclui") Then Exit Sub
        If pSet = crEnumLotSelectSet.cr3Estrutura Then
            fComando("DELETE FROM ESTRUTURA_LOTACAO WHERE eslNroSeql = ?", meslNroSeql).Execute()
        Else
            fComando("DELETE FROM LOTACAO WHERE lotCodEmpresa = ? AND lotCodLotacao = ?", mlotCodEmpresa, mlotCodLotacao).Execute()
        End If
        mvarRetorno = 0
        Exit Sub
Exclui_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: Exclui", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Writes the names and code lengths of the levels above the current lotação (DenomSubDv1..10,
    ''' NroPosSubDv1..10), then empties them, so the next lotação starts with none.
    ''' </summary>
    Public Sub SalvaSubDv()
        Dim vSql As String = "UPDATE LOTACAO SET "
        Dim vValores As New List(Of Object)
        Dim i As Short

        On Error GoTo SalvaSubDv_Erro
        If Not fTemConexao("SalvaSubDv") Then Exit Sub
        For i = 1 To ctNiveis
            vSql = vSql & If(i > 1, ", ", "") & "lotNroPosSubDv" & i & " = ?, lotDenomSubDv" & i & " = ?"
            vValores.Add(mlotNroPosSubDv(i))
            vValores.Add(mlotDenomSubDv(i) & "")
        Next
        vSql = vSql & " WHERE lotCodEmpresa = ? AND lotCodLotacao = ?"
        vValores.Add(mlotCodEmpresa)
        vValores.Add(mlotCodLotacao)
        fComando(vSql, vValores.ToArray()).Execute()
        For i = 1 To ctNiveis
            mlotNroPosSubDv(i) = 0
            mlotDenomSubDv(i) = ""
        Next
        mvarRetorno = 0
        Exit Sub
SalvaSubDv_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: SalvaSubDv", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Finds what the database keeps of the lotação tree: 0 when LOTACAO holds the parent node and
    ''' the access key, 1 when it does not (the tree is then neither read nor written).
    ''' </summary>
    Public Function VerificaNodos() As Short
        On Error GoTo VerificaNodos_Erro
        mvarTemNodos = CR77Lib.oModObj.CR_f77ExisteColunaTabela("LOTACAO", "lotNodoPai") And
                       CR77Lib.oModObj.CR_f77ExisteColunaTabela("LOTACAO", "lotChaveAcesso")
        mvarRetorno = If(mvarTemNodos, 0, 1)
        Return mvarRetorno
VerificaNodos_Erro:
        mvarTemNodos = False
        mvarRetorno = 2
        Return mvarRetorno
    End Function

    ''' <summary>
    ''' Retorno 0 when every lotação code of CodEmpresa ends where a level of the code structure
    ''' ends (a code keeps only the positions of its own level, or all of them); 1 when one does not.
    ''' </summary>
    Public Sub VerificaCompatibilidade()
        Dim vFins As New List(Of Integer)
        Dim vDset As ADODB.Recordset
        Dim i, vNiveis As Short

        On Error GoTo Verifica_Erro
        If Not fTemConexao("VerificaCompatibilidade") Then Exit Sub
        vNiveis = CR77Lib.oModObj.CR_f76LotacaoNroQuebras()
        For i = 1 To vNiveis
            vFins.Add(CR77Lib.oModObj.CR_f76LotacaoNroPosicoes(i))
        Next
        mvarRetorno = 0
        vDset = fComando("SELECT lotCodLotacao FROM LOTACAO WHERE lotCodEmpresa = ?", mlotCodEmpresa).Execute()
        Do While Not vDset.EOF
            If Not vFins.Contains(Len(Trim(vDset.Fields(0).Value & ""))) Then
                mvarRetorno = 1
                Exit Do
            End If
            vDset.MoveNext()
        Loop
        vDset.Close()
        Exit Sub
Verifica_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: VerificaCompatibilidade", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>The parent node of each lotação of CodEmpresa, by code.</summary>
    Private Function fNodos() As Dictionary(Of String, String)
        Dim vNodos As New Dictionary(Of String, String)
        Dim vDset As ADODB.Recordset
        vDset = fComando("SELECT lotCodLotacao, lotNodoPai FROM LOTACAO WHERE lotCodEmpresa = ?", mlotCodEmpresa).Execute()
        Do While Not vDset.EOF
            vNodos(Trim(vDset.Fields(0).Value & "")) = Trim(vDset.Fields(1).Value & "")
            vDset.MoveNext()
        Loop
        vDset.Close()
        Return vNodos
    End Function

    ''' <summary>
    ''' The codes from the top of the tree down to pCodigo (Nothing when going up the parents comes
    ''' back to a code already passed). A lotação whose parent is empty, is itself or is not registered
    ''' is at the top.
    ''' </summary>
    Private Function fCaminho(ByVal pNodos As Dictionary(Of String, String), ByVal pCodigo As String) As List(Of String)
        Dim vCaminho As New List(Of String)
        Dim vAtual As String = pCodigo
        Do
            If vCaminho.Contains(vAtual) Then Return Nothing
            vCaminho.Insert(0, vAtual)
            If Not pNodos.ContainsKey(vAtual) Then Exit Do
            Dim vPai As String = pNodos(vAtual)
            If vPai = "" OrElse vPai = vAtual OrElse Not pNodos.ContainsKey(vPai) Then Exit Do
            vAtual = vPai
        Loop
        Return vCaminho
    End Function

    ''' <summary>
    ''' True, after telling the user where it starts, when going up the parent nodes from a
    ''' lotação of CodEmpresa runs into a loop.
    ''' </summary>
    Public Function ExisteReferenciaCircular() As Boolean
        Dim vNodos As Dictionary(Of String, String)

        On Error GoTo Circular_Erro
        ExisteReferenciaCircular = False
        If mvarCn Is Nothing Or Not mvarTemNodos Then Exit Function
        vNodos = fNodos()
        For Each vCodigo As String In vNodos.Keys
            If fCaminho(vNodos, vCodigo) Is Nothing Then
                VBLibrary.VB6Methods.MsgBox6("Referência circular nos nodos pai a partir da lotação " & vCodigo &
                                             "! Corrija o nodo pai.", MsgBoxStyle.Critical, "Crítica")
                ExisteReferenciaCircular = True
                Exit Function
            End If
        Next
        Exit Function
Circular_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: ExisteReferenciaCircular", 0)
    End Function

    ''' <summary>
    ''' Writes the access key of every lotação of CodEmpresa: the codes from the top of the tree down
    ''' to it, joined by "/". Retorno 1 when a circular reference leaves some without a key.
    ''' </summary>
    Public Sub MontaChaveAcesso()
        Dim vNodos As Dictionary(Of String, String)
        Dim vCaminho As List(Of String)
        Dim vFalhou As Boolean

        On Error GoTo Chave_Erro
        If Not fTemConexao("MontaChaveAcesso") Then Exit Sub
        If Not mvarTemNodos Then
            mvarRetorno = 0
            Exit Sub
        End If
        vNodos = fNodos()
        For Each vCodigo As String In vNodos.Keys
            vCaminho = fCaminho(vNodos, vCodigo)
            If vCaminho Is Nothing Then
                vFalhou = True
            Else
                fComando("UPDATE LOTACAO SET lotChaveAcesso = ? WHERE lotCodEmpresa = ? AND lotCodLotacao = ?",
                         String.Join("/", vCaminho), mlotCodEmpresa, vCodigo).Execute()
            End If
        Next
        mvarRetorno = If(vFalhou, 1, 0)
        Exit Sub
Chave_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: MontaChaveAcesso", 0)
        mvarRetorno = 2
    End Sub

    Private Sub Class_Initialize_VB6()
        Dim i As Short
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarTemNodos = True
        mlotCodEmpresa = ""
        mlotCodLotacao = ""
        mlotDenominacao = ""
        mlotNodoPai = ""
        mlotChaveAcesso = ""
        mlotCodLotacaoReduzido = ""
        mlotCodLotacaoMega = ""
        meslDenominacao = ""
        For i = 0 To ctNiveis
            mlotDenomSubDv(i) = ""
        Next
    End Sub

    ''' <summary>Closes only the recordset; the connection given through BD stays open.</summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
