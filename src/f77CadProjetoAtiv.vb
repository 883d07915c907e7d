' Maintains the activities of projects. A project picked through the PL1 list fills a tree of its
' activities, and clicking an activity loads it into the edit fields. The toolbar then inserts,
' updates, deletes or prints through the shared oProjAtv record object. The fields sCodProj,
' sCodAtv and sNomeProjeto carry the current keys between the tree click, the toolbar handler and
' smostratela, while lfModoEdicao (0 browse, 1 insert, 2 update) decides what Salva does.
' lfLoading is raised around programmatic field writes so the Change and Click handlers switch to
' edit mode only on user input. A text file can also be imported, either ';'-separated or
' fixed-width, adding or updating activities row by row with a summary shown at the end.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Friend Class f77CadProjetoAtiv
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Activity record object shared by the tree load, the edit fields, save, delete and import;
    ''' each use sets CodProjeto and CodAtividade before calling, so a call in one path replaces the
    ''' keys and set left by another.
    ''' </summary>
    Dim oProjAtv As New o77CadProjetoAtiv
    ''' <summary>
    ''' Project record object used to look up a project's name for the tree nodes and to reject
    ''' imported rows whose project is not found.
    ''' </summary>
    Dim oProjeto As New o77CadProjeto
    ''' <summary>
    ''' Summary built during an import; created at the start of CmdImporta_Click and released at its
    ''' CleanUp and on unload.
    ''' </summary>
    Private oResumo As CRResMgr80.CRGerenciadorResumos
    '
    Private lfLoading As Boolean
    ''' <summary>
    ''' 0 while browsing, 1 while inserting, 2 while updating; passed straight to oProjAtv.Salva.
    ''' The lfLoading flag above keeps programmatic field writes from changing this mode.
    ''' </summary>
    Private lfModoEdicao As Short
    ''' <summary>
    ''' Set by INCLUI, by a click on an activity node and by each imported row; SALVA, EXCLUI and
    ''' smostratela read it as the project key.
    ''' </summary>
    Private sCodProj As String = "" ' Código do projeto
    ''' <summary>
    ''' Empty means no activity is selected, which makes EDITA and EXCLUI do nothing; sVoltaArvore
    ''' empties it again.
    ''' </summary>
    Private sCodAtv As String = "" ' Código da Atividade
    ''' <summary>
    ''' Also left holding the name of the last project added while the tree is built, and
    ''' overwritten from the node tag on a click.
    ''' </summary>
    Private sNomeProjeto As String = "" ' Nome do Projeto
    ''' <summary>
    ''' Filled once in Form_Load and handed to every privilege check in the toolbar handler.
    ''' </summary>
    Private lsUsrPrivInd As String = "" ' Privilegio do Usuario

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' Toolbar clicks reach CRTBAR1_Clicado only through this handler, since that method has no
        ' Handles clause.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' The toolbar of the activities (hooked in New). INCLUI opens a new activity of the project picked
    ''' in txProjeto, EDITA the activity clicked in the tree; SALVA writes it through oProjAtv
    ''' (lfModoEdicao 1 inserts, 2 updates), EXCLUI deletes the activity clicked, CANCELA rebuilds the
    ''' tree; IMPRIME opens f77CadProjAtivImprime (P_CodProjAtividade holds the project clicked).
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)

        ' Any error in a toolbar action shows a message and resumes at Sai_Rotina, which restores
        ' the mouse pointer.
        On Error GoTo Trata_Erros

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' INCLUI, EDITA, EXCLUI and IMPRIME each first check the matching privilege
                ' against lsUsrPrivInd and silently return when it is refused; SALVA and CANCELA
                ' have no such check.
                If Not CR77Lib.CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivIncluir, 0) Then Exit Sub
                ' A new activity belongs to the project picked above the tree.
                If Trim(Me.txProjeto.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                    Me.cmdPLst.SetFocus()
                    Exit Sub
                End If
                ' The fields are cleared before the project key and name are written, with
                ' lfLoading raised across the writes that follow so they count as programmatic.
                Me.sLimpaTela()
                Me.lfLoading = True
                sCodProj = Trim(Me.txProjeto.Text)
                sCodAtv = ""
                sNomeProjeto = Me.lblProjeto.Caption
                Me.txCodProjeto.Text = sCodProj
                Me.txDenominacao.Text = sNomeProjeto
                Me.lfLoading = False
                ' Only the activity fields are opened for input; the project list button stays
                ' locked until the insert is saved or cancelled.
                Me.frUnidade.Enabled = True
                Me.TxCodAtividade.Enabled = True
                Me.TxDenominacaoAtv.Enabled = True
                Me.chkDesabilitada.Enabled = True
                Me.cmdPLst.Enabled = False
                ' Mode 1 makes SALVA insert, and the change handlers leave it at 1 while the user
                ' types.
                Me.lfModoEdicao = 1
                Me.CRTBAR1.CR_SetBarra("2222101")
                Me.TxCodAtividade.SetFocus()

            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) Then Exit Sub
                ' Needs an activity picked in the tree; with none, the button does nothing.
                If sCodAtv = "" Then Exit Sub
                ' The activity code is the key of the row being edited.
                Me.TxCodAtividade.Enabled = False
                Me.TxDenominacaoAtv.Enabled = True
                Me.chkDesabilitada.Enabled = True
                ' Mode 2 makes SALVA update the record with the activity code shown.
                Me.lfModoEdicao = 2
                Me.sSetBotoesEdit(True)
                Me.cmdPLst.Enabled = False
                Me.TxDenominacaoAtv.SetFocus()

            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub
                If sCodAtv = "" Then Exit Sub
                ' Only a Yes answer to the confirmation deletes; on a non-zero Retorno the fields
                ' stay as they were and nothing is audited.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                    With Me.oProjAtv
                        ' Uses the keys held from the node click, not the text fields.
                        .CodProjeto = sCodProj
                        .CodAtividade = sCodAtv
                        .Exclui()
                        If .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Cad. Atividade de Projetos/Exclui: " & sCodAtv)
                            Me.sVoltaArvore()
                        End If
                    End With
                End If

            Case "SALVA"
                ' Both the code and the description must be non-blank after trimming; the first
                ' empty one gets the focus and nothing is written.
                If Trim(Me.TxCodAtividade.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                    Me.TxCodAtividade.SetFocus()
                    Exit Sub
                End If
                If Trim(Me.TxDenominacaoAtv.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                    Me.TxDenominacaoAtv.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With Me.oProjAtv
                    ' The project key comes from sCodProj, set by INCLUI or the node click, while
                    ' the activity code is taken from the field.
                    .CodProjeto = sCodProj
                    .CodAtividade = Trim(Me.TxCodAtividade.Text)
                    .Denominacao = Trim(Me.TxDenominacaoAtv.Text)
                    ' A checked box stores Habilitado 1 and an unchecked box 0; smostratela maps
                    ' them back the same way.
                    If Me.chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        .Habilitado = 1
                    Else
                        .Habilitado = 0
                    End If
                    ' Salva needs the key looked up first; it shows 15 (key there) and 45 (key gone) itself.
                    .BuscaChave()
                    .Salva(Me.lfModoEdicao)
                    If .Retorno = 0 Then
                        ' The audit text names Inclui or Edita by the mode, e.g. mode 1 and code
                        ' A1 gives 'Cad. Atividade de Projetos/Inclui: A1'.
                        CR77Lib.oAudit.CR_Registra("Cad. Atividade de Projetos/" & If(Me.lfModoEdicao = 1, "Inclui: ", "Edita: ") & .CodAtividade)
                        ' Only a successful save leaves edit mode; on failure the fields keep the
                        ' user's input for another try.
                        Me.sVoltaArvore()
                    End If
                End With

            Case "CANCELA"
                Me.sVoltaArvore()

            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub
                ' Opened modeless (0); DoEvents lets it paint before the handler returns.
                f77CadProjAtivImprime.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()

        End Select

' Cases that reach the end pass here too, so the hourglass set by EXCLUI or SALVA is reset.
Sai_Rotina:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erros:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_Rotina
    End Sub

    ''' <summary>
    ''' Back to browsing: the fields cleared and locked, the tree of the picked project rebuilt.
    ''' </summary>
    Private Sub sVoltaArvore()
        ' Resetting the mode and the selected activity first makes EDITA and EXCLUI inert until
        ' another node is clicked.
        Me.lfModoEdicao = 0
        sCodAtv = ""
        Me.sLimpaTela()
        Me.TxCodAtividade.Enabled = False
        Me.TxDenominacaoAtv.Enabled = False
        Me.chkDesabilitada.Enabled = False
        Me.cmdPLst.Enabled = True
        ' Rebuilds the tree for the project still shown in txProjeto, so a saved or deleted
        ' activity appears in or vanishes from it.
        Me.sCarregaUnidades()
        ' Same button pattern that Form_Load sets, the browsing state.
        Me.CRTBAR1.CR_SetBarra("1222201")
    End Sub

    ''' <summary>
    ''' Rebuilds TWAtividade from scratch: a root node, one node per distinct project code met in
    ''' the rows read through oProjAtv, and one child per non-empty activity code under its
    ''' project's node. Node keys are 'F'+project and 'F'+project+'L'+activity, and each activity
    ''' node's Tag packs '@'+activity+'#'+project+'%'+project name for TWAtividade_NodeClick to
    ''' unpack.
    ''' </summary>
    Private Sub sCarregaUnidades()
        Dim liNivel As Short 'Nível do nó
        Dim nodx As VBLibrary.VB6Node
        '
        Dim lskeyfor As String = ""
        Dim lsKeyset As String = ""
        Dim lsKeyUlt As String = ""
        'Verifica erro de execução
        On Error GoTo TrataErro
        'Define ponteiro do mouse como Aguarde
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        'Atualiza a TreeView da Tela de Setores
        With Me.TWAtividade
            ' Clearing first is what lets this run again after every save, delete, cancel or
            ' project pick without duplicate node keys.
            .Nodes.Clear()
            '
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = My.Forms.MDICadastros.ImageList1 ' Atribui ImageList
            '
            'Monta o nó principal
            nodx = .Nodes.Add(Nothing, 2, "Root", "Cadastro de Atividades dos Projetos", 0, 0)
            nodx.Image = 14
            nodx.Expanded = True
        End With
        '
        'Monta a arvore
        With Me.oProjAtv
            'Inicializa Monta Set
            .TotalSet = True
            ' MontaSet opens the rows for the picked project with TotalSet True; the loop walks
            ' them with LeProximo until Retorno is non-zero.
            .CodProjeto = Me.txProjeto.Text
            .MontaSet()
            ' The first row's project code is compared with this seed, so a project node is made
            ' for it unless that code is '0'.
            lsKeyUlt = "0"
            '
            Do While .Retorno = 0
                'verifica se deve adicionar uma nova Filha
                If .CodProjeto <> lsKeyUlt Then
                    'Se adiciono nova filha carrega os dados da filha
                    oProjeto.CodProjeto = .CodProjeto
                    ' The project's name is read through oProjeto; a project not found leaves its
                    ' node labelled with the code and ' - ' only, e.g. 'P10 - '.
                    oProjeto.BuscaChave()
                    If oProjeto.Retorno = 0 Then
                        oProjeto.TotalSet = False
                        oProjeto.MontaSet()
                        sNomeProjeto = oProjeto.Denominacao
                    Else
                        sNomeProjeto = ""
                    End If
                    ' A project node is added whenever the code differs from the previous row's,
                    ' so rows of one project must arrive together to share one node.
                    nodx = Me.TWAtividade.Nodes.Add("Root", 4, "F" & .CodProjeto, .CodProjeto & " - " & sNomeProjeto, 0, 0)
                    nodx.Tag = "F" & .CodProjeto
                    nodx.Image = 6
                    nodx.Expanded = True
                    '
                    lsKeyUlt = .CodProjeto
                End If
                '
                If .CodAtividade <> "" Then
                    ' Rows with an empty activity code add only their project node. Example:
                    ' project P10, activity A1, project name Obra gives key 'FP10LA1', label 'A1 -
                    ' ' plus the trimmed description, and Tag '@A1#P10%Obra'.
                    lskeyfor = "F" & .CodProjeto
                    lsKeyset = lskeyfor & "L" & .CodAtividade
                    nodx = Me.TWAtividade.Nodes.Add(lskeyfor, 4, lsKeyset, .CodAtividade & " - " & Trim$(.Denominacao), 0, 0)
                    nodx.Tag = "@" & .CodAtividade & "#" & .CodProjeto & "%" & sNomeProjeto
                    nodx.Image = 7
                    nodx.Expanded = True
                End If
                '
                .LeProximo()
            Loop
        End With
        'Seta foco no primeiro nó da Treeview
        If Me.TWAtividade.Nodes.Count > 1 Then
            ' Index 1 is the root; it is selected only when the tree holds more than the root.
            Me.TWAtividade.SelectedItem = Me.TWAtividade.Nodes(1)
        End If
        ' Focus is skipped while lfLoading is raised.
        If Not lfLoading Then
            Me.TWAtividade.SetFocus()
        End If
        'Seta ponteiro do mouse
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        'Rotina de Erro
TrataErro:
        ' A return of 5 resumes at the statement after the failing one; any other value ends the
        ' rebuild with the tree as far as it got.
        liNivel = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If liNivel = 5 Then
            'Trap Error
            Resume Next
        End If
        'Seta ponteiro do mouse
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' True is the edit state with Salva and Cancela on and Altera off, False the reverse; Exclui
    ''' is left as it is either way.
    ''' </summary>
    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)
        'Se Modo TRUE ENTAO Edição
        If pModo Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbSalva, CRToolBar80.crEnumTBBotaoStatus.crtbBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbCancela, CRToolBar80.crEnumTBBotaoStatus.crtbBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbAltera, CRToolBar80.crEnumTBBotaoStatus.crtbBotaoDesabilitado)
            'Senão Apenas Visualização
        Else
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbSalva, CRToolBar80.crEnumTBBotaoStatus.crtbBotaoDesabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbCancela, CRToolBar80.crEnumTBBotaoStatus.crtbBotaoDesabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbAltera, CRToolBar80.crEnumTBBotaoStatus.crtbBotaoHabilitado)
        End If
    End Sub

    ''' <summary>
    ''' Clears every edit field under lfLoading so the change handlers ignore it, and disables
    ''' Exclui, which smostratela re-enables only after a record loads. lfLoading is dropped to
    ''' False on exit even if a caller had raised it.
    ''' </summary>
    Private Sub sLimpaTela()
        Me.lfLoading = True
        Me.txCodProjeto.Text = ""
        Me.txDenominacao.Text = ""
        Me.TxCodAtividade.Text = ""
        Me.TxDenominacaoAtv.Text = ""
        Me.chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbExclui, CRToolBar80.crEnumTBBotaoStatus.crtbBotaoDesabilitado)
        Me.lfLoading = False
    End Sub

    ''' <summary>
    ''' Toggling the box by hand enters update mode unless an insert is under way, and locks the
    ''' project list until save or cancel.
    ''' </summary>
    Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click
        If Not lfLoading Then
            If Me.lfModoEdicao <> 1 Then
                Me.lfModoEdicao = 2
            End If
            'Habilita botões do TOOLBAR
            Me.sSetBotoesEdit(True)
            Me.cmdPLst.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick the import file; the chosen path is stored upper-cased in TxCaminho,
    ''' which CmdImporta_Click reads.
    ''' </summary>
    Private Sub CmdBusca_Click() Handles CmdBusca.Click
        On Error GoTo TrataErro
        With CR77LibConfig.oCmdDialog
            'Trata erro para o botão de cancelar
            .CancelError = True
            'Abre tela de seleção de arquivos
            .DialogTitle = "Selecione o arquivo de origem"
            .Filter = "*.TXT | *.TXT"
            .InitDir = CR77LibLogin.HSIS.DiretorioTemp
            ' Action 1 shows the Open dialog; with CancelError set, Cancel raises error 32755
            ' instead of returning an empty name.
            .Action = 1
            'Grava caminho do arquivo selecionado
            Me.TxCaminho.Text = UCase(.FileName)
        End With
