' Displays the company's supervision chain as a tree and rebuilds the stored hierarchy from the
' supervisor links in PESSOA_FUNC. On load, the form resets self-supervision links and reports
' active people whose supervisor is dismissed. sCarregaChefias then fills the tree from
' oEstrChefia. Clicking a node loads that person's company, branch and lotação and stores the
' person in lCodPessoa for the toolbar's edit, delete and history actions. Estruturação
' Hierárquica calls fAjustaEstruChefia once per person to recompute the saved level strings. A
' deletion sets bModific, and while ESTRUTURA_CHEFIAS exists the form will not close until a
' completed structuring clears it.
Imports VBLibrary
Imports CR77Glb
Imports CR77Lib
Imports CR77LibView
Imports CR77LibLogin
Imports ADODB

Partial Class f77ChefiasEstrutHierarquicaNew
    Inherits VB6Form

#Region " Private Variables "
    ''' <summary>
    ''' Grouping code used only to filter the collaborator picklist in cmdPlist_Click.
    ''' </summary>
    Private lsCodAgrupMatr As String = ""
    ''' <summary>
    ''' Branch filter for the collaborator picklist; when it is 0 or less, no branch condition is
    ''' added.
    ''' </summary>
    Private liNroFilial As Short
    ''' <summary>
    ''' Person of the tree node selected last, taken from Node.Tag; EDITA, EXCLUI and the history
    ''' button all act on this person.
    ''' </summary>
    Private lCodPessoa As Integer
    Private lfLoading As Boolean
    Private lsCodLotac As String = ""
    ''' <summary>
    ''' Set to 0 on each node click and passed to oChefias.Exclui as the deletion mode.
    ''' </summary>
    Private liModoInclui As Short
    Private lfChefiaSetada As Boolean
    Private lfOptVisualiza As Short
    ''' <summary>
    ''' Used only for deletion; Form_Load sets its connection without a transaction.
    ''' </summary>
    Private oChefias As New oLotChefias
    ''' <summary>
    ''' Privilege set for this screen, read from P_CAD.P_Priv.CadChefias in Form_Load and passed to
    ''' every privilege check.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

    ''' <summary>
    ''' sCodEmp is the company used by the collaborator picklist.
    ''' </summary>
    Private sCodEmp As String = "", sNomEmp As String = ""
    ''' <summary>
    ''' Company of the selected person, filled in TVChefias_NodeClick.
    ''' </summary>
    Private sEmpResp As String = ""
    ''' <summary>
    ''' Branch of the selected person, filled in TVChefias_NodeClick.
    ''' </summary>
    Private iFilResp As Short
    ''' <summary>
    ''' Lotação of the selected person; it is written to the deletion audit entry and to the print
    ''' settings.
    ''' </summary>
    Private sCodLotac As String = ""
    ''' <summary>
    ''' Holds the rows that sCarregaChefias walks with LeProximo to build the tree.
    ''' </summary>
    Private oEstrChefia As New o77EstrutChefias

    ''' <summary>
    ''' Set by a deletion and cleared only by a completed structuring; while it is True,
    ''' Form_QueryUnload keeps the form open.
    ''' </summary>
    Private bModific As Boolean
    ''' <summary>
    ''' Set from outside through AlterouEstrutura; when True, each activation reloads the tree.
    ''' </summary>
    Private bAlterouEstrutura As Boolean
    ''' <summary>
    ''' Result of the ESTRUTURA_CHEFIAS check in Form_Load; it decides whether the structuring frame
    ''' is shown and whether closing is blocked.
    ''' </summary>
    Private bExisteEstrChefia As Boolean

#End Region

#Region " Propriedades "
    Public Property AlterouEstrutura() As Boolean
        Get
            Return bAlterouEstrutura
        End Get

        Set(ByVal value As Boolean)
            bAlterouEstrutura = value
        End Set
    End Property
    Public Property Modific() As Boolean
        Get
            Return bModific
        End Get

        Set(ByVal value As Boolean)
            bModific = value
        End Set
    End Property


#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponents()
        ' cmdEstrutHierarq_Click has no Handles clause, so it is wired to the button here.
        AddHandler cmdEstrutHierarq.Click, AddressOf cmdEstrutHierarq_Click
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub


    ''' <summary>
    ''' Rebuilds one person's structure row from their supervisor chain and returns True once it is
    ''' saved. On any error, it reports the error and returns False, which stops the batch loop in
    ''' cmdEstrutHierarq_Click.
    ''' </summary>
    Public Function fAjustaEstruChefia(ByVal pCodPessoa As Integer) As Boolean

        Dim iNivel As Short
        Dim iCodSuperv, iCodPessoa As Integer
        Dim iQtd As Short
        Dim sEstrutra As String = ""
        Dim sEstrutraNvg As String = ""
        ' Indexed from 1: slot 1 holds the person and each following slot holds the next
        ' supervisor up; slot 0 is never used.
        Dim lCodSupervDir() As Integer
        Dim iNivelAnt As Short
        Dim nRetorno As Integer
        Dim oEstrQuery As New o77EstrutChefias

        On Error GoTo ErrorHandler

        oEstrQuery.BDConexao = HSIS.BDConexao
        oEstrQuery.BDClasse = HSIS.BDClasse

        oEstrQuery.CodEmpresa = HSIS.CodEmpresa
        oEstrQuery.EstrutBase = pCodPessoa
        ' Called with EstrutBase set to this person before the new strings are built; Salva at the
        ' end writes the new values.
        oEstrQuery.Exclui()


        iCodPessoa = pCodPessoa
        iNivel = 1

        ' Each level takes 12 digits. Example: person 5 becomes "000000000005".
        sEstrutra = VB6Methods.Format6(iCodPessoa, "000000000000", 0, 0)
        sEstrutraNvg = ""
        ReDim lCodSupervDir(1)
        lCodSupervDir(1) = iCodPessoa

        ' Climbs the chain one supervisor at a time until BuscaSupervisor returns 0.
        Do
            nRetorno = oEstrQuery.BuscaSupervisor(iCodPessoa)

            ' On the twentieth level the lookup result is discarded and the loop ends. This keeps
            ' at most 20 codes, so the padding below is never negative.
            If iNivel = 20 Then
                nRetorno = 0
                VB6Methods.MsgBox6("Níveis de hierarquia passou de 20!" & _
                            " Revise a estrutura.", MsgBoxStyle.Critical, "Seleção")
            End If

            If nRetorno <> 0 Then
                sEstrutra = sEstrutra & VB6Methods.Format6(nRetorno, "000000000000", 0, 0)
                iNivel = iNivel + 1

                ReDim Preserve lCodSupervDir(iNivel)
                lCodSupervDir(iNivel) = nRetorno
                iCodPessoa = nRetorno
            Else
                Exit Do
            End If
        Loop
        ' Pads to 20 levels of 12 characters (240 in all). Example: person 5 with supervisor 9
        ' gives "000000000005000000000009" followed by 216 zeros.
        sEstrutra = sEstrutra & VB6Methods.String6((20 - iNivel) * 12, "0")

        oEstrQuery.EstrutEspecifica = sEstrutra

        ' Builds the same chain in reverse, top chief first. For the example above this gives
        ' "000000000009000000000005" followed by 216 zeros.
        For iQtd = VB6ArrayMethods.UBound6(lCodSupervDir, 1) To 1 Step -1
            sEstrutraNvg = sEstrutraNvg & VB6Methods.Format6(lCodSupervDir(iQtd), "000000000000", 0, 0)
        Next iQtd
        sEstrutraNvg = sEstrutraNvg & VB6Methods.String6((20 - VB6ArrayMethods.UBound6(lCodSupervDir, 1)) * 12, "0")

        oEstrQuery.EstrutNavegacao = sEstrutraNvg

        oEstrQuery.CodPessoa = pCodPessoa
        ' The level is the chain length including the person; in the example it is 2.
        oEstrQuery.NivelChefia = VB6ArrayMethods.UBound6(lCodSupervDir, 1)
        oEstrQuery.CodEmpresa = HSIS.CodEmpresa
        oEstrQuery.NroFilial = 1
        oEstrQuery.CodEmpLotac = P_EmpLotac
        oEstrQuery.CodLotacao = "1"          'não é preciso lotacao da pessoa, pois o SubProcedure do SQL é que seleciona a estrutra. Foi preciso colocar apenas 1 caractere, somente como flag

        oEstrQuery.Salva()
        Return True

