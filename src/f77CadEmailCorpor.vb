' Maintains corporate e-mail records (code, description, address, password) in a form with a list
' tab and an edit tab. Exibe builds the grid header and fills it with every record from
' oCadEcr.Carrega(""), then shows the form. A grid click puts the row's code in sCodigo and loads
' that record into the text boxes through Carrega(sCodigo). Toolbar buttons drive the rest:
' fInclusao tells SALVA whether to call Inclui or Edita, and save and delete finish by clicking
' the toolbar's cancel button. fLoading is raised while code fills the text boxes so their Change
' handlers leave the OK button alone.
Option Explicit On

Imports VBLibrary.VBRUN
Imports VBLibrary.MSFlexGridLib
Imports CRToolBar80
Imports CRSegMgr80

Partial Friend Class f77CadEmailCorpor
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Raised only by the SELECT button, passing whatever record oEcr holds at that moment, just
    ''' before the form unloads.
    ''' </summary>
    Public Event Selecao(ByVal oEcr As o77EmailCorpor)

    ''' <summary>
    ''' Owns the data access for these records, built on the shared HSIS.BDConexao connection; both
    ''' list and single-record loads go through its Carrega.
    ''' </summary>
    Private oCadEcr As New o77CadEmailCorpor(HSIS.BDConexao)
    ''' <summary>
    ''' Current record. It is also the loop variable in sCarregaGrade, so after a grid load it
    ''' points at the last listed record until sCarregaObjeto replaces it.
    ''' </summary>
    Private oEcr As New o77EmailCorpor
    Private fLoading As Boolean
    ''' <summary>
    ''' Chosen by INCLUI (True) or EDITA and CANCELA (False); SALVA reads it to pick Inclui or Edita
    ''' and to word the audit entry.
    ''' </summary>
    Private fInclusao As Boolean
    Private fModoExibe As Boolean
    ''' <summary>
    ''' Privilege key set in Form_Load and checked before every edit, insert, delete and save.
    ''' </summary>
    Private sUsrPrivInd As String = ""
    Private sCodigo As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

#Region "Botões da Toolbar"
    ''' <summary>
    ''' Every branch that finishes normally falls through to Trata_Fim, which restores the default
    ''' cursor; any runtime error shows a message and resumes there.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Dim sSQL As String = ""

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "SELECT"
                RaiseEvent Selecao(oEcr)
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "EDITA"                'Edição do Objeto
                ' EDITA keeps the code box disabled, so only the other fields of the loaded record
                ' can change.
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.PrivAlterar, 0) Then
                    Exit Sub
                End If
                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True
                CRTBAR1.CR_SetBarra("2212100")
                txDescricao.SetFocus()

            Case "INCLUI"                'Inclusão do Objeto
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.PrivAlterar, 0) Then
                    Exit Sub
                End If
                ' Clearing first also disables the code box, so it is re-enabled just below for a
                ' new entry.
                sLimpaTela()
                fInclusao = True
                CRTBAR1.CR_SetBarra("2221100")
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
                txCodEmailCorp.Enabled = True
                txCodEmailCorp.SetFocus()

            Case "EXCLUI"                'Exclusão do Objeto
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.PrivExcluir, 0) Then
                    Exit Sub
                End If

                sSQL = "SELECT CodEmailCorp"
                sSQL = sSQL & " FROM "
                sSQL = sSQL & "EML_CADASTRO_EMAIL "
                sSQL = sSQL & " WHERE "
                ' Single quotes in the code are doubled, so a code such as O'Neil becomes
                ' 'O''Neil' inside the SQL literal.
                sSQL = sSQL & "CodEmailCorp = '" & Replace(txCodEmailCorp.Text, "'", "''") & "'"

                ' When this check returns True for the query, the delete is dropped and the screen
                ' is reset through the cancel button.
                If oModObj.CR_fNaoPodeExcluir(sSQL, "Cadastro de E-mail: E-mail") Then
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbBtnCancel)
                    Exit Sub
                End If

                If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbBtnCancel)
                Else
                    With oEcr
                        .CodEmailCorp = Trim(txCodEmailCorp.Text)
                    End With

                    oCadEcr.Exclui(oEcr)

                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbBtnCancel)
                End If

            Case "SALVA"                 'Gravação do Objeto
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.PrivAlterar, 0) Then
                    ' The code box is re-enabled even though the save is refused.
                    txCodEmailCorp.Enabled = True
                    Exit Sub
                End If

                'críticas de tela
                If Trim(txCodEmailCorp.Text) = "" Then
                    oErr.CR_Msg(13, 64, "Crítica")
                    txCodEmailCorp.SetFocus()
                    Exit Sub
                End If

                If Trim(txDescricao.Text) = "" Then
                    oErr.CR_Msg(152, 64, "Crítica")
                    txDescricao.SetFocus()
                    Exit Sub
                End If

                If Trim(txEmailCorporativo.Text) = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txEmailCorporativo.SetFocus()
                    Exit Sub
                End If

                If Trim(txSenhaEmail.Text) = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txSenhaEmail.SetFocus()
                    Exit Sub
                End If

                ' The hourglass set here is reset in Trata_Fim after the branch ends.
                Me.MousePointer = MousePointerConstants.vbHourglass

                With oEcr
                    .CodEmailCorp = txCodEmailCorp.Text
                    .Descricao = txDescricao.Text
                    .EmailCorporativo = txEmailCorporativo.Text
                    ' The typed password goes through oLib.CR_fCheckTexto and then
                    ' oCadEcr.CriptSenha before it is stored on the object.
                    .SenhaEmail = oCadEcr.CriptSenha(oLib.CR_fCheckTexto(txSenhaEmail.Text))
                End With

                If fInclusao Then
                    oCadEcr.Inclui(oEcr)
                Else
                    oCadEcr.Edita(oEcr)
                End If

                ' For an insert of code 07 the entry reads "Cad. Escr. Adv/Inclui/Código: 07".
                oAudit.CR_Registra("Cad. Escr. Adv/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & txCodEmailCorp.Text)

                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbBtnCancel)

            ' Returns to the list tab, locks the edit tab, clears the fields and reloads the grid.
            ' This is where a finished save or delete ends up.
            Case "CANCELA"
                CRTBAR1.CR_SetBarra("1222200")
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                fInclusao = False
                sLimpaTela()
                sCarregaGrade()

        End Select

