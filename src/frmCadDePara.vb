' Maintains code-mapping records that pair a source code of a chosen mapping type with a
' destination code, stored through oDePara under a key formed as the type name, a dot and the
' code. The type combo selects one of twelve types, and sMontaGrid reloads the grid for whichever
' type the combo shows. Toolbar buttons and grid clicks open tab 1 for inclusion or editing. SALVA
' then rebuilds the key from the combo and form fields, and CANCELA clears the form and returns to
' tab 0. The PL1 picklist fills the code fields through PL1_Change, and FATOR_GRAU records use a
' separate group, skill and level panel whose parts are packed into the key as group@skill#level.
Partial Friend Class frmCadDePara
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Single record object shared by grid loading, edit, delete and save. Each caller resets
    ''' mgaChaveComposta and TotalSet before its MontaSet, Exclui or BuscaChave call.
    ''' </summary>
    Private oDePara As New o77MgaDePara
    ''' <summary>
    ''' Only used in Form_Load as the running ItemData value (1 to 12) attached to each combo entry;
    ''' every Select Case on ItemData depends on that numbering.
    ''' </summary>
    Private iCtlCarac As Short
    ''' <summary>
    ''' Set True by INCLUI and False by EDITA, CANCELA and a grid click.
    ''' </summary>
    Private fInclusao As Boolean
    ''' <summary>
    ''' True only while sLimpaTela clears the form, so the Change and Click handlers ignore the
    ''' programmatic edits.
    ''' </summary>
    Private fLoad As Boolean
    ''' <summary>
    ''' Factor manager opened in Form_Load; PL1_Change queries it in consulta mode for the factor of
    ''' a picked group.
    ''' </summary>
    Private oFator As New CRFatorMgr80.CRGerenciadorFatores
    ''' <summary>
    ''' Skill object bound to the connection in Form_Load and loaded in msfDados_Click with the
    ''' HABILID subject and the level part of a FATOR_GRAU key.
    ''' </summary>
    Private oHabil As New o76Habilidade

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_001, cmdPLst_000})
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_001, cmdPList_000})
        txtCodHumanus = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txtCodHumanus_000})
        MyBase.ObjectIsInitializing = False
    End Sub

''' <summary>
''' Changing the type cancels any edit in progress, and the cancel path rebuilds the grid for the
''' newly chosen type. The type also decides whether the skill panel shows and how long the
''' destination code may be.
''' </summary>
Private Sub cmbTipoDePara_Click() Handles cmbTipoDePara.Click

    ' Skipped while sLimpaTela is resetting controls.
    If fLoad Then Exit Sub
    
    ' Triggers the CANCELA branch of CRTBAR1_Clicado, which clears the form and reloads the grid
    ' from the combo text.
    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBcancela)

    ' ItemData holds the 1 to 12 numbering assigned in Form_Load, so these cases must stay in step
    ' with that list.
    Select Case cmbTipoDePara.ItemData(cmbTipoDePara.ListIndex)
        Case 1 ' "TIPO_PESSOA                       - Tipo de Pessoa"
                frHabilidades.Visible = False
                txtCodDestino.MaxLength = 2
        Case 2 ' "TIPO_RECEBIMENTO                  - Tipo de Recebimento"
                frHabilidades.Visible = False
                txtCodDestino.MaxLength = 2
        Case 3 ' "TIPO_SALARIO                      - Tipo de Salário"
                frHabilidades.Visible = False
                ' A salary type takes a single character, so e.g. typing "12" stops at "1".
                txtCodDestino.MaxLength = 1
        Case 4 ' "TIPO_BENEFICIARIO                 - Tipo de Beneficiário"
                frHabilidades.Visible = False
                txtCodDestino.MaxLength = 2
        Case 5 ' "TIPO_VINCULO                      - Tipo de Vinculo"
                frHabilidades.Visible = False
                txtCodDestino.MaxLength = 2
        Case 6 ' "MUNICIPIO_NASC                    - Município de Nascimento"
                frHabilidades.Visible = False
                txtCodDestino.MaxLength = 5
        Case 7 ' "CODIGO_HORARIO                    - Código de Horário"
                ' Cases 7 to 10 leave MaxLength as the previously chosen type set it.
                frHabilidades.Visible = False
        Case 8 ' "CATEGORIA_SEFIP                   - Categoria do Trabalhador"
                frHabilidades.Visible = False
        Case 9 ' "CODIGO_CARGO                      - Código do Cargo"
                frHabilidades.Visible = False
        Case 10 ' "FATOR_GRAU                       - Identificação do Grau"
                frHabilidades.Visible = True
        Case 11 ' "CENTRO_CUSTO                     - Centro de Custo"
                frHabilidades.Visible = False
                txtCodDestino.MaxLength = 3
        Case 12 ' "LOTACAO                          - Lotação"
                frHabilidades.Visible = False
                txtCodDestino.MaxLength = 3

    End Select

End Sub