Saida:
        Exit Function
ErrorHandler:
        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "AjustaEstruturaChefia")
        fAjustaEstruChefia = False
        Resume Saida
    End Function

    Private Sub sLimpaTela()
        Me.frMatric.Enabled = False
    End Sub


    ''' <summary>
    ''' Applies the checkbox state to every node except the "Chefias" root, then selects and scrolls
    ''' to the first node.
    ''' </summary>
    Private Sub chkExpandirNodos_Click() Handles chkExpandirNodos.Click

        Dim vNode As VB6Node

        For Each vNode In Me.TVChefias.Nodes
            ' The compare is case-insensitive so that the root stays expanded.
            If UCase(vNode.Text) <> "CHEFIAS" Then
                vNode.Expanded = Me.chkExpandirNodos.Value
            End If
        Next

        Me.TVChefias.Nodes.Item(1).Selected = True
        Me.TVChefias.SetFocus()
        Me.TVChefias.SelectedItem.EnsureVisible()

    End Sub

    ''' <summary>
    ''' Rebuilds the tree under a "Chefias" root from the rows loaded into oEstrChefia. Each person
    ''' becomes a child of the node last added one level above, so this relies on the rows arriving
    ''' with every chief ahead of that chief's subordinates.
    ''' </summary>
    Private Sub sCarregaChefias()
        On Error GoTo LocalError
        Dim Node As VB6Node
        Dim lCodPessoa As Integer
        Dim iNivel, iNivelAnt As Short
        Dim iSupAnt As Integer
        ' Slot n-1 holds the key of the node last seen at level n; children at level n attach to
        ' slot n-2.
        Dim ArrSupNIv() As String
        Dim sTipoPessoa As String = ""
        Dim sEstrutNav As String = ""
        Dim lfFuncInat As Boolean
        Dim iNivelInat As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        sLimpaTela()

        With Me.TVChefias
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDICadastros.ImageList1

            ' Every other node hangs below this node, whose key is "Root".
            Node = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Chefias", 0, 0)
            Node.Image = 6
            Node.Expanded = True
        End With

        With oEstrChefia
            .CodEmpresa = HSIS.CodEmpresa
            .TotalSet = True
            .CarregaColaboradoresBasico(False, False)
        End With


        Dim iUltNivel As Short
        Dim iUltSup As Integer

        ReDim ArrSupNIv(0)
        iNivelAnt = 0
        iSupAnt = 0

Proximo:
        With oEstrChefia

            Do While .Retorno = 0
                ' Keeps only the navigation levels up to this person. Example: NivelChefia 2 keeps
                ' the first 24 characters.
                sEstrutNav = Strings.Left(.EstrutNavegacao, (.NivelChefia * 12))

                ' People for whom this check returns False are skipped and get no node.
                If .PossuiSubordinadosEmpCorrente(VB6SpecialMethods.ByVal6(.CodPessoa), sEstrutNav) = False Then
                Else

                    If Trim(.UltSituacao) <> "3" Then
                        sTipoPessoa = "(Ativ.)"
                    Else
                        sTipoPessoa = "(Dem.)"
                    End If

                    iNivel = .NivelChefia
                    ' Once the rows move to another supervisor at or above the level where an
                    ' inactive chief was found, nodes are shown again.
                    If .CodPessoaSuperv <> iSupAnt And iNivel <= iNivelInat Then
                        lfFuncInat = False
                    End If
                    ' For level 2 and deeper, each new supervisor is checked. If the supervisor is
                    ' inactive, a warning is shown and nodes are hidden from this level down until
                    ' the check above clears the flag.
                    If iNivel > 1 And .CodPessoaSuperv <> iSupAnt And .CodPessoaSuperv > 0 Then
                        If CR_f77VerificaSeColabAtivo(.CodPessoaSuperv) = False Then
                            VB6Methods.MsgBox6("Colaborador " & .Matricula & " - " & .NomePessoa & " sem chefia ativa!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aviso")
                            lfFuncInat = True
                            iNivelInat = iNivel
                        End If
                    End If

                    If VB6ArrayMethods.UBound6(ArrSupNIv, 1) < iNivel - 1 Then
                        ReDim Preserve ArrSupNIv(iNivel - 1)
                    End If

                    ' This slot is updated even while nodes are hidden, so later children still
                    ' find the right parent key.
                    ArrSupNIv(iNivel - 1) = "PES" & .CodPessoa

                    If lfFuncInat = False Then
                        If iNivel = 1 Then
                            ' Level-1 people attach directly to the root.
                            Node = Me.TVChefias.Nodes.Add("Root",
                                             MSComctlLib.TreeRelationshipConstants.tvwChild,
                                            "PES" & .CodPessoa,
                                            .Matricula & " - " & .NomePessoa & "   " & sTipoPessoa, 0, 0)
                        Else
                            Node = Me.TVChefias.Nodes.Add(ArrSupNIv(iNivel - 2),
                                             MSComctlLib.TreeRelationshipConstants.tvwChild,
                                            "PES" & .CodPessoa,
                                            .Matricula & " - " & .NomePessoa & "   " & sTipoPessoa, 0, 0)
                        End If

                        ' TVChefias_NodeClick reads the person back from the Tag.
                        Node.Tag = .CodPessoa
                        If Trim(.UltSituacao) <> "3" Then
                            Node.Image = 7
                        Else
                            Node.Image = 15
                        End If

                        Node.Expanded = False
                    End If

                    iNivelAnt = .NivelChefia
                    iSupAnt = .CodPessoaSuperv
                    If iNivel = 1 Then
                        ' At level 1, the previous supervisor is reset to 0, so the next level-2
                        ' row is always treated as a new supervisor.
                        iSupAnt = 0
                    End If

                    lCodPessoa = .CodPessoa
                End If

                .LeProximo()
            Loop

        End With

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LocalError:
        ' Error 35603 skips the current row and re-enters the loop at Proximo. Any other error is
        ' reported and loading stops.
        If Err.Number = 35603 Then oEstrChefia.LeProximo() : Resume Proximo

        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Sets self-supervision links to -1, then writes a text summary of active people whose
    ''' supervisor is in situation "3", grouped by supervisor. The summary is shown only when at
    ''' least one such row exists.
    ''' </summary>
    Private Function fVerificaChefiasInativas()

        Dim rst As Recordset = Nothing
        Dim StrSql As String = ""
        Dim gerRes As CRResMgr80.CRGerenciadorResumos = Nothing
        Dim lExisteChefiaInativa As Boolean = False

        Try

            ' Any person recorded as their own supervisor gets -1 as supervisor code.
            StrSql = "UPDATE PESSOA_FUNC SET PFUCODPESSOASUPERV = -1 WHERE PFUCODPESSOA = PFUCODPESSOASUPERV"
            HSIS.BDConexao.Execute(StrSql)

            gerRes = New CRResMgr80.CRGerenciadorResumos
            gerRes.CR_DirTemp = HSIS.DiretorioTemp
            gerRes.CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crEnumRESNomeArquivo_UserName
            gerRes.CR_NomeArquivo = "ChefiasInativas"
            gerRes.CR_NroEstacao = HSIS.NroEstacao
            gerRes.CR_Titulo = "Relação de chefias inativas"
            gerRes.CR_GravaTexto(HSIS.CodEmpresa & " - " & HSIS.NomeEmpresa)
            gerRes.CR_GravaTexto("A lista abaixo apresenta todas chefias inativas e seus subordinados:")
            gerRes.CR_GravaTexto("Arquivo: ChefiasInativas")

            ' Ordering by supervisor keeps each chief's subordinates together, so the loop can
            ' print one header per chief.
            StrSql = "SELECT MTE.*, PFU.*, MTESUP.mteCodEmpresa AS mteCodEmpresaSUP, MTESUP.mteNroFilial AS mteNroFilialSUP, MTESUP.mteNroMatrExterno AS mteNroMatrExternoSUP, MTESUP.mteNomeExtenso AS mteNomeExtensoSUP
                  FROM PESSOA_FUNC PFU INNER JOIN MATRICULA_EXTERNA MTE ON PFU.pfuCodpessoa = MTE.mteCodPessoa
                  LEFT JOIN MATRICULA_EXTERNA MTESUP ON PFU.pfuCodpessoasuperv = MTESUP.mteCodPessoa
                  WHERE MTESUP.mteUltSituacao = '3' AND MTE.mteUltSituacao <> '3' ORDER BY PFU.pfuCodpessoasuperv asc"

            rst = HSIS.BDConexao.Execute(StrSql, , 0)

            ' Starting at 0 makes the first row print a header; after that, a header is printed
            ' whenever the supervisor code changes from the previous row.
            Dim idCodPessoaSuperv As Long = 0

            Do Until rst.EOF

                lExisteChefiaInativa = True

                If idCodPessoaSuperv <> rst.Fields("pfuCodPessoaSuperv").Value Then
                    gerRes.CR_GravaTexto("-------------------------------------------------------------------")
                    gerRes.CR_GravaTexto("Chefia inativa:   Empresa: " & rst.Fields("mteCodEmpresaSUP").Value & VB6VariantMethods.Space6(10) & "Filial: " & VBLibrary.VB6Methods.Format6(rst.Fields("mteNroFilialSUP").Value, "0000", 0, 0) & "    Matrícula: " & VBLibrary.VB6Methods.Format6(rst.Fields("mteNroMatrExternoSUP").Value, "@@@@@@@@@@", 0, 0) & "-" & rst.Fields("mteNomeExtensoSUP").Value)
                    gerRes.CR_GravaTexto("  Subordinados vinculados:")
                End If

                gerRes.CR_GravaTexto("     Empresa: " & rst.Fields("mteCodEmpresa").Value & VB6VariantMethods.Space6(10) & "Filial: " & VBLibrary.VB6Methods.Format6(rst.Fields("mteNroFilial").Value, "0000", 0, 0) & Space(1) & VBLibrary.VB6Methods.Format6(rst.Fields("mteNroMatrExterno").Value, "@@@@@@@@@@", 0, 0) & "-" & rst.Fields("mteNomeExtenso").Value)

                idCodPessoaSuperv = rst.Fields("pfuCodPessoaSuperv").Value

                rst.MoveNext()
            Loop

            If lExisteChefiaInativa Then
                MessageBox.Show("Existem chefias inativas vinculadas no cadastro! Por favor, revisar a estrutura e Estruturar novamente.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                gerRes.CR_ExibeResumo(True)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & vbCrLf & ex.StackTrace, "fVerificaChefiasInativas", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            ' Runs whether or not an error occurred: the recordset is closed and the summary
            ' manager disposed.
            If rst Is Nothing = False Then
                rst.Close()
            End If
            rst = Nothing

            If gerRes Is Nothing = False Then
                gerRes.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Configures picklist PL1 for the given index and opens it. Index 0 lists collaborators, 1
    ''' lists lotações and 2 lists chefia grades. Any other index opens the picklist with the
    ''' settings left over from its last use.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        Dim StrSql As String = ""

        With PL1

            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
            .Indice = Index

            Select Case Index

                Case 0
                    .Tipo = CRPLst80.crEnumTipoPickList.crEnumTipoPickList_MATR_SISGER
                    .Titulo = "Colaboradores"
                    .Campo1 = "mteNroMatrExterno"
                    .Campo2 = "mteNomeExtenso"

                    ' Single quotes in the filter values are doubled before being joined into the
                    ' SQL text.
                    StrSql = "MATRICULA_EXTERNA WHERE mteCodEmpresa='" & Replace(sCodEmp, "'", "''") & "'"
                    If liNroFilial > 0 Then
                        StrSql = StrSql & " AND mteNroFilial=" & liNroFilial
                    End If
                    StrSql = StrSql & " AND mteCodAgrupMatr='" & Replace(lsCodAgrupMatr, "'", "''") & "'"
                    ' Excludes people in situation "3" and candidates.
                    StrSql = StrSql & " AND mteUltSituacao<>'3'"
                    StrSql = StrSql & " AND mteCandidato=0"
                    .Sql = StrSql
                    .MatrInicial = oModObj.CR_fGetMatrInicial(sCodEmp, If(P_InsNumMatr <> 1, liNroFilial, 0), liNroFilial, lsCodAgrupMatr, 0, False)
                    .SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
                    .SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"

                Case 1
                    .Tipo = CRPLst80.crEnumTipoPickList.crEnumTipoPickList_LOT_SISGER
                    .Titulo = "Lotações"
                    .Campo1 = "lotCodLotacao"
                    .Campo2 = "lotDenominacao"
                    .Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado =0"
                    .SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
                    .SqlOrdCod = "ORDER BY lotCodLotacao ASC"

                Case 2
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crEnumTipoPickList_CHEFIA_SISGER
                    PL1.Titulo = "Graus de Chefia"
                    PL1.Sql = "GRCHEFIA"

                Case Else

            End Select

            .Ativa()

        End With

    End Sub


    Private Sub cmdHistorico_Click() Handles cmdHistorico.Click

        ' Prefixes the code with "0"; for example, 123 becomes "0123".
        f77HistChefias.CodPessoa = CStr(0) & lCodPessoa
        f77HistChefias.Exibe()

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo LocalError

        Select Case button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' Inclusion opens the subordinates form with person 0, while editing passes the
                ' selected person. Only inclusion checks a privilege.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRPRIV_INCLUI, 0) = False Then
                    Exit Sub
                End If

                f77SubordinadosNew.Inclusao = True
                f77SubordinadosNew.CodPessoa = 0
                f77SubordinadosNew.Exibe()

            Case "EDITA"
                f77SubordinadosNew.Inclusao = False
                f77SubordinadosNew.CodPessoa = CStr(0) & lCodPessoa
                f77SubordinadosNew.Exibe()

            Case "EXCLUI"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRPRIV_EXCLUI, 0) = False Then
                    Exit Sub
                End If

                ' Deletion goes ahead only if the user answers Yes.
                If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oChefias
                    .CodPessoa = lCodPessoa
                    .CodEmpresaChefia = HSIS.CodEmpresa
                    .Exclui(liModoInclui)
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Cad. Chefias/Exclui/Lot.:" & sCodLotac)
                        ' After a successful deletion, it audits the action and triggers the
                        ' Cancel button.
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btCancela)
                    End If
                End With

                ' Set even when deletion fails, so closing the form then requires a new
                ' structuring.
                bModific = True

            Case "SALVA"

            Case "CANCELA"
                ' Cancel clears the panel and reloads the whole tree.
                sLimpaTela()

                sCarregaChefias()

            Case "IMPRIME"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRPRIV_IMPRIME, 0) = False Then
                    Exit Sub
                End If


                With P_CAD.P_chf
                    ' Takes the branch number before the "-" in text such as "12 - Name", filled
                    ' by TVChefias_NodeClick, giving "012".
                    .NroFilial = CStr(0) & Trim(Strings.Left(Me.txNroFilial.Text, InStr(Me.txNroFilial.Text, "-") - 1))
                    .CodLotacao = sCodLotac
                End With

                f77CadChefiaImp.Show(0, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()

        End Select

Saida:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

LocalError:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Operação", 0)
        Resume Saida
    End Sub

    ''' <summary>
    ''' Runs on every activation, but reloads only when AlterouEstrutura has been set.
    ''' </summary>
    Private Sub CarregaTela()
        'Sub  para carregar a tela ao habilitá-la. Qualquer alteração que seja feita
        'na ficha do funcionário deverá ser repassada para as telas abaixo

        If bAlterouEstrutura Then
            Me.TVChefias.Nodes.Clear
            VB6Methods.DoEvents6()
            Call sCarregaChefias()
        End If

    End Sub

    ''' <summary>
    ''' Estruturação Hierárquica: rebuilds the structure row of each collaborator of the company (of
    ''' every company when "Estrutura Todas Empresas" is checked) from the supervisors in PESSOA_FUNC
    ''' and reloads the tree. The form may then be closed again.
    ''' </summary>
    Private Sub cmdEstrutHierarq_Click()
        Dim oCmd As New ADODB.Command
        Dim rst As Recordset = Nothing

        On Error GoTo LocalError

        ' Structuring requires the alteration privilege.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crAlteracao, 0) = False Then
            Exit Sub
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        oCmd.ActiveConnection = HSIS.BDConexao
        oCmd.CommandText = "SELECT DISTINCT pfuCodPessoa FROM PESSOA_FUNC INNER JOIN MATRICULA_EXTERNA ON mteCodPessoa = pfuCodPessoa WHERE mteCandidato = 0"
        ' When "all companies" is unchecked, the query is limited to the current company through a
        ' positional ADO parameter.
        If chkEstrutBase.Value = VBRUN.CheckBoxConstants.vbUnchecked Then
            oCmd.CommandText = oCmd.CommandText & " AND mteCodEmpresa = ?"
            oCmd.Parameters.Append(oCmd.CreateParameter("e", ADODB.DataTypeEnum.adVarChar, , , HSIS.CodEmpresa))
        End If
        oCmd.CommandText = oCmd.CommandText & " ORDER BY pfuCodPessoa"
        rst = oCmd.Execute()

        Do Until rst.EOF
            ' Stops at the first person whose rebuild fails, skipping the audit, the bModific
            ' reset and the reload.
            If Not fAjustaEstruChefia(CInt(rst.Fields("pfuCodPessoa").Value)) Then GoTo Saida
            rst.MoveNext()
        Loop
        rst.Close()

        oAudit.CR_Registra("Cad. Chefias/Estruturação Hierárquica")
        ' Clearing this lets the form close again.
        bModific = False
        sCarregaChefias()
        VB6Methods.MsgBox6("Estruturação Hierárquica concluída!", MsgBoxStyle.Information, "Aviso")