Sair:
        Exit Sub
TrataErro:
        If Err.Number = 32755 Then
            'Cancel Pressed
            Resume Sair
        End If
        'Executa tratamento de erros
        Dim liRetorno As Short
        ' Any other error goes to the shared handler; a return of 5 resumes at the next statement,
        ' otherwise the routine exits.
        liRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Sub: CmdBusca_Click")

        If liRetorno = 5 Then
            'TRAP ERROR Setado pelo Desenvolvedor da Aplicação
            Resume Next
        End If
        Resume Sair
    End Sub

    ''' <summary>
    ''' Imports activities from the text file named in TxCaminho in two passes: the first only
    ''' counts lines for the progress bar, the second parses each line and inserts or updates the
    ''' activity through oProjAtv. Each outcome is written to oResumo, which is shown at the end.
    ''' sCodProj and sCodAtv are overwritten by every row, so the form afterwards shows the last
    ''' row's activity before the Cancela button is pressed.
    ''' </summary>
    Private Sub CmdImporta_Click() Handles CmdImporta.Click
        On Error GoTo HandleException
        ' Define variáveis
        Dim lsTexto As String = ""
        Dim lsDenAtvLong As String = ""
        Dim liArqNrol As Short
        Dim liCont As Integer
        Dim lfPo As Single
        Dim liRec As Integer
        Dim liOK As Short
        Dim ooStream As StreamReader

        'verifica campo vazio
        If Trim$(Me.TxCaminho.Text) = "" Then
            'verifica se o caminho do resumo foi informado
            CR77Lib.oErr.CR_Msg(11, vbInformation, "Crítica")
            'SetFoco
            Me.TxCaminho.SetFocus()
            Exit Sub
        End If
        'Inicializa variavéis
        liRec = 0
        liCont = 0
        '
        Me.oResumo = New CRResMgr80.CRGerenciadorResumos
        With Me.oResumo
            .CR_DirTemp = CR77LibLogin.HSIS.DiretorioTemp
            .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crnonISO
            .CR_NomeArquivo = "Import_Atividade_Projeto"
            .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
            .CR_Titulo = "Importação de Atividades dos Projetos"
        End With
        'realiza contagem de registros
        liArqNrol = VBLibrary.VB6FileMethods.FreeFile6(0)
        VBLibrary.VB6FileMethods.FileOpen6(liArqNrol, Me.TxCaminho.Text, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        '
        ' Loop enquanto fim de arquivo não for atingido 
        Do While Not VBLibrary.VB6FileMethods.EOF6(liArqNrol)
            liRec = liRec + 1
            liCont = liCont + 1
            ' During counting the bar value climbs from 1 to 100 and drops back to 0 on the 101st
            ' line, since the real total is not yet known.
            If (liCont > 100) Then
                liCont = 0
            End If
            '
            lsTexto = VBLibrary.VB6FileMethods.FileLineInput6(liArqNrol)

            ' Incrementa gause de desenvolvimento
            liOK = CR77Lib.oProgresso.CR_SetProgresso("Contagem de Registros", liCont * 1)
        Loop
        ' Fecha arquivo
        VBLibrary.VB6FileMethods.FileClose6(liArqNrol)

        Me.oResumo.CR_GravaTexto("Importador das Atividades dos Projetos")
        Me.oResumo.CR_GravaTexto("")

        lfPo = (100 / liRec)

        ' Reset so the second pass numbers lines from 1 in the 'n/total' title; that pass reads
        ' through a StreamReader, since the numbered file was closed after counting.
        liCont = 0

        ' Open the file to read from.
        ooStream = My.Computer.FileSystem.OpenTextFileReader(TxCaminho.Text)

        ' Loop enquanto fim de arquivo não for atingido
        Do While Not ooStream.EndOfStream
            lsTexto = ooStream.ReadLine()

            liCont = liCont + 1
            CR77Lib.oProgresso.CR_iTituloProcesso = "Importando Atividades dos Projetos -> " & CStr(liCont) & "/" & liRec
            liOK = CR77Lib.oProgresso.CR_SetProgresso("", liCont * lfPo)
            '
            '-----------------------------------------------------------------------------
            If (InStr(1, lsTexto, ";") > 0) Then
                ' Any ';' in a line selects the delimited layout, fields taken in order project;
                ' activity; description; flag. A line with fewer than four fields raises an error
                ' that ends the whole import through HandleException; extra fields are ignored.
                Dim Linha_CSV As Integer = 0
                Dim Vetor_CSV() As String
                '  Function Split ( see in http://msdn.microsoft.com/en-us/library/b873y76a(v=vs.90).aspx 
                Vetor_CSV = lsTexto.Split(";")
                '
                sCodProj = Vetor_CSV(Linha_CSV)
                Linha_CSV += 1

                sCodAtv = Vetor_CSV(Linha_CSV)
                Linha_CSV += 1

                lsDenAtvLong = Vetor_CSV(Linha_CSV)
                Linha_CSV += 1

                ' The flag is converted implicitly to the Short liOK, so a non-numeric or empty
                ' flag in either layout raises an error that ends the import.
                liOK = Vetor_CSV(Linha_CSV)
                Linha_CSV += 1
            Else
                ' Separa campos do arquivo
                sCodProj = Trim$(Mid$(lsTexto, 1, 17))
                ' Lines without ';' are read as fixed columns: 1-17 project, 18-34 activity,
                ' 35-104 description and 105 the flag, each trimmed.
                sCodAtv = Trim$(Mid$(lsTexto, 18, 17))
                lsDenAtvLong = Trim$(Mid$(lsTexto, 35, 70))
                liOK = Trim$(Mid$(lsTexto, 105, 1))
            End If
            'Busca projeto
            Me.oProjeto.CodProjeto = sCodProj
            ' BuscaChave's Boolean result decides; a row whose project is not found is logged and
            ' skipped without touching activities.
            If Not Me.oProjeto.BuscaChave Then
                Me.oResumo.CR_GravaTexto("Projeto " & sCodProj & " não cadastrado, Atividade não importada : " & sCodAtv)
                Continue Do
            End If
            '

            'Inicializa instância de o77CadProjetoAtiv
            With Me.oProjAtv
                .CodProjeto = sCodProj
                .CodAtividade = sCodAtv
                .Denominacao = lsDenAtvLong
                .Habilitado = liOK

                ' Not found means insert with mode 1; found means update with mode 2, asked row by
                ' row when ChkSubstitui is checked and done without asking when it is not.
                If Not .BuscaChave Then
                    .Salva(1)
                    Me.oResumo.CR_GravaTexto("Atividade importada : " & sCodAtv)
                Else
                    'Verifica se modo automático
                    '-----------------------------
                    If Me.ChkSubstitui.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        If (VBLibrary.VB6Methods.MsgBox6("A atividade " & sCodAtv & ", do projeto " & sCodProj & " já existe no cadastro, deseja atualiza-lo ? ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "AVISO") = MsgBoxResult.Yes) Then
                            'Atualiza os dados
                            .Salva(2)
                            Me.oResumo.CR_GravaTexto("Atividade Atualizada (Confirmado pelo usuário): " & sCodAtv)
                        Else
                            Me.oResumo.CR_GravaTexto("Atividade Não Atualizada (Confirmado pelo usuário): " & sCodAtv)
                            ' A declined row skips the audit below as well.
                            Continue Do
                        End If
                    Else
                        'Atualiza os dados
                        '-----------------------------
                        .Salva(2)
                        Me.oResumo.CR_GravaTexto("Atividade Atualizada : " & sCodAtv)
                    End If
                End If
                'Registra operacao de INCLUSÃO/ALTERAÇÃO
                If .Retorno = 0 Then
                    ' Inserts and updates are both audited with 'Edita:' when Retorno, set by the
                    ' Salva just called, is 0.
                    CR77Lib.oAudit.CR_Registra("Cad. Atividade de Projetos/Edita: " & sCodAtv)
                End If
            End With
        Loop
        ' Fecha arquivo
        ooStream.Close()
        VBLibrary.VB6FileMethods.FileClose6(liArqNrol)
        'Emite resumo na tela
        Me.oResumo.CR_ExibeResumo(True)
        '
CleanUp:
        'Destroi objeto de resumo
        Me.oResumo = Nothing
        'Termina Execução do Progresso
        CR77Lib.oProgresso.CR_Termina()
        ' CleanUp runs on success and, via Resume, after an error, so the progress window ends and
        ' the form returns to browsing either way; first the last row's activity is shown, then
        ' Cancela is pressed.
        Me.smostratela()
        Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbCancela)
        'Seta ponteiro do mouse
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Closes the reader if the second pass had opened it; the error is then shown and CleanUp still
' runs.
HandleException:
        ' Fecha arquivo
        If ooStream IsNot Nothing Then ooStream.Close()
        'Exibe mensagem de erro
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Importação", 0)
        Resume CleanUp
    End Sub

    ''' <summary>
    ''' Opens the project pick list over the PROJETO table, returning code and name; the choice
    ''' arrives in PL1_Change, which resets the pointer set here.
    ''' </summary>
    Private Sub cmdPLst_Click() Handles cmdPLst.Click
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        'Define parâmetros de listagem 
        With Me.PL1
            'Seta banco de dados SYBASE,ORACLE,MSSQLSERVER
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            'seta conex
            .DBConexao = CR77LibLogin.HSIS.BDConexao
            'Seta tipo do retorno 0=CODIGO(1 CAMPO),1=ALFA(2 CAMPOS),2=BOTH(3 CAMPOS: 2 TAMP 1 LIST BOX)
            .Tipo = CRPLst80.crEnumTipoPickList.crtbCodigo
            'Seta titulo da tela
            .Titulo = "Projetos"
            'Seta campos da tabela
            .Campo1 = "prjCodProjeto"
            .Campo2 = "prjDenominacao"
            'seta sql
            .Sql = "PROJETO"
            .SqlOrdCod = "ORDER BY prjCodProjeto ASC"
            .SqlOrdAlfa = "ORDER BY prjDenominacao ASC"
            '
            .Ativa()
        End With

    End Sub

    ''' <summary>
    ''' Places the form, sets up the toolbar, reads the user's privilege and gives both record
    ''' objects the login's connection and database class before any tree or record is read. All
    ''' edit fields start empty and locked until a project is picked and then an activity clicked or
    ''' INCLUI pressed.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        'Configura Help Contextual
        CR77Lib.setaHelpContextID(Me)
        '
        Me.Icon = CR77LibView.FMDI.Icon
        '
        Me.Top = 45
        Me.Left = 45
        '
        'Seta general toolbar caption
        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        'Seta Barra
        Me.CRTBAR1.CR_SetBarra("1222201")

        '####################################################################################################
        '###                """ LOGICA DO PROGRAMA """                                                    ###
        '####################################################################################################
        '
        'Pega privilegio do USUARIO referente a tela
        Me.lsUsrPrivInd = P_CAD.P_Priv.CadProjeto
        'Inicializa instância de o77CadProjetoAtiv
        With Me.oProjAtv
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        'Inicializa instância de o77CadProjeto
        With Me.oProjeto
            ' The project object takes the same connection and class under different property
            ' names.
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        '
        Me.lblProjeto.Caption = ""
        '
        Me.txCodProjeto.Text = ""
        Me.txCodProjeto.Enabled = False
        Me.txDenominacao.Text = ""
        Me.txDenominacao.Enabled = False
        Me.TxCodAtividade.Text = ""
        Me.TxCodAtividade.Enabled = False
        Me.TxDenominacaoAtv.Text = ""
        Me.TxDenominacaoAtv.Enabled = False
        Me.chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        Me.chkDesabilitada.Enabled = False
        'Controla variaveis
        Me.lfLoading = True
        Me.lfModoEdicao = 0
        Me.lfLoading = False
    End Sub


    ''' <summary>
    ''' Loads the activity keyed by sCodProj and sCodAtv into the fields with TotalSet False; the
    ''' project name comes from sNomeProjeto, not from the record. When Retorno is non-zero the
    ''' fields are cleared instead, and On Error Resume Next lets any failing line be skipped.
    ''' </summary>
    Private Sub smostratela()
        On Error Resume Next

        With Me.oProjAtv
            .CodProjeto = sCodProj
            .CodAtividade = sCodAtv
            .TotalSet = False
            .MontaSet()
            '
            If .Retorno = 0 Then
                ' lfLoading keeps the writes below from switching the form into update mode.
                Me.lfLoading = True
                '
                Me.frUnidade.Enabled = True
                '
                'mostra os dados do registro atual da classe no formulário da tela
                Me.txCodProjeto.Text = sCodProj
                Me.txDenominacao.Text = sNomeProjeto
                Me.TxCodAtividade.Text = .CodAtividade
                Me.TxDenominacaoAtv.Text = .Denominacao
                If .Habilitado = 1 Then
                    Me.chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                Else
                    Me.chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                End If

                Me.cmdPLst.Enabled = True
                'Desabilitado para torna-lo read-only
                Me.txCodProjeto.Enabled = False
                'Habilita botão de exclusão do toolbar
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbExclui, CRToolBar80.crEnumTBBotaoStatus.crtbBotaoHabilitado)
                Me.lfLoading = False
            Else
                Me.sLimpaTela()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Releases the import summary if one is still held; errors here are ignored.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        'Escancara variaveis OBJETO
        Me.oResumo = Nothing
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Status False means no project was chosen, and only the pointer set by cmdPLst_Click is
    ''' reset. Otherwise the picked code and name are shown, the fields cleared and the tree rebuilt
    ''' for that project.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = False Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Else
            Me.txProjeto.Text = CStr(Me.PL1.Retorno1)
            Me.lblProjeto.Caption = CStr(Me.PL1.Retorno2)
            Me.sLimpaTela()
            Me.sCarregaUnidades()
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub

    ''' <summary>
    ''' Errors raised inside the pick list are routed to the shared handler and the pointer is
    ''' reset.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        'Seta ponteiro do mouse
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' The node Tag decides: only activity nodes, tagged with a leading '@', load a record, while
    ''' root and project nodes clear and lock the fields. Either way the form returns to browse mode
    ''' with the edit buttons reset.
    ''' </summary>
    Private Sub TWAtividade_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWAtividade.NodeClick
        'Verifica código padrão de erro
        On Error Resume Next
        Me.sLimpaTela()
        'Desliga botões do TOOLBAR
        Me.sSetBotoesEdit(False)
        'Controla variaveis
        Me.lfModoEdicao = 0

        If (Strings.Left(Node.Tag, 1) <> "@") Then
            'DESABILITA CODIGO E DENOMINAÇÃO
            Me.TxCodAtividade.Enabled = False
            Me.TxDenominacaoAtv.Enabled = False
            Me.chkDesabilitada.Enabled = False
            'LIMPA TODOS OS CAMPOS PARA FICAR LIMPO
            Me.sLimpaTela()
            'passa o codigo do projeto
            P_CAD.P_CodProjAtividade = ""
            'inicializa as variaveis
            Me.sSetBotoesEdit(False)
        ElseIf (Strings.Left(Node.Tag, 1) = "@") Then
            Me.TxCodAtividade.Enabled = True
            Me.TxDenominacaoAtv.Enabled = True
            Me.chkDesabilitada.Enabled = True
            'PEGA CODIGO DE ATIVIDADE, CODIGO DE PROJETO, E DENOMINACAO DO PROJETO
            Dim liMeio As Short = InStr(2, CStr(Node.Tag), "#")
            Dim liMeio2 As Short = InStr(2, CStr(Node.Tag), "%")
            sCodAtv = Mid$(CStr(Node.Tag), 2, liMeio - 2)
            sCodProj = Mid$(CStr(Node.Tag), liMeio + 1, liMeio2 - liMeio - 1)
            sNomeProjeto = Mid$(CStr(Node.Tag), liMeio2 + 1)

            'mostra tela
            P_CAD.P_CodProjAtividade = sCodProj
            Me.smostratela()
        End If
    End Sub

    ''' <summary>
    ''' Typing in the code field moves browse mode to update mode but keeps an insert at mode 1,
    ''' then enables Salva and locks the project list; ignored while lfLoading is raised.
    ''' </summary>
    Private Sub TxCodAtividade_Change() Handles TxCodAtividade.Change
        '
        If Not lfLoading Then
            If Me.lfModoEdicao <> 1 Then
                Me.lfModoEdicao = 2
            End If
            'Habilita botões do TOOLBAR
            Me.sSetBotoesEdit(True)
            Me.cmdPLst.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the code field, applied to the description.
    ''' </summary>
    Private Sub TxDenominacaoAtv_Change() Handles TxDenominacaoAtv.Change
        If Not lfLoading Then
            If Me.lfModoEdicao <> 1 Then
                Me.lfModoEdicao = 2
            End If
            'Habilita botões do TOOLBAR
            Me.sSetBotoesEdit(True)
            Me.cmdPLst.Enabled = False
        End If
    End Sub
End Class