''' <summary>
''' PL1 is one picklist shared by every type, so each case sets its Tipo: the characteristic tables
''' of cases 2, 3, 5 and 8 are listed in line, the other tables by their Campo columns.
''' </summary>
Private Sub cmdPlist_Click(ByRef Index As Short)

    Dim cSql As String
    cSql = ""

    ' The pointer is reset to default in PL1_Change or PL1_TrapError once the picklist reports
    ' back.
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

    ' The picklist runs its own queries, so it gets the same connection and database class as the
    ' form.
    PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
    PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
    ' Echoed back as Indice in PL1_Change, where it picks which fields receive the choice.
    PL1.Indice = Index

    Select Case Index
        Case 0
            ' Which table the list shows depends on the mapping type currently selected in the
            ' combo.
            Select Case cmbTipoDePara.ItemData(cmbTipoDePara.ListIndex)
                Case 1 ' "TIPO_PESSOA                       - Tipo de Pessoa"
                    frHabilidades.Visible = False
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.PLTPadrao
                    PL1.Titulo = "Tipo de Pessoa"
                    PL1.Campo1 = "tppCodTipoPessoa"
                    PL1.Campo2 = "tppDenominacao"
                    PL1.Sql = "TIPO_PESSOA"
                    PL1.SqlOrdCod = " ORDER BY tppCodTipoPessoa ASC"
                    PL1.SqlOrdAlfa = " ORDER BY tppDenominacao ASC"
                Case 2 ' "TIPO_RECEBIMENTO                  - Tipo de Recebimento"
                    frHabilidades.Visible = False
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crListEmLinha
                    PL1.Sql = "CODRECEB"
                    PL1.Titulo = "Códigos de Recebimento"
                Case 3 ' "TIPO_SALARIO                      - Tipo de Salário"
                    frHabilidades.Visible = False
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crListEmLinha
                    PL1.Sql = "TIPOSAL"
                    PL1.Titulo = "Tipos de Salário"
                Case 4 ' "TIPO_BENEFICIARIO                 - Tipo de Beneficiário"
                    frHabilidades.Visible = False
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.PLTPadrao
                    PL1.Titulo = "Tipos de Dependente"
                    PL1.Campo1 = "tdpTipoDepend"
                    PL1.Campo2 = "tdpDescTpDepend"
                    PL1.Sql = "TIPO_DEPEND"
                    PL1.SqlOrdCod = "ORDER BY tdpTipoDepend ASC"
                    PL1.SqlOrdAlfa = "ORDER BY tdpDescTpDepend ASC"
                Case 5 ' "TIPO_VINCULO                      - Tipo de Vinculo"
                    frHabilidades.Visible = False
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crListEmLinha
                    PL1.Sql = "VINCRAIS"
                    PL1.Titulo = "Tipos de Vínculo"
                Case 6 ' "MUNICIPIO_NASC                    - Município de Nascimento"
                    frHabilidades.Visible = False
                    ' Three columns are returned so PL1_Change can take the municipality number
                    ' from the third (Retorno3) and the locality name from the second.
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.PLTPadrao
                    PL1.Titulo = "Municípios"
                    PL1.TituloCol1 = "Estado"
                    PL1.TituloCol2 = "Denominação"
                    PL1.TituloCol3 = "Cód.Municipio"
                    cSql = "CAD_END_LOCALIDADE"
                    PL1.Sql = cSql
                    PL1.Campo1 = "UFE_SG"
                    PL1.Campo2 = "LOC_NO"
                    PL1.Campo3 = "MUN_NU"
                    PL1.SqlOrdAlfa = "ORDER BY UFE_SG, LOC_NO ASC"
                Case 7 ' "CODIGO_HORARIO                    - Código de Horário"
                    frHabilidades.Visible = False
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.PLTPadrao
                    PL1.Titulo = "Horários"
                    PL1.TituloCol1 = "Cód.Horário"
                    PL1.TituloCol2 = "Descrição"
                    PL1.TituloCol3 = "Cód.Grupo"
                    PL1.TituloCol4 = "Descrição"
                    PL1.Campo1 = "RH.CodHorario"
                    PL1.Campo2 = "RH.Descricao "
                    PL1.Campo3 = "RG.CodGrupo"
                    PL1.Campo4 = "RG.Descricao"
                    ' The joined tables share company and group; the Habilitado filter keeps rows
                    ' where the flag is 0 or null.
                    cSql = "RGL_HORARIO RH, RGL_GRUPO_HORARIO RG WHERE RH.CodEmpresa = RG.CodEmpresa"
                    cSql = cSql & " AND RH.CodGrupo=RG.CodGrupo"
                    cSql = cSql & " AND (Habilitado = 0 OR Habilitado Is Null)"
                    PL1.Sql = cSql
                    PL1.SqlOrdCod = "ORDER BY RG.CodGrupo ASC, RH.CodHorario ASC"
                    PL1.SqlOrdAlfa = "RG.CodGrupo ASC, RH.Descricao ASC"
                Case 8 ' "CATEGORIA_SEFIP                   - Categoria do Trabalhador"
                    frHabilidades.Visible = False
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crListEmLinha
                    PL1.Sql = "CATEGTRA"
                    PL1.Titulo = "Categoria do Trabalhador"
                Case 9 ' "CODIGO_CARGO                      - Código do Cargo"
                    frHabilidades.Visible = False
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.PLTPadrao
                    PL1.Titulo = "Cargos"
                    PL1.Campo1 = "C.CodCargo"
                    PL1.Campo2 = "C.Denominacao"
                    ' The company code is embedded as a literal with single quotes doubled, so a
                    ' quote inside the code stays within the string.
                    cSql = "CES_CARGO C WHERE C.CodEmpresa='" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "' AND C.Habilitado=0"
                    PL1.Sql = cSql
                    PL1.SqlOrdCod = "ORDER BY C.CodCargo ASC "
                    PL1.SqlOrdAlfa = "C.Denominacao ASC"
                ' Only shows the skill panel; PL1 keeps whatever settings it last had before Ativa
                ' runs.
                Case 10 ' "FATOR_GRAU                       - Identificação do Grau"
                    frHabilidades.Visible = True
                Case 11 ' "CENTRO_CUSTO                     - Centro de Custo"
                    frHabilidades.Visible = False
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.PLTPadrao
                    PL1.Titulo = "Centro de Custo"
                    PL1.Campo1 = "ccuCodCentroCusto"
                    PL1.Campo2 = "ccuDenominacao"
                    ' Same quote doubling as the cargo case, applied to the cost-center company.
                    PL1.Sql = "CENTRO_CUSTO WHERE ccuCodEmpresa='" & Replace(CR77Lib.P_EmpCCusto, "'", "''") & "'"
                    PL1.SqlOrdCod = "ORDER BY ccuCodCentroCusto ASC"
                    PL1.SqlOrdAlfa = "ORDER BY ccuDenominacao ASC"
                Case 12 ' "LOTACAO                          - Lotação"
                    frHabilidades.Visible = False
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.PLTPadrao
                    PL1.Titulo = "Lotações"
                    PL1.Campo1 = "lotCodLotacao"
                    PL1.Campo2 = "lotDenominacao"
                    ' Restricts to lotation type 0 with the enabled flag at 0 for the lotation
                    ' company.
                    cSql = "LOTACAO WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "' AND lotTipoLotacao = 0 AND lotHabilitado=0"
                    PL1.Sql = cSql
                    PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                    PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            End Select
        Case 1
    End Select

    ' Opens the list; the choice arrives asynchronously through PL1_Change or an error through
    ' PL1_TrapError.
    PL1.Ativa()