Saida:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LocalError:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Estruturação Hierárquica", 0)
        Resume Saida
    End Sub

    Private Sub Form_Activate() Handles MyBase.Activate
        Call CarregaTela()
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon

        Me.Top = 45
        Me.Left = 45

        'Verifica privilegios do usuario
        lsUsrPrivInd = P_CAD.P_Priv.CadChefias

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        ' Same toolbar state as when the root node is selected.
        CRTBAR1.CR_SetBarra("1222202")

        'class chefia sem transação
        With oChefias
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oEstrChefia
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        'Permite apenas um padrao de acesso para realizar a estruturação Hierarquica
        If oSegMgr.CR_Restricao = 0 Then
            chkEstrutBase.Enabled = True
        Else
            chkEstrutBase.Enabled = False
        End If

        ' Without ESTRUTURA_CHEFIAS the structuring frame is hidden, and Form_QueryUnload never
        ' blocks closing.
        bExisteEstrChefia = oModObj.CR_f77ExisteColunaTabela("ESTRUTURA_CHEFIAS", "*")
        If Not bExisteEstrChefia Then
            Me.frEstrHierarquica.Visible = False
        End If

        ' Runs on every load, so the self-supervision reset is applied to PESSOA_FUNC each time
        ' the form opens.
        If Not fVerificaChefiasInativas() Then Exit Sub

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If bExisteEstrChefia Then
            If bModific Then
                VB6Methods.MsgBox6("Houve alterações nos registros. É obrigatória a execução da Estruturação Hierárquica!", MsgBoxStyle.Information, "Aviso")
                ' A nonzero Cancel keeps the form open until a structuring clears bModific.
                Cancel = -1
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Selecting the root resets the toolbar and clears the panel. Selecting a person loads their
    ''' company, branch, lotação and type, and stores the person for the toolbar actions. With On
    ''' Error Resume Next, a failed lookup leaves the remaining fields filled as far as they got.
    ''' </summary>
    Private Sub TVChefias_NodeClick(ByVal Node As VB6Node) Handles TVChefias.NodeClick

        On Error Resume Next

        If lfOptVisualiza = 1 Then
            Exit Sub
        End If

        If Node.Parent Is Nothing Then
            'Selecionou a raiz
            CRTBAR1.CR_SetBarra("1222202")
            sLimpaTela()

            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("1112201")
        ' The Tag holds the person code stored by sCarregaChefias.
        lCodPessoa = Node.Tag

        sEmpResp = oModObj.CR_fGetEmpresaPessoa(lCodPessoa)
        iFilResp = oModObj.CR_fGetFilialPessoa(lCodPessoa)
        sCodLotac = oModObj.CR_fGetCodLotPessoa(lCodPessoa)

        txEmpresa.Text = sEmpResp & " - " & oModObj.CR_fBuscaEmpNome(sEmpResp)
        txNroFilial.Text = CStr(iFilResp) & " - " & oModObj.CR_f77GetNomeFilial(sEmpResp, iFilResp)
        txLotacao.Text = sCodLotac & " - " & oModObj.CR_fGetNomeLotacao(P_EmpLotac, sCodLotac)
        txTipoPessoa.Text = oModObj.CR_fGetTipoPessoa(lCodPessoa)

        ' Only "PES" keys, which every non-root node has, set the edit mode and search mode.
        Select Case Strings.Left(Node.Key, 3)

            Case "PES"
                liModoInclui = 0
                lfChefiaSetada = True
                P_CAD.P_chf.ModoBusca = 1

            Case Else

        End Select
    End Sub



End Class