Trata_Fim:
        Me.MousePointer = MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:
        CR_s77ExibeMsg(Err, "Operação")
        Resume Trata_Fim

    End Sub

#End Region

#Region "Eventos do Form"

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)
        Me.Icon = CType(FMDI, VBLibrary.VB6Form).Icon
        CR_s77SetLeftPos(Me, 0)
        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

        ' Read once here, so every later privilege check in the form uses this key.
        sUsrPrivInd = P_CAD.P_Priv.EmailCorp

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so unloading always completes while the position is saved and both
        ' objects are released.
        On Error Resume Next

        Call CR_s77SetLeftPos(Me, 1)
        oCadEcr = Nothing
        oEcr = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' Reads column 0 of the clicked row. Blank padding rows added by sCarregaGrade leave the code
    ''' empty, which clears the selection and resets the toolbar.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .Col = 0
            If .Text = "" Then
                sCodigo = ""
                CRTBAR1.CR_SetBarra("1222200")
                Exit Sub
            End If

            sCodigo = .Text
            txCodEmailCorp.Text = sCodigo

            sCarregaObjeto()
            CRTBAR1.CR_SetBarra("2112110")
            ' Extends the highlight across all columns so the whole row shows as selected.
            .ColSel = .Cols - 1
        End With
    End Sub

    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            .Col = 0
            If .Text = "" Then
                sCodigo = ""
                CRTBAR1.CR_SetBarra("1222200")
                Exit Sub
            End If

            sCodigo = .Text
            txCodEmailCorp.Text = sCodigo

            sCarregaObjeto()
            ' Same as a single click, but the loaded record is then opened through the toolbar's
            ' info button.
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbBtnInfo)
            .ColSel = .Cols - 1
        End With
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Leaving the edit tab by clicking the tab strip is treated as a cancel, so unsaved
        ' changes are dropped.
        If PreviousTab = 1 Then
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbBtnCancel)
        End If
    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change
        ' Only typing by the user enables OK; programmatic fills run with fLoading set.
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.tbBtnOK, crEnumTBBotaoStatus.tbBtnHabilitado)
    End Sub

    Private Sub txEmailCorporativo_Change() Handles txEmailCorporativo.Change
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.tbBtnOK, crEnumTBBotaoStatus.tbBtnHabilitado)
    End Sub

    Private Sub txSenhaEmail_Change() Handles txSenhaEmail.Change
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.tbBtnOK, crEnumTBBotaoStatus.tbBtnHabilitado)
    End Sub

    Public Sub Exibe(Optional ByVal ModoSelecao As Boolean = False, Optional ByVal pCodigo As String = "")
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("1222200")

        ' In selection mode with a code given, sCarregaGrade preloads that record and highlights
        ' its row once, then clears this flag.
        fModoExibe = ModoSelecao
        sCodigo = pCodigo

        With grGrid
            .Cols = 2
            .Row = 0
            .Col = 0
            .ColAlignment(0) = AlignmentSettings.flexAlignLeftBottom
            .ColWidth(0) = 950
            .Text = "Cód."
            .Col = 1
            .ColAlignment(1) = AlignmentSettings.flexAlignLeftBottom
            ' The description column takes the remaining width; for example, a grid 5000 wide
            ' gives 5000 - 1265 = 3735.
            .ColWidth(1) = CInt(.Width - 1265)
            .Text = "Denominação"
        End With

        sCarregaGrade()

        Me.Show(0, Nothing)
    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    Private Sub sCarregaGrade()
        On Error GoTo Trata_Erro

        Dim iRow As Short
        Dim iRowPos As Short

        Me.MousePointer = MousePointerConstants.vbHourglass

        fLoading = True

        With grGrid
            ' Setting Rows to 1 drops all old data rows. The next line pads the grid to fill its
            ' height; for example, a height of 2300 gives 2300 / 230 = 10 rows.
            .Rows = 1
            .Rows = CInt(.Height / 230)
            iRow = 0

            With oCadEcr
                Call .Carrega("")

                For Each oEcr In .EmailsCorpor
                    iRow = CShort(iRow + 1)
                    With grGrid
                        ' Rows are added only once a record goes past the padded rows.
                        If iRow > .Rows - 1 Then
                            .Rows = iRow + 1
                        End If
                        .Row = iRow

                        .Col = 0
                        .Text = oEcr.CodEmailCorp
                        If sCodigo = oEcr.CodEmailCorp Then
                            ' Remembers the row of the requested code. If the code is not listed,
                            ' iRowPos stays 0 and the header row gets highlighted.
                            iRowPos = iRow
                        End If

                        .Col = 1
                        .Text = oEcr.Descricao
                    End With

                    ' Lets the UI process pending events between rows during long loads.
                    VBLibrary.VB6Methods.DoEvents6()
                Next oEcr
            End With

            If iRow > 0 Then
                SSTab1.Enabled = True

                If fModoExibe And sCodigo <> "" Then
                    Call sCarregaObjeto()
                    grGrid.Row = iRowPos
                    grGrid.Col = 0
                    grGrid.ColSel = grGrid.Cols - 1
                    fModoExibe = False
                End If
            End If

        End With

Trata_Fim:
        ' fLoading is cleared here even when an error occurred, so the Change handlers are not
        ' left muted.
        fLoading = False
        Me.MousePointer = MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:
        CR_s77ExibeMsg(Err, "Carga da Tela")
        Resume Trata_Fim

    End Sub

    Private Sub sCarregaObjeto()
        On Error GoTo Trata_Erro

        Me.MousePointer = MousePointerConstants.vbHourglass
        fLoading = True

        With oCadEcr
            ' Reloads the collection with only this code, replacing the full list that the grid
            ' was built from.
            Call .Carrega(sCodigo)

            If Not (.EmailsCorpor) Is Nothing Then
                ' Takes the item at index 1 of the reloaded collection, which is the matching
                ' record when the code exists.
                oEcr = oCadEcr(1)

                With oEcr
                    txCodEmailCorp.Text = .CodEmailCorp
                    txDescricao.Text = .Descricao
                    txEmailCorporativo.Text = .EmailCorporativo
                    ' The password box gets SenhaEmail exactly as stored on the loaded object.
                    txSenhaEmail.Text = .SenhaEmail

                End With

            End If

        End With

Trata_Fim:
        fLoading = False
        Me.MousePointer = MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:
        CR_s77ExibeMsg(Err, "Busca Dados")
        Resume Trata_Fim

    End Sub

    Private Sub sLimpaTela()
        On Error GoTo Trata_Erro

        Me.MousePointer = MousePointerConstants.vbHourglass
        fLoading = True

        txCodEmailCorp.Text = ""
        ' Leaves the code box disabled after clearing; INCLUI re-enables it itself.
        txCodEmailCorp.Enabled = False
        txDescricao.Text = ""
        txEmailCorporativo.Text = ""
        txSenhaEmail.Text = ""

Trata_Fim:
        fLoading = False
        Me.MousePointer = MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:
        CR_s77ExibeMsg(Err, "Limpeza da Tela")
        Resume Trata_Fim

    End Sub

End Class