End Sub

''' <summary>
''' Dispatches on the toolbar button key. Include and edit open tab 1, delete and save act through
''' oDePara, and cancel returns to the grid, each setting its own toolbar pattern through
''' CR_SetBarra.
''' </summary>
Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
' Errors go to the handler at the end, which either resumes at the next statement or jumps to the
' pointer reset.
On Error GoTo CRTBAR1_Clicado_Error
    Select Case button.Key
        Case "SAI"           ' ********************************************************************************************** SAI
            ' Closing the form fires Form_Unload, which releases oDePara.
            VBLibrary.VB6Methods.Unload6(Me)
            Exit Sub
        Case "INCLUI"        ' ********************************************************************************************** INCLUI
            ' The combo is locked so the type cannot change while a record is being entered.
            fInclusao = True

            SSTab1.Tab = 1
            SSTab1.TabEnabled(1) = True
            SSTab1.TabCaption(1) = "Inclusão"

            CRTBAR1.CR_SetBarra("222110000")

            cmbTipoDePara.Enabled = False
            cmdPList.Item(0).Enabled = True
            cmdPList.Item(0).SetFocus()

            fraLotacao.Visible = False

        Case "EXCLUI"        ' ********************************************************************************************** EXCLUI
            ' Declining the confirmation cancels the action, which also resets the screen and
            ' grid.
            If VBLibrary.VB6Methods.MsgBox6("Deseja realmente excluir este registro?", vbQuestion + vbYesNo, "Atenção") = MsgBoxResult.No Then
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBcancela)
                Exit Sub
            End If

            ' The key is rebuilt from the grid row last clicked: column 1 holds the type name and
            ' column 0 the code, giving e.g. "TIPO_PESSOA.F" for the stored record.
            With oDePara
                .mgaChaveComposta = ""
                msfDados.Col = 1
                .mgaChaveComposta = msfDados.Text
                msfDados.Col = 0
                .mgaChaveComposta = (.mgaChaveComposta & "." & msfDados.Text)
                ' TotalSet False targets the single record named by the key rather than the whole
                ' type.
                .TotalSet = False
                .Exclui()
                ' Retorno 0 means the delete went through; only then is the form reset and the
                ' grid reloaded with TotalSet back to True.
                If .Retorno = 0 Then
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBcancela)
                    .TotalSet = True
                    sMontaGrid(msfDados)
                End If
            End With

        Case "EDITA"         ' ********************************************************************************************** EDITA
            ' Same key reconstruction as delete, used to fetch the clicked record before copying
            ' its grid cells into the edit fields.
            fInclusao = False
            SSTab1.Tab = 1
            SSTab1.TabCaption(1) = "Edição"
            SSTab1.TabEnabled(1) = True

            CRTBAR1.CR_SetBarra("221210000")

            cmbTipoDePara.Enabled = False
            fraLotacao.Visible = False
            With oDePara
                .mgaChaveComposta = ""

                msfDados.Col = 1
                .mgaChaveComposta = msfDados.Text
                msfDados.Col = 0
                .mgaChaveComposta = (.mgaChaveComposta & "." & msfDados.Text)
                .TotalSet = False
                .MontaSet()
                ' The fields are filled from the grid row, not from oDePara, so they show what the
                ' grid last displayed.
                If .Retorno = 0 Then
                    msfDados.Col = 0
                    txtCodHumanus(0).Text = msfDados.Text
                    msfDados.Col = 1
                    Me.txtDenHumanus.Text = msfDados.Text
                    msfDados.Col = 2
                    Me.txtCodDestino.Text = msfDados.Text
                End If
            End With

        Case "SALVA"         ' ********************************************************************************************** SALVA
            ' The type name is the combo text before " - " with padding trimmed. txtDenHumanus is
            ' also checked because editing a grid row puts the type name there.
            If ((Trim(Mid(cmbTipoDePara.Text, 1, InStr(1, Me.cmbTipoDePara.Text, " - ") - 1)) = "FATOR_GRAU") Or (Trim(txtDenHumanus.Text) = "FATOR_GRAU")) Then
                ' Both the group and the destination factor code are mandatory; a missing one
                ' shows message 13 and jumps to L14, leaving tab 1 open.
                If Trim(txGrupoFator.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    txGrupoFator.SetFocus()
                    GoTo L14
                End If
                If Trim(txtCodDestFator.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    txtCodDestFator.SetFocus()
                    GoTo L14
                End If
                With oDePara
                    ' Key layout type.group@skill#level, e.g. group "G1", skill "H2", level "N3"
                    ' gives "FATOR_GRAU.G1@H2#N3"; msfDados_Click splits it back by the "@" and
                    ' "#" markers.
                    .mgaChaveComposta = Trim(Mid(cmbTipoDePara.Text, 1, InStr(1, Me.cmbTipoDePara.Text, " - ") - 1)) & "." & Trim(txGrupoFator.Text) & "@" & Trim(Me.txCodHabil.Text) & "#" & Trim(txCodNivel.Text)
                    .mgaPara = txtCodDestFator.Text
                    ' BuscaChave decides the mode passed to Salva: 2 when the key is found, 1
                    ' otherwise.
                    If .BuscaChave Then .Salva(2) Else .Salva(1)
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBcancela)
                    sMontaGrid(msfDados)
                End With
            ElseIf ((Trim(Mid(cmbTipoDePara.Text, 1, InStr(1, Me.cmbTipoDePara.Text, " - ") - 1)) = "LOTACAO") Or (Trim(txtDenHumanus.Text) = "LOTACAO")) Then
                If Trim(txtCodHumanus(0).Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    txtCodHumanus(0).SetFocus()
                    GoTo L14
                End If
                If Trim(txtCodDestino.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    txtCodDestino.SetFocus()
                    GoTo L14
                End If
                With oDePara
                    ' E.g. code "010" with company "E1" gives "LOTACAO.010@E1".
                    .mgaChaveComposta = Trim(Mid(cmbTipoDePara.Text, 1, InStr(1, Me.cmbTipoDePara.Text, " - ") - 1)) & "." & Trim(txtCodHumanus(0).Text) & "@" & CR77Lib.P_EmpLotac
                    .mgaPara = txtCodDestino.Text
                    If .BuscaChave Then .Salva(2) Else .Salva(1)
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBcancela)
                    sMontaGrid(msfDados)
                End With
            ElseIf ((Trim(Mid(cmbTipoDePara.Text, 1, InStr(1, Me.cmbTipoDePara.Text, " - ") - 1)) = "CENTRO_CUSTO") Or (Trim(txtDenHumanus.Text) = "CENTRO_CUSTO")) Then
                If Trim(txtCodHumanus(0).Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    txtCodHumanus(0).SetFocus()
                    GoTo L14
                End If
                If Trim(txtCodDestino.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    txtCodDestino.SetFocus()
                    GoTo L14
                End If
                With oDePara
                    .mgaChaveComposta = Trim(Mid(cmbTipoDePara.Text, 1, InStr(1, Me.cmbTipoDePara.Text, " - ") - 1)) & "." & Trim(txtCodHumanus(0).Text) & "@" & CR77Lib.P_EmpLotac
                    .mgaPara = txtCodDestino.Text
                    If .BuscaChave Then .Salva(2) Else .Salva(1)
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBcancela)
                    sMontaGrid(msfDados)
                End With
            Else

                ' All remaining types need a source and a destination code and use a plain
                ' type.code key.
                If Trim(txtCodHumanus(0).Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    txtCodHumanus(0).SetFocus()
                    GoTo L14
                End If
                If Trim(txtCodDestino.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    txtCodDestino.SetFocus()
                    GoTo L14
                End If
                With oDePara
                    .mgaChaveComposta = Trim(Mid(cmbTipoDePara.Text, 1, InStr(1, Me.cmbTipoDePara.Text, " - ") - 1)) & "." & Trim(txtCodHumanus(0).Text)
                    .mgaPara = txtCodDestino.Text

                    ' Same save-or-add choice as above, then the form resets through CANCELA and
                    ' the grid reloads.
                    If .BuscaChave Then .Salva(2) Else .Salva(1)
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBcancela)
                    sMontaGrid(msfDados)
                End With

            End If

        Case "CANCELA"       ' ********************************************************************************************** CANCELA
            ' Clearing first runs under fLoad so the Change handlers do not re-enable Save or
            ' force "0" into the empty destination code.
            Call sLimpaTela()
            sMontaGrid(msfDados)
            ' Tab 1 is disabled again until include, edit or a grid click reopens it.
            SSTab1.Tab = 0
            SSTab1.TabCaption(1) = "..."
            SSTab1.TabEnabled(1) = False

            fInclusao = False
            CRTBAR1.CR_SetBarra("122220000")

        Case "IMPRIME"       ' ********************************************************************************************** IMPRIME

    End Select

' Common exit for validation failures and errors: restores the mouse pointer.
L14:
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub
CRTBAR1_Clicado_Error: 

    ' A return of 5 from the error dialog resumes at the statement after the failure; any other
    ' choice abandons the button action.
    Select Case CR77Lib.oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "CRTBAR1_Clicado - Botão: " & button.Key & " - Linha: " & Erl, 0)
        Case 5
            Resume Next
    End Select

    Resume L14
End Sub

''' <summary>
''' Binds the record, factor and skill objects to the session connection, fills the type combo and
''' draws the grid for the first type.
''' </summary>
Private Sub Form_Load() Handles MyBase.Load
Dim I As Short
    CR77Lib.setaHelpContextID(Me)
On Error GoTo Form_Load_Error
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    Me.Icon = CR77LibView.FMDI.Icon
    Me.Top = 120
    Me.Left = 120
    Me.Caption = Me.Caption
    SSTab1.Tab = 0
    SSTab1.TabCaption(1) = "..."
    SSTab1.TabEnabled(1) = False
    ' oDePara needs the connection before any MontaSet call, including the one sMontaGrid makes at
    ' the end of this method.
    oDePara.BDConexao = CR77LibLogin.HSIS.BDConexao
    oDePara.BDClasse = CR77LibLogin.HSIS.BDClasse

    With oFator
        .CR_BDClasse = CR77LibLogin.HSIS.BDClasse
        .CR_BDConexao = CR77LibLogin.HSIS.BDConexao
        I = .CR_Inicializa()
    End With

    With oHabil
        .BD = CR77LibLogin.HSIS.BDConexao
        .TipoBanco = CR77LibLogin.HSIS.BDClasse
    End With

    ' Each type name is padded or cut to J = 17 characters before " - ", e.g. "LOTACAO" plus 10
    ' spaces, so the " - " lookup used elsewhere finds the separator after the padding and Trim
    ' recovers the name.
    Dim J As Short
    J = 17
    iCtlCarac = 1
    cmbTipoDePara.AddItem((Strings.Left("TIPO_PESSOA" & Space(J), J)) & " - Tipo de Pessoa")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    iCtlCarac = 2
    cmbTipoDePara.AddItem((Strings.Left("TIPO_RECEBIMENTO" & Space(J), J)) & " - Tipo de Recebimento")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    iCtlCarac = 3
    cmbTipoDePara.AddItem((Strings.Left("TIPO_SALARIO" & Space(J), J)) & " - Tipo de Salário")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    iCtlCarac = 4
    cmbTipoDePara.AddItem((Strings.Left("TIPO_BENEFICIARIO" & Space(J), J)) & " - Tipo de Beneficiário")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    iCtlCarac = 5
    cmbTipoDePara.AddItem((Strings.Left("TIPO_VINCULO" & Space(J), J)) & " - Tipo de Vinculo")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    iCtlCarac = 6
    cmbTipoDePara.AddItem((Strings.Left("MUNICIPIO_NASC" & Space(J), J)) & " - Município de Nascimento")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    iCtlCarac = 7
    cmbTipoDePara.AddItem((Strings.Left("CODIGO_HORARIO" & Space(J), J)) & " - Código de Horário")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    iCtlCarac = 8
    cmbTipoDePara.AddItem((Strings.Left("CATEGORIA_SEFIP" & Space(J), J)) & " - Categoria do Trabalhador")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    iCtlCarac = 9
    cmbTipoDePara.AddItem((Strings.Left("CODIGO_CARGO" & Space(J), J)) & " - Código do Cargo")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    iCtlCarac = 10
    cmbTipoDePara.AddItem((Strings.Left("FATOR_GRAU" & Space(J), J)) & " - Identificação do Grau")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    iCtlCarac = 11
    cmbTipoDePara.AddItem((Strings.Left("CENTRO_CUSTO" & Space(J), J)) & " - Centro de Custo")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    iCtlCarac = 12
    cmbTipoDePara.AddItem((Strings.Left("LOTACAO" & Space(J), J)) & " - Lotação")
    cmbTipoDePara.ItemData(cmbTipoDePara.NewIndex) = iCtlCarac
    ' sMontaGrid reads the combo text, which must contain " - ": the first type is chosen.
    cmbTipoDePara.ListIndex = 0
    sMontaGrid(msfDados)
L00X:
    ' Reached both normally and after an error resumes here, so the toolbar always ends in its
    ' idle pattern.
    CRTBAR1.CR_SetBarra("122220000")
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub
Form_Load_Error:

    ' Same error dialog convention as the toolbar handler: 5 resumes at the next statement,
    ' anything else jumps to L00X.
    Select Case CR77Lib.oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Form_Load - Linha: " & Erl, 0)
        Case 5
            Resume Next
    End Select
    Resume L00X
 
End Sub

Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    On Error Resume Next
    ' Errors are ignored while releasing the record object.
    oDePara = Nothing
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

End Sub


''' <summary>
''' Opening a grid row switches to edit mode. FATOR_GRAU rows are split into group, skill and level
''' with looked-up descriptions, while every other type fills the plain code fields.
''' </summary>
Private Sub msfDados_Click() Handles msfDados.Click

    Dim Grupo, Habil, Nivel As String
    Grupo = "" : Habil = "" : Nivel = ""

    With msfDados

        ' Row 0 is the header.
        If .Row = 0 Then Exit Sub
        .Col = 0
        ' Blank rows are the padding sMontaGrid adds to fill the grid height, so clicking one
        ' cancels instead of editing.
        If Trim(.Text) = "" Then
            Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBcancela)
            Exit Sub
        End If

        fInclusao = False
        SSTab1.Tab = 1
        SSTab1.TabCaption(1) = "Edição"
        SSTab1.TabEnabled(1) = True

        CRTBAR1.CR_SetBarra("221210000")

        cmbTipoDePara.Enabled = False

        fraLotacao.Visible = False

        With oDePara
            .mgaChaveComposta = ""
            msfDados.Col = 1
            .mgaChaveComposta = msfDados.Text

            ' Column 1 holds the type name, so this branch depends on the record's type rather
            ' than on the combo.
            If Trim(.mgaChaveComposta) = "FATOR_GRAU" Then
                msfDados.Col = 0
                .mgaChaveComposta = (.mgaChaveComposta & "." & msfDados.Text)
                .TotalSet = False
                .MontaSet()
                frHabilidades.Visible = True
                Grupo = ""
                Habil = ""
                Nivel = ""
                If .Retorno = 0 Then
                    msfDados.Col = 0
                    txtCodHumanus(0).Text = msfDados.Text
                    msfDados.Col = 1
                    txtDenHumanus.Text = msfDados.Text
                    msfDados.Col = 2
                    txtCodDestFator.Text = msfDados.Text
                    'Colocando Denominações das descrições
                    Grupo = Strings.Left(txtCodHumanus(0).Text, InStr(txtCodHumanus(0).Text, "@") - 1)
                    ' For "G1@H2#N3" the "@" is at 3 and "#" at 6: Grupo is "G1", this Mid from 4
                    ' yields "H2#N3", the next line cuts it at "#" to "H2", and Nivel takes the
                    ' last 8 - 6 = 2 characters, "N3".
                    Habil = Mid(txtCodHumanus(0).Text, InStr(txtCodHumanus(0).Text, "@") + 1, InStr(txtCodHumanus(0).Text, "#"))
                    Habil = Strings.Left(Habil, InStr(Habil, "#") - 1)
                    Nivel = Strings.Right(txtCodHumanus(0).Text, VBLibrary.VB6Methods.Len6(txtCodHumanus(0).Text) - InStr(txtCodHumanus(0).Text, "#"))
                    txGrupoFator.Text = Grupo
                    ' Each description comes from its own query and falls back to an empty string
                    ' when no row matches.
                    lblGrupofator.Caption = CR_fGetDescGrupo(Grupo)
                    txCodHabil.Text = Habil
                    txDenom.Text = CR_fGetDescHabil(Grupo, Habil)
                    txCodNivel.Text = Nivel
                    lblNivel.Caption = CR_fGetDescNivel(Grupo, Nivel)
                End If
                ' Loads the skill object for the level part of the key; runs even when MontaSet
                ' failed, using whatever txtCodHumanus already held.
                oHabil.CodAssunto = "HABILID"
                oHabil.CodDetAssunto = Strings.Right(txtCodHumanus(0).Text, VBLibrary.VB6Methods.Len6(txtCodHumanus(0).Text) - InStr(txtCodHumanus(0).Text, "#"))
                oHabil.TotalSet = False
                oHabil.MontaSet(0)
                ' The group picklist and skill code stay locked while editing an existing factor
                ' mapping.
                cmdPLst(0).Enabled = False
                txCodHabil.Enabled = False
            Else
                msfDados.Col = 0
                .mgaChaveComposta = (.mgaChaveComposta & "." & msfDados.Text)
                .TotalSet = False
                .MontaSet()
                frHabilidades.Visible = False
                If .Retorno = 0 Then
                    msfDados.Col = 0
                    txtCodHumanus(0).Text = msfDados.Text
                    msfDados.Col = 1
                    txtDenHumanus.Text = msfDados.Text
                    msfDados.Col = 2
                    txtCodDestino.Text = msfDados.Text
                End If
            End If

        End With

        ' Selects the whole clicked row to show which record is open.
        .Col = 0
        .ColSel = (.Cols - 1)
    End With

End Sub

''' <summary>
''' Returns the group denomination from CAD_GRUPO_FATOR for the group code, or an empty string when
''' no row matches or the query fails.
''' </summary>
Private Function CR_fGetDescGrupo(ByRef pGrupo As String) As String

    Dim cSql As String
    cSql = ""
    On Error GoTo CR_fGetDescGrupo_Error
    Dim rs As ADODB.Recordset
    CR_fGetDescGrupo = ""
    cSql = "SELECT DenominacaoGrupo FROM CAD_GRUPO_FATOR "
    cSql = cSql & " WHERE CodGrupoFator='" & Replace(pGrupo, "'", "''") & "'"
    rs = CR77LibLogin.HSIS.BDConexao.Execute(cSql)
    ' Only the first matching row is read.
    If Not rs.EOF Then
        CR_fGetDescGrupo = rs.Fields("DenominacaoGrupo").Value
    End If

L99: 
    ' rs is still Nothing if Execute failed, hence the check before closing.
    If Not rs Is Nothing Then rs.Close()
    rs = Nothing
    Exit Function
CR_fGetDescGrupo_Error: 

    CR_fGetDescGrupo = ""

    Resume L99
End Function

''' <summary>
''' Same pattern as CR_fGetDescGrupo, filtering CAD_FATOR by both group and factor code.
''' </summary>
Private Function CR_fGetDescHabil(ByRef pGrupo As String, ByRef pHabil As String) As String

    Dim cSql As String
    cSql = ""
    On Error GoTo CR_fGetDescGrupo_Error
    Dim rs As ADODB.Recordset
    CR_fGetDescHabil = ""
    cSql = "SELECT DenominacaoFator FROM CAD_FATOR "
    cSql = cSql & " WHERE CodGrupoFator='" & Replace(pGrupo, "'", "''") & "'"
    cSql = cSql & " AND CodFator='" & Replace(pHabil, "'", "''") & "'"
    rs = CR77LibLogin.HSIS.BDConexao.Execute(cSql)
    If Not rs.EOF Then
        CR_fGetDescHabil = rs.Fields("DenominacaoFator").Value
    End If

L99: 
    If Not rs Is Nothing Then rs.Close()
    rs = Nothing
    Exit Function
CR_fGetDescGrupo_Error: 

    CR_fGetDescHabil = ""
    Resume L99
End Function

''' <summary>
''' Looks up a level description in NIVELCUR by the level code alone, returning an empty string on
''' no match or error.
''' </summary>
Private Function CR_fGetDescNivel(ByRef pGrupo As String, ByRef pNivel As String) As String

    Dim cSql As String
    cSql = ""
    On Error GoTo CR_fGetDescNivel_Error
    Dim rs As ADODB.Recordset
    CR_fGetDescNivel = ""
    cSql = "SELECT cadDenominacao FROM NIVELCUR "
    cSql = cSql & " WHERE cadCodDetAssunto='" & Replace(pNivel, "'", "''") & "'"
    rs = CR77LibLogin.HSIS.BDConexao.Execute(cSql)
    If Not rs.EOF Then
        CR_fGetDescNivel = rs.Fields("cadDenominacao").Value
    End If

L99: 
    If Not rs Is Nothing Then rs.Close()
    rs = Nothing
    Exit Function
CR_fGetDescNivel_Error: 

    CR_fGetDescNivel = ""

    Resume L99
End Function

''' <summary>
''' Receives the picklist choice. Indice is the index set by whichever button opened PL1, and the
''' selected mapping type decides which fields get the returned columns.
''' </summary>
Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
Dim I As Short


    ' Status False means no choice was made, so only the pointer is restored.
    If Status = False Then
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
    End If

    Select Case Indice
        Case 0
            ' Type 10 is FATOR_GRAU: index 0 fills the group, index 1 the level.
            If cmbTipoDePara.ItemData(cmbTipoDePara.ListIndex) = 10 Then

                If Status = False Then
                    Select Case Indice
                        Case 0
                            txGrupoFator.Text = ""
                            lblGrupofator.Caption = ""
                            txCodHabil.Text = ""
                            txDenom.Text = ""
                            txCodNivel.Text = ""
                            lblNivel.Caption = ""
                        Case 1
                            txCodNivel.Text = ""
                            lblNivel.Caption = ""
                    End Select
                    GoTo L99
                End If

                Select Case Indice
                    Case 0
                        txGrupoFator.Text = PL1.Retorno1
                        lblGrupofator.Caption = PL1.Retorno2
                        ' The origin marker is appended only once, checked by InStr so repeated
                        ' picks do not stack it.
                        If InStr(frHabilidades.Caption, "*** Origem Cadastro de Competências") = 0 Then frHabilidades.Caption = frHabilidades.Caption & Space(70) & "*** Origem Cadastro de Competências"
                        ' Looks up the factor of the chosen group through the factor manager and
                        ' copies its code and denomination into the skill fields.
                        With oFator
                            .CR_ModoOperacao = CRFatorMgr80.crEnumFATORModo.FATORConsulta
                            .CR_CodGrupoFator = txGrupoFator.Text
                            I = .CR_Exibe
                            txCodHabil.Text = .CR_CodFator
                            txDenom.Text = .CR_DenominacaoFator
                        End With
                    Case 1
                        txCodNivel.Text = PL1.Retorno1
                        lblNivel.Caption = PL1.Retorno2
                End Select

            ElseIf cmbTipoDePara.ItemData(cmbTipoDePara.ListIndex) = 6 Then 'Município nascimento
                ' Municipalities return their number in the third column, as set up in
                ' cmdPlist_Click.
                txtCodHumanus(Indice).Text = PL1.Retorno3
                txtDenHumanus.Text = PL1.Retorno2
            Else
                txtCodHumanus(Indice).Text = PL1.Retorno1
                txtDenHumanus.Text = PL1.Retorno2
            End If

        ' Index 1 fills the level when a skill code is present; otherwise it fills the cost-center
        ' fields.
        Case 1
            If Trim(txCodHabil.Text) <> "" Then
                txCodNivel.Text = PL1.Retorno1
                lblNivel.Caption = PL1.Retorno2
            Else
                txtCodCCustoHumanus.Text = PL1.Retorno1
                txtDenCCustoHumanus.Text = PL1.Retorno2
            End If

    End Select

L99: 
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
End Sub

''' <summary>
''' Hands picklist errors to the shared error routine and restores the pointer the opening button
''' set.
''' </summary>
Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
    Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
End Sub

''' <summary>
''' Any edit re-enables Save and forces the destination code to be numeric.
''' </summary>
Private Sub txtCodDestino_Change() Handles txtCodDestino.Change

    ' Skipped during sLimpaTela so clearing to "" is not replaced by "0".
    If fLoad Then Exit Sub

    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBsalva, CRToolBar80.crEnumTBBotaoStatus.TBHabilita)

    ' Non-numeric text becomes "0" and is selected so the next keystroke overwrites it; this
    ' assignment raises Change again, which then finds "0" numeric and stops.
    If VBLibrary.VB6Methods.IsNumeric6(txtCodDestino.Text) = False Then
        txtCodDestino.Text = 0
        txtCodDestino.SelStart = 0
        txtCodDestino.SelLength = VBLibrary.VB6Methods.Len6(txtCodDestino.Text)
    End If

End Sub

''' <summary>
''' Enables Save on any change except while the form is being cleared.
''' </summary>
Private Sub txtDenDestino_Change() Handles txtDenDestino.Change
    If fLoad Then Exit Sub
    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBsalva, CRToolBar80.crEnumTBBotaoStatus.TBHabilita)
End Sub

Private Sub txtDenHumanus_Change() Handles txtDenHumanus.Change
    If fLoad Then Exit Sub
    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBsalva, CRToolBar80.crEnumTBBotaoStatus.TBHabilita)
End Sub

''' <summary>
''' Empties every edit field and re-enables the combo and group picklist, with fLoad raised so the
''' Change handlers stay silent; any error still reaches L00 to lower fLoad.
''' </summary>
Private Sub sLimpaTela()

    On Error GoTo sLimpaTela_Error

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    fLoad = True

    cmbTipoDePara.Enabled = True
    txtCodHumanus.Item(0).Text = ""
    cmdPList.Item(0).Enabled = False
    txtDenHumanus.Text = ""
    txtCodDestino.Text = ""
    txtDenDestino.Text = ""
    txtCodCCustoHumanus.Text = ""
    txtDenCCustoHumanus.Text = ""
    txGrupoFator.Text = ""
    lblGrupofator.Caption = ""
    txCodHabil.Text = ""
    txDenom.Text = ""
    txCodNivel.Text = ""
    lblNivel.Caption = ""
    txtCodDestFator.Text = ""
    cmdPLst(0).Enabled = True

L00: 
    fLoad = False
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub
sLimpaTela_Error: 

    Resume L00

End Sub

''' <summary>
''' Rebuilds the grid from scratch for the type shown in the combo, one row per record with the
''' code, type name and destination code.
''' </summary>
Private Sub sMontaGrid(ByRef pObj As VBLibrary.VB6MSFlexGrid)

    Dim LinAtual As Integer

    On Error GoTo L77

    With pObj

        ' Setting Rows to 1 drops every data row, then the grid is padded with blank rows to fill
        ' its height.
        .Rows = 1
        ' E.g. a height of 2300 gives 10 rows, the header plus 9 blank lines that msfDados_Click
        ' treats as empty.
        .Rows = .Height / 230
        .Row = 0

        .Col = 0 : .Text = "Cód. Humanus" : .ColWidth(0) = 2300 : .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        .Col = 1 : .Text = "Denominação" : .ColWidth(1) = 3720 : .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        .Col = 2 : .Text = "Cód. Destino" : .ColWidth(2) = 2300 : .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom

    End With

    With oDePara

        ' Requires the combo text to contain " - ", so a type must be selected before this runs.
        .mgaChaveComposta = Trim(Mid(cmbTipoDePara.Text, 1, InStr(1, Me.cmbTipoDePara.Text, " - ") - 1))
        ' TotalSet True makes MontaSet fetch every record of the type, which LeProximo then steps
        ' through.
        .TotalSet = True
        .MontaSet()
L01: 
        ' Retorno 0 means a record is current; the loop ends at the first non-zero value.
        If .Retorno = 0 Then

            LinAtual = LinAtual + 1
            With pObj
                ' Extra rows are added only once records outnumber the padded rows, e.g. the 10th
                ' record with 10 rows raises Rows to 11.
                If LinAtual > (.Rows - 1) Then .Rows = (LinAtual + 1)
                .Row = LinAtual
                ' The key is split at its first ".": "LOTACAO.010@E1" shows "010@E1" here and
                ' "LOTACAO" in column 1.
                .Col = 0 : .Text = Strings.Right(oDePara.mgaChaveComposta, VBLibrary.VB6Methods.Len6(oDePara.mgaChaveComposta) - InStr(oDePara.mgaChaveComposta, "."))
                .Col = 1 : .Text = Strings.Left(oDePara.mgaChaveComposta, InStr(oDePara.mgaChaveComposta, ".") - 1)
                .Col = 2 : .Text = oDePara.mgaPara
            End With

            .LeProximo()
            GoTo L01
        End If
    End With

L03: 
    Exit Sub

L77: 
    ' A 5 from the error dialog resumes at the next statement; any other choice ends the grid
    ' load.
    Select Case CR77Lib.oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "sMontaGrid - Linha: " & Erl, 0)
        Case 5
            Resume Next
    End Select
    Resume L03

End Sub
''' <summary>
''' Opens PL1 for the FATOR_GRAU panel: index 0 lists factor groups, index 1 shows the level table
''' as a tree; PL1_Change handles either result.
''' </summary>
Private Sub cmdPLst_Click(ByRef Index As Short)
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

    PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
    PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
    PL1.Indice = Index

    Select Case Index
        Case 0
            With PL1
                ' The ordering values here are bare column names.
                .Tipo = CRPLst80.crEnumTipoPickList.PLTPadrao
                .Campo1 = "CodGrupoFator"
                .Campo2 = "DenominacaoGrupo"
                .Sql = "CAD_GRUPO_FATOR"
                .SqlOrdCod = "CodGrupoFator"
                .SqlOrdAlfa = "DenominacaoGrupo"
            End With
        Case 1
            PL1.Tipo = CRPLst80.crEnumTipoPickList.PLTArvore
            PL1.Titulo = "Nível"
            PL1.Sql = "NIVELCUR"
    End Select
    ' Unlike cmdPlist_Click, the pointer is restored right after opening the list.
    PL1.Ativa()
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
End Sub

End Class
