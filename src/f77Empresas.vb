' Maintains the company register. A grid lists the companies returned by the oEmp manager, and
' selecting a row loads that company into the edit fields. The toolbar's INCLUI, EDITA, SALVA and
' CANCELA keys drive insert, edit, save and reset. Saving checks the required fields and an
' activation key, saves through oEmp, then writes the empReserva and empChave columns with direct
' SQL on HSIS.BDConexao. The lfLoading flag stops the change handlers from touching the toolbar
' while code fills controls. mCodEmpresa names the company that sBuscaEmpresa loads and that
' parameter transport copies into.
Option Strict Off
Option Explicit On

Imports CRResMgr80.CRCache
Imports VB = Microsoft.VisualBasic
Imports adodb
Imports CRResMgr80
Imports VBLibConst
Imports VBLibrary
Partial Friend Class f77Empresas
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Shared manager object whose CR_ properties act both as input and as the current record after
    ''' a search. sMostraEmpresas and sBuscaEmpresa both reposition it, so whichever call runs last
    ''' decides what its properties hold.
    ''' </summary>
    Public oEmp As New CREmpMgr80.CRGerenciadorEmpresas

    ''' <summary>
    ''' Passed to CR_Salva and used to pick the "Inclui"/"Edita" audit text. Only INCLUI sets it to
    ''' 1. Form_Load and CANCELA set it to 0, and EDITA leaves it as it is.
    ''' </summary>
    Dim lfModoEdicao As Short
    Dim lsCdEmp As String = "" 'Guarda Codigo Empresa Antiga
    Dim liIndex As Short
    ''' <summary>
    ''' "1" when the combo shows index 0 (CNPJ), "2" otherwise. Only cbTpEmp_Click sets it, so the
    ''' combo must have been clicked or assigned before SALVA reads it.
    ''' </summary>
    Dim liTpEmp As String = "" 'retem CNPJ ou CPF
    ''' <summary>
    ''' True while code fills controls. Every Change/Click handler checks it so that loading a
    ''' record does not switch the toolbar into edit state.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' True when EDITA opened the logged-in company, or when no company is logged in. In that state
    ''' the general fields are locked, key edits do not change the toolbar, and cmdAlteraChave is
    ''' used instead of SALVA.
    ''' </summary>
    Dim lfModoChave As Boolean
    ''' <summary>
    ''' Code of the selected company. Form_Load and the grid clicks set it. sBuscaEmpresa,
    ''' cmdFiliais and the parameter transport read it.
    ''' </summary>
    Dim mCodEmpresa As String = ""
    ''' <summary>
    ''' Parameter cursor used both to test whether a company has parameters and to copy them from a
    ''' source company.
    ''' </summary>
    Dim oParEmp As New oParamEmpr

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_003, cmdPList_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Stores pFlag in empReserva for the given company, doubling single quotes in both values.
    ''' SALVA passes the chkSuprimir value as text, so the stored text is normally "0" or "1".
    ''' Errors are shown through oErr and not raised to the caller.
    ''' </summary>
    Private Sub fSalvaFlagVisualizaEmpresa(ByRef pCodEmpresa As String, ByRef pFlag As String)
        On Error GoTo L1

        Dim lSql As String = ""
        lSql = lSql & " UPDATE EMPRESA SET "
        lSql = lSql & " empReserva = '" & Replace(pFlag, "'", "''") & "' "
        lSql = lSql & " Where EmpCodEmpresa = '" & Replace(pCodEmpresa, "'", "''") & "' "

        ' Rows affected is not checked, so an unknown company code changes nothing and raises no
        ' error.
        HSIS.BDConexao.Execute(lSql)

L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela")
        Resume L0

    End Sub

    ''' <summary>
    ''' Returns 0 when the company has no row, when empReserva is NULL, or when it is blank.
    ''' Otherwise it returns the leading numeric part of the text: "1" gives 1, "1x" gives 1, "x"
    ''' gives 0. sBuscaEmpresa assigns the result straight to chkSuprimir.Value.
    ''' </summary>
    Public Function fBuscaFlagVisualizaEmpresa(ByRef pCodEmpresa As String) As Integer

        On Error GoTo L1

        Dim rs As Recordset
        Dim lSql As String

        lSql = ""
        ' Preset to 0, so an error caught at L1 also yields 0.
        fBuscaFlagVisualizaEmpresa = 0
        lSql = lSql & " SELECT empReserva FROM EMPRESA "
        lSql = lSql & " WHERE empCodEmpresa = '" & Replace(pCodEmpresa, "'", "''") & "' "

        rs = HSIS.BDConexao.Execute(lSql, , 0)

        If Not rs.EOF Then
            If IsDBNull(rs.Fields.Item("empReserva").Value) Then
                fBuscaFlagVisualizaEmpresa = 0 'Oculta na Busca
            Else
                If Trim(rs.Fields.Item("empReserva").Value) = "" Then
                    fBuscaFlagVisualizaEmpresa = 0 'Oculta na Busca
                Else
                    fBuscaFlagVisualizaEmpresa = CInt(Val(rs.Fields.Item("empReserva").Value))
                End If
            End If
        End If

L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Function

L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela")
        Resume L0
        Resume

    End Function

    ''' <summary>
    ''' Returns "" when the empChave column does not exist, the company has no row, or the value is
    ''' NULL or blank. Otherwise it returns the stored text untrimmed.
    ''' </summary>
    Public Function fBuscaChaveCript(ByRef pCodEmpresa As String) As String

        On Error GoTo L1

        Dim rs As Recordset
        Dim lSql As String

        lSql = ""
        fBuscaChaveCript = ""

        ' The column test comes first so that a database without empChave gives an empty key
        ' instead of an SQL error.
        If Not CR77Lib.f77ExisteColunaTabela("EMPRESA", "empChave") Then
            GoTo L0
        End If

        lSql = ""
        lSql = lSql & " SELECT empChave FROM EMPRESA "
        lSql = lSql & " WHERE empCodEmpresa = '" & Replace(pCodEmpresa, "'", "''") & "' "

        rs = HSIS.BDConexao.Execute(lSql, , 0)

        If Not rs.EOF Then
            If IsDBNull(rs.Fields.Item("empChave").Value) Then
                fBuscaChaveCript = "" 'Oculta na Busca
            Else
                If Trim(rs.Fields.Item("empChave").Value) = "" Then
                    fBuscaChaveCript = "" 'Oculta na Busca
                Else
                    fBuscaChaveCript = CStr(rs.Fields.Item("empChave").Value)
                End If
            End If
        End If

L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Function

L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela")
        Resume L0
        Resume

    End Function

    ''' <summary>
    ''' Refills the grid with every company from oEmp, walking the cursor with CR_Retorno = 0 and
    ''' CR_LeProximo. Column 0 holds the code and column 1 the razão social.
    ''' </summary>
    Private Sub sMostraEmpresas()
        On Error GoTo L1
        Const pTab As Short = 230

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With grEmp
            ' Shrinking to the header row first drops rows left from an earlier fill before the
            ' grid is sized again.
            .Rows = 1
            ' Sizes the grid to the rows that fit its height, e.g. a height of 2300 gives 10 rows
            ' (header plus rows 1 to 9).
            .Rows = CInt(.Height / pTab)

            Dim liCount As Short

            With oEmp
                .CR_TotalSet = True
                Call .CR_BuscaEmpresas()
                liCount = 1

                Do While .CR_Retorno = 0

                    grEmp.Row = liCount
                    grEmp.Col = 0
                    grEmp.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Alinhamento central
                    grEmp.Text = .CR_CodEmpresa
                    grEmp.Col = 1
                    grEmp.Text = .CR_RazaoSocial
                    ' The logged-in company is marked with a coloured background on both cells.
                    If .CR_CodEmpresa = HSIS.CodEmpresa Then
                        grEmp.Col = 0
                        grEmp.CellBackColor = VB6Support.FromOleColor6(&HC0FFC0)
                        grEmp.Col = 1
                        grEmp.CellBackColor = VB6Support.FromOleColor6(&HC0FFC0)
                    End If
                    ' A company whose holding code equals its own code is shown in bold.
                    If .CR_CodEmpresa = .CR_CodEmpresaHolding Then
                        grEmp.Col = 0
                        grEmp.CellFontBold = True
                        grEmp.Col = 1
                        grEmp.CellFontBold = True
                    End If
                    liCount = liCount + 1
                    ' Grows the grid once the visible rows are used. With 10 rows, writing row 9
                    ' makes liCount 10, and 10 > 9 sets Rows to 11, so a blank row always follows
                    ' the last one written.
                    If liCount > grEmp.Rows - 1 Then
                        grEmp.Rows = liCount + 1
                    End If
                    Call .CR_LeProximo()
                    ' Lets the form repaint during long lists. It also means other events can run
                    ' in the middle of the fill.
                    VB6Methods.DoEvents6()
                Loop
            End With

        End With

L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela")
        Resume L0
    End Sub

    ''' <summary>
    ''' liTpEmp is set before the lfLoading test, so loading a record keeps it in line with the
    ''' combo even though the toolbar is left alone.
    ''' </summary>
    Private Sub cbTpEmp_Click() Handles cbTpEmp.Click

        If cbTpEmp.ListIndex = 0 Then
            liTpEmp = "1"
        Else
            liTpEmp = "2"
        End If

        If lfLoading = True Then Exit Sub

        CRTBAR1.CR_SetBarra("20011")

    End Sub

    ''' <summary>
    ''' Checked means the company is its own holding: the current code and name are copied into the
    ''' holding fields and the holding picklist button is disabled. This also runs while loading,
    ''' when sBuscaEmpresa sets the checkbox.
    ''' </summary>
    Private Sub chkHolding_Click() Handles chkHolding.Click

        If chkHolding.Value = 1 Then
            cmdPList(0).Enabled = False
            txtHolding.Text = txtCodEmp.Text
            txtNomeHolding.Text = txtRzSoc.Text
        Else
            cmdPList(0).Enabled = True
        End If

        If lfLoading = True Then Exit Sub

        CRTBAR1.CR_SetBarra("20011")

    End Sub

    Private Sub chkSuprimir_Click() Handles chkSuprimir.Click

        If chkSuprimir.Value = 1 Then
            lblExibir.ForeColor = System.Drawing.Color.Red
            lblExibir.Caption = "Exibição Desabilitada"
        Else
            lblExibir.ForeColor = System.Drawing.Color.Blue
            lblExibir.Caption = "Exibição Habilitada"
        End If

        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("1201100")

    End Sub

    ''' <summary>
    ''' Used in lfModoChave. Sends the numeric key to oEmp (Val makes non-numeric text 0) and writes
    ''' the non-blank encrypted key to the logged-in company in HSIS.CodEmpresa, not to txtCodEmp.
    ''' Clicking CANCELA then resets the screen. No error handler is set here.
    ''' </summary>
    Private Sub cmdAlteraChave_Click() Handles cmdAlteraChave.Click
        Dim lSql As String = ""
        oEmp.CR_AlteraChaveAtivacao(CInt(Val(txChaveAtivacao.Text)))

        If CR77Lib.f77ExisteColunaTabela("EMPRESA", "empChave") Then
            If Trim(txtChaveCript.Text) <> "" Then
                lSql = ""
                lSql = lSql & " UPDATE EMPRESA SET "
                lSql = lSql & " empChave = '" & Replace(Trim(txtChaveCript.Text), "'", "''") & "' "
                lSql = lSql & " Where EmpCodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "' "
                HSIS.BDConexao.Execute(lSql)
            End If
        End If

        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
    End Sub

    ''' <summary>
    ''' Opens the branch form for the selected company. The form is unloaded again by INCLUI, EDITA,
    ''' CANCELA and Form_Unload.
    ''' </summary>
    Private Sub cmdFiliais_Click() Handles cmdFiliais.Click
        f77Filiais.CodEmpresa = mCodEmpresa
        f77Filiais.Show(0)

    End Sub

    Private Sub cmdIncluiLogo_Click() Handles cmdIncluiLogo.Click

        On Error GoTo L1

        ' Action 1 shows the Open dialog, starting in the temp directory. An empty file name means
        ' nothing was chosen.
        With CR77LibConfig.oCmdDialog
            .InitDir = HSIS.DiretorioTemp
            .Filter = "Bitmap(*.bmp)|*.bmp|Jpeg (*.jpg)|*.jpg|GIF (*.gif)|*.gif"
            .Action = 1
            If VB6Methods.Len6(.FileName) = 0 Then Exit Sub
        End With


        With oEmp
            .CR_CodEmpresa = txtCodEmp.Text
            ' The picture is shown and the audit written only when the manager reports that it
            ' stored the logo for txtCodEmp.
            If .CR_InsereLogotipo(CR77LibConfig.oCmdDialog.FileName) = True Then
                picLogo.Picture = VB6Methods.LoadPicture6(CR77LibConfig.oCmdDialog.FileName)
                oAudit.CR_aNroModulo = HSIS.NroModulo
                oAudit.CR_Registra("Cad. Empresa/Edição Logo: " & txtCodEmp.Text)
            End If
        End With

L0:
        Exit Sub
L1:
        ' Error 32755 gets no message and no Resume, so the handler simply reaches the end of the
        ' sub.
        If Err.Number <> 32755 Then
            Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Seleção Imagem")
            Resume L0
        End If

    End Sub

    ''' <summary>
    ''' Index 0 fills the holding company and index 3 the transport source company. Both open the
    ''' same EMPRESA picklist, and PL1.Indice carries the index back to PL1_Change so the result
    ''' reaches the right fields.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With PL1
            .DBConexao = HSIS.BDConexao
            .DBClasse = HSIS.BDClasse
            .Indice = Index

            Select Case Index
                Case 0, 3
                    .Tipo = CRPLst80.crEnumTipoPickList.crEmpresa
                    .Titulo = "Empresas"
                    .Campo1 = "empCodEmpresa"
                    .Campo2 = "empRazaoSocial"
                    .Sql = "EMPRESA"
                    .SqlOrdCod = "ORDER BY empCodEmpresa ASC"
                    .SqlOrdAlfa = "ORDER BY empRazaoSocial ASC"
            End Select
            .Ativa()
        End With

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Copies every parameter row of the chosen source company into mCodEmpresa. It needs the
    ''' ParEmpresa privilege, a source code and the user's confirmation. If the source set cannot be
    ''' opened, it stops without a message.
    ''' </summary>
    Private Sub cmdTransporte_Click() Handles cmdTransporte.Click

        Dim p_Trd As System.Threading.Thread

        On Error GoTo L0

        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.ParEmpresa, 2) Then Exit Sub

        If Trim(txEmpresaOrigem.Text) = "" Then
            Call oErr.CR_Msg(24, 16, "Crítica")
            cmdPList(3).SetFocus()
            Exit Sub
        End If

        If oErr.CR_ExibeErros(12, "", 292, "Confirmação", 1) = MsgBoxResult.No Then Exit Sub

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oParEmp
            .EmpCodEmpresa = txEmpresaOrigem.Text
            .TotalSet = True
            .EmpNroSequencial = 0
            .MontaSet()
            If .Retorno <> 0 Then
                MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
        End With

        ' A progress message runs on its own thread. Each exit after this point aborts it if it is
        ' still alive.
        p_Trd = CR77Lib.CR_sExibeMsg(0, "Aguarde! Transportando Parâmetros...")

        With oParEmp
            Do While .Retorno = 0
                ' Overwriting the company code on the current source record before Salva makes the
                ' save write to the destination, so one cursor both reads the source and writes
                ' the target.
                .EmpCodEmpresa = mCodEmpresa
                .Salva(1)
                ' Codes above 2 stop the copy with a message, and rows already saved stay saved.
                ' Code 0 writes an audit entry, while 1 and 2 move on to the next row without one.
                If .Retorno > 2 Then
                    Call oErr.CR_Msg(.Retorno, 16, "Salva")
                    If p_Trd.IsAlive = True Then p_Trd.Abort()
                    MousePointer = VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                Else
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Parametros Empresa/Transporte/Inclui/Nro (Filial " & mCodEmpresa & "): " & .EmpNroSequencial & "-" & .EmpNomeParametro & ": " & .EmpConteudoParam)
                    End If
                End If
                .LeProximo()
            Loop
        End With

        If p_Trd.IsAlive = True Then
            p_Trd.Abort()
            p_Trd = Nothing
        End If

        ' After a successful copy the transport tab is hidden again, since the company now has
        ' parameters.
        lblEmpresaOrigem.Caption = ""
        txEmpresaOrigem.Text = ""
        SSTab1.TabVisible(2) = False
        frTransporte.Visible = False

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Reached for any error after On Error. The thread is aborted only if it was already created.
L0:
        If Not p_Trd Is Nothing Then
            If p_Trd.IsAlive = True Then p_Trd.Abort()
        End If
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Transporte Parâmetros Empresa")
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Dispatches toolbar keys. Any error inside jumps to L6, which shows it and resumes at L5 to
    ''' restore the cursor.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        Dim lSql As String = ""
        Dim ldDataLimite As Date
        Dim lSqlChave As String = ""

        On Error GoTo L6

        Select Case button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            ' Clears the screen, disables tab 1, enables code entry and sets lfModoEdicao to 1 so
            ' CR_Salva inserts.
            Case "INCLUI" '//-- inclui Empresa
                If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadEmpresa, 2) Then Exit Sub
                VB6Methods.Unload6(f77Filiais)
                Call sLimpaTela()
                SSTab1.TabEnabled(1) = False
                txtCodEmp.Enabled = True
                SSTab1.Enabled = True
                SSTab1.Tab = 0
                frEdicao.Enabled = True
                cmdAlteraChave.Enabled = False
                lfModoChave = False
                txtCodEmp.SetFocus()
                lfModoEdicao = 1
                CRTBAR1.CR_SetBarra("2201100")

            ' Reloads mCodEmpresa. The logged-in company, or any company when none is logged in,
            ' opens with the general fields locked, so only the activation key can be changed.
            Case "EDITA" '//-- Edição de Empresa
                If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadEmpresa, 2) Then Exit Sub
                VB6Methods.Unload6(f77Filiais)
                SSTab1.Enabled = True
                SSTab1.Tab = 0
                Call sBuscaEmpresa()
                If txtCodEmp.Text = HSIS.CodEmpresa Or Trim(HSIS.CodEmpresa) = "" Then
                    frEdicao.Enabled = False
                    cmdAlteraChave.Enabled = True
                    lfModoChave = True
                Else
                    frEdicao.Enabled = True
                    cmdAlteraChave.Enabled = False
                    lfModoChave = False
                End If

            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadEmpresa, 2) Then Exit Sub

                ' Required fields are checked in this order: code (message 557), razão social
                ' (510), holding (300). The first blank one stops the save.
                If Trim(txtCodEmp.Text) = "" Then
                    Call oErr.CR_Msg(557, 16, "Crítica")
                    If txtCodEmp.Enabled Then
                        txtCodEmp.SetFocus()
                    End If
                    Exit Sub
                End If

                If Trim(txtRzSoc.Text) = "" Then
                    Call oErr.CR_Msg(510, 16, "Crítica")
                    txtRzSoc.SetFocus()
                    Exit Sub
                End If


                If Trim(txtHolding.Text) = "" Then
                    Call oErr.CR_Msg(300, 16, "Crítica")
                    txtHolding.SetFocus()
                    Exit Sub
                End If

                If Trim(txChaveAtivacao.Text) = "" Then
                    ' A blank key becomes 0 so the CInt calls below do not fail. Non-numeric text
                    ' still raises and is caught at L6.
                    txChaveAtivacao.Text = 0
                End If

                MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With oEmp
                    lSql = ""
                    With CR_oLicencaUso
                        ' Builds a nine-character string from licence positions 10 to 18 in a
                        ' fixed non-sequential order. It is joined to the razão social with "*@"
                        ' as the text the key is validated against. lSql is reused here only as a
                        ' scratch string.
                        lSql = Mid(.CR_Licenca, 11, 1) & Mid(.CR_Licenca, 10, 1) & Mid(.CR_Licenca, 14, 1)
                        lSql = lSql & Mid(.CR_Licenca, 17, 1) & Mid(.CR_Licenca, 12, 1) & Mid(.CR_Licenca, 15, 1)
                        lSql = lSql & Mid(.CR_Licenca, 18, 1) & Mid(.CR_Licenca, 13, 1) & Mid(.CR_Licenca, 16, 1)
                    End With

                    ' When the combined check fails, a key matching the razão social alone is
                    ' accepted only up to a fixed cutoff date. After that date the save is
                    ' refused.
                    If Not CR77Lib.oLib.CR_f77ValidaChaveAtivacao(txtRzSoc.Text & "*@" & lSql, 77, CInt(txChaveAtivacao.Text)) Then
                        ldDataLimite = VB6Methods.CDate6(VB6Methods.Format6("31/07/2013", "dd/mm/yyyy"))
                        ' A positive day difference means today is past the cutoff.
                        If VB6VariantMethods.DateDiff6("d", ldDataLimite, Today) > 0 Then
                            Call oErr.CR_Msg(286, 16, "Crítica (Ln)")
                            ' Jumping to L5 skips the save and leaves the toolbar in its current
                            ' state.
                            GoTo L5
                        Else
                            If Not CR77Lib.oLib.CR_f77ValidaChaveAtivacao(txtRzSoc.Text, 77, CInt(txChaveAtivacao.Text)) Then
                                Call oErr.CR_Msg(286, 16, "Crítica (La)")
                                GoTo L5
                            End If
                        End If
                    End If

                    .CR_CodEmpresa = txtCodEmp.Text
                    .CR_RazaoSocial = txtRzSoc.Text
                    .CR_NomeFantasia = txtNmFant.Text
                    .CR_TipoEmpresa = liTpEmp
                    .CR_CodEmpresaHolding = txtHolding.Text
                    .CR_ChaveAtivacao = CInt(txChaveAtivacao.Text)
                    '//---------------------------------------------
                    .CR_Salva(lfModoEdicao)
                    ' This flag write and the empChave update below run before CR_Retorno is
                    ' checked.
                    fSalvaFlagVisualizaEmpresa(VB6SpecialMethods.ByVal6(.CR_CodEmpresa), CStr(VB6SpecialMethods.ByVal6(chkSuprimir.Value)))

                    ' The key goes to the company being saved, unlike cmdAlteraChave, which writes
                    ' to the logged-in company.
                    If CR77Lib.f77ExisteColunaTabela("EMPRESA", "empChave") Then
                        If Trim(txtChaveCript.Text) <> "" Then
                            lSqlChave = ""
                            lSqlChave = lSqlChave & " UPDATE EMPRESA SET "
                            lSqlChave = lSqlChave & " empChave = '" & Replace(Trim(txtChaveCript.Text), "'", "''") & "' "
                            lSqlChave = lSqlChave & " Where EmpCodEmpresa = '" & Replace(.CR_CodEmpresa, "'", "''") & "' "
                            HSIS.BDConexao.Execute(lSqlChave)
                        End If
                    End If

                    ' On success the change is audited and CANCELA is clicked, which clears the
                    ' fields and reloads the grid.
                    If .CR_Retorno = 0 Then
                        oAudit.CR_aNroModulo = HSIS.NroModulo
                        oAudit.CR_Registra("Cad. Empresa/" & If(lfModoEdicao = 1, "Inclui: ", "Edita: ") & txtCodEmp.Text & "-" & txtRzSoc.Text)

                        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)

                    End If
                    ' Runs after every save that passed validation, whatever CR_Retorno was.
                    CR77Lib.oModObj.CR_f77CtrGerEventoAlt("S-1000")
                End With
                SSTab1.TabEnabled(1) = True

            ' Unloads the branch form, leaves edit mode, clears the fields and reloads the grid.
            ' mCodEmpresa keeps its value.
            Case "CANCELA"
                VB6Methods.Unload6(f77Filiais)
                SSTab1.Enabled = False
                lfModoEdicao = 0
                sLimpaTela()
                sMostraEmpresas()
                CRTBAR1.CR_SetBarra("1202200")

            Case Else
        End Select

L5:

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L6:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação")
        Resume L5
        Resume

    End Sub

    ''' <summary>
    ''' Gives the database connection to PL1, oEmp and oParEmp before any query runs. It then sets
    ''' up the grid, lists the companies, loads the logged-in company and adjusts the layout for
    ''' certain CustomID values. An error unloads the form.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        On Error GoTo L0
        Me.Icon = FMDI.Icon

        Top = 45
        Left = 45

        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
        End With

        With oEmp
            .CR_BDClasse = HSIS.BDClasse
            .CR_BDConexao = HSIS.BDConexao
            .CR_TempPath = HSIS.DiretorioTemp
        End With

        With oParEmp
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1202200")

        With grEmp

            .Cols = 2
            Const Tb As Short = 230
            ' Same row sizing as sMostraEmpresas: height divided by 230.
            .Rows = CInt(.Height / Tb)

            .Row = 0
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Alinhamento central
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Alinhamento central
            .ColWidth(0) = 1200
            ' Column 1 takes the remaining width: 1545 is the 1200 of column 0 plus a margin of
            ' 345.
            .ColWidth(1) = CInt(.Width - 1545)
            .Col = 0
            .Text = "Cód."
            .Col = 1
            .Text = "Empresa"

        End With

        cbTpEmp.AddItem("CNPJ")
        cbTpEmp.AddItem("CEI/CPF")

        ' Set before ListIndex so that cbTpEmp_Click only updates liTpEmp.
        lfLoading = True
        cbTpEmp.ListIndex = 0
        lfModoEdicao = 0
        Call sMostraEmpresas()

        mCodEmpresa = HSIS.CodEmpresa
        Call sBuscaEmpresa()

        ' sBuscaEmpresa clears lfLoading on exit, so it is set again while the rest of the form is
        ' prepared.
        lfLoading = True
        lblEmpresaOrigem.Caption = ""

        SSTab1.TabVisible(2) = False
        frTransporte.Visible = False

        ' Only these CustomID values show the suppress-display checkbox, and the edit frame is
        ' resized to match.
        If HSIS.CustomID = "CST0003" Or HSIS.CustomID = "CST0015" Then
            chkSuprimir.Visible = True
            lblExibir.Visible = True
            frEdicao.Height = 2610
            frEdicao.Top = 24
        Else
            chkSuprimir.Visible = False
            lblExibir.Visible = False
            frEdicao.Height = 2310
            frEdicao.Top = 39
        End If

        frmChave.Visible = True
        ' Without the empChave column the form warns and ends the whole application.
        If Not CR77Lib.f77ExisteColunaTabela("EMPRESA", "empChave") Then
            MessageBox.Show("Por favor rodar o serviço 807!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            frmChave.Visible = False
            VB6Methods.ApplicationExit6()
            End
        End If

        lfLoading = False

        Exit Sub

L0:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Cadastro de Empresas")
        VB6Methods.Unload6(Me)
    End Sub

    ''' <summary>
    ''' Unsaved changes ask the user first. Yes clicks save and cancels the close. After that, if
    ''' CR_HoldingUnica returns 1, a second prompt cancels the close when answered Yes. Assigning
    ''' True to the Short Cancel stores -1.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload


        Dim lMsgRet As Short

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crGrava) Then
            lMsgRet = oErr.CR_Msg(1, 36, "Aviso")
            Select Case lMsgRet
                Case MsgBoxResult.Yes 'Grava
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crGrava)
                    Cancel = True
                Case Else
            End Select
        End If

        Select Case oEmp.CR_HoldingUnica()
            Case 1 'TRUE, É Holding
                lMsgRet = oErr.CR_Msg(730, 36, "Aviso")
                If lMsgRet = MsgBoxResult.Yes Then
                    Cancel = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Errors are ignored so that closing always goes ahead. The branch form is closed and oEmp is
    ''' released.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        VB6Methods.Unload6(f77Filiais)
        oEmp = Nothing
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Loads the single record for mCodEmpresa (CR_TotalSet False) into the fields under lfLoading.
    ''' It also loads the logo for this station, the display flag and the encrypted key. If the
    ''' record is not found, the fields keep their current values.
    ''' </summary>
    Private Sub sBuscaEmpresa()

        On Error GoTo L1

        Dim lsLogoT As String = ""
        Dim lBase As New CRLicMgr80.CRLicencaUso
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        lfLoading = True

        With oEmp
            .CR_CodEmpresa = mCodEmpresa
            .CR_TotalSet = False
            Call .CR_BuscaEmpresas()
            If .CR_Retorno = 0 Then
                txtCodEmp.Text = .CR_CodEmpresa
                txtRzSoc.Text = .CR_RazaoSocial
                txtNmFant.Text = .CR_NomeFantasia
                If .CR_TipoEmpresa = "1" Then
                    cbTpEmp.ListIndex = 0
                Else
                    cbTpEmp.ListIndex = 1
                End If
                txtHolding.Text = .CR_CodEmpresaHolding
                txtNomeHolding.Text = CR77Lib.oModObj.CR_fBuscaEmpNome(txtHolding.Text)
                ' Setting chkHolding fires its click handler, which copies the code and name into
                ' the holding fields when the value is 1.
                If .CR_CodEmpresa = .CR_CodEmpresaHolding Then
                    chkHolding.Value = 1
                Else
                    chkHolding.Value = 0
                End If

                txChaveAtivacao.Text = .CR_ChaveAtivacao

                .CR_NroEstacao = HSIS.NroEstacao
                lsLogoT = .CR_BuscaLogotipo()
                ' An empty path clears the picture, so a logo from the previous company does not
                ' stay on screen.
                If lsLogoT <> "" Then
                    picLogo.Picture = VB6Methods.LoadPicture6(lsLogoT)
                Else
                    picLogo.Picture = VB6Methods.LoadPicture6(Nothing)
                End If

                chkSuprimir.Value = fBuscaFlagVisualizaEmpresa(VB6SpecialMethods.ByVal6(.CR_CodEmpresa))
                txtChaveCript.Text = fBuscaChaveCript(VB6SpecialMethods.ByVal6(.CR_CodEmpresa))

                SSTab1.TabEnabled(1) = True
                txtCodEmp.Enabled = False
                cmdFiliais.Enabled = True

                lblEmpresaOrigem.Caption = ""
                txEmpresaOrigem.Text = ""
                SSTab1.TabVisible(2) = False
                frTransporte.Visible = False

                With oParEmp
                    .EmpCodEmpresa = mCodEmpresa
                    .TotalSet = True
                    .MontaSet()
                    ' A nonzero return for this company's parameter set shows the transport tab so
                    ' parameters can be copied from another company.
                    If .Retorno <> 0 Then
                        SSTab1.TabVisible(2) = True
                        frTransporte.Visible = True
                    End If
                End With

            End If
        End With

L0:
        lfLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela")
        Resume L0
        Resume
    End Sub

    ''' <summary>
    ''' Resets every field under lfLoading, so nothing marks the toolbar. It leaves the code field
    ''' and the tab control disabled; INCLUI enables them again afterwards.
    ''' </summary>
    Private Sub sLimpaTela()

        lfLoading = True
        txtCodEmp.Enabled = False
        txtCodEmp.Text = ""
        txtRzSoc.Text = ""
        txtNmFant.Text = ""
        txtHolding.Text = ""
        txtNomeHolding.Text = ""
        txChaveAtivacao.Text = ""
        txtChaveCript.Text = ""
        cbTpEmp.ListIndex = 0
        lblEmpresaOrigem.Caption = ""
        txEmpresaOrigem.Text = ""
        SSTab1.TabVisible(2) = False
        frTransporte.Visible = False

        chkSuprimir.Value = 0
        SSTab1.Tab = 0
        SSTab1.Enabled = False
        cmdFiliais.Enabled = False
        lfLoading = False

    End Sub

    ''' <summary>
    ''' Unsaved changes first prompt the user. Yes saves and stops. Any other answer clicks CANCELA,
    ''' which reloads the grid, before the clicked row's code is read. This only selects the
    ''' company; loading it into the fields happens through EDITA.
    ''' </summary>
    Private Sub grEmp_Click() Handles grEmp.Click

        Dim lMsgRet As Short

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crGrava) Then
            lMsgRet = oErr.CR_Msg(1, 36, "Aviso")
            Select Case lMsgRet
                Case Is = MsgBoxResult.Yes 'Grava
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crGrava)
                    Exit Sub
                Case Else
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
            End Select
        End If

        With grEmp
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
                Exit Sub
            End If

            mCodEmpresa = .Text
            txtCodEmp.Text = .Text
            cmdFiliais.Enabled = True

            ' Extends the selection to the last column so the whole row is highlighted.
            .ColSel = .Cols - 1
            CRTBAR1.CR_SetBarra("2102100")

        End With

    End Sub

    ''' <summary>
    ''' Same selection as a single click, then clicks EDITA to load the company.
    ''' </summary>
    Private Sub grEmp_DblClick() Handles grEmp.DblClick

        Dim lMsgRet As Short

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crGrava) Then
            lMsgRet = oErr.CR_Msg(1, 36, "Aviso")
            Select Case lMsgRet
                Case MsgBoxResult.Yes
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crGrava)
                    Exit Sub
                Case Else : CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
            End Select
        End If

        With grEmp
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
                Exit Sub
            End If

            mCodEmpresa = .Text
            txtCodEmp.Text = .Text
            cmdFiliais.Enabled = True

            .ColSel = .Cols - 1
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEdita)

        End With

    End Sub

    ''' <summary>
    ''' Indice 0 fills the holding fields and any other index fills the transport source. A false
    ''' Status clears the matching pair.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = True Then
            If Indice = 0 Then
                txtHolding.Text = PL1.Retorno1
                txtNomeHolding.Text = PL1.Retorno2
            Else
                txEmpresaOrigem.Text = PL1.Retorno1
                lblEmpresaOrigem.Caption = PL1.Retorno2
            End If
        Else
            If Indice = 0 Then
                txtHolding.Text = ""
                txtNomeHolding.Text = ""
            Else
                txEmpresaOrigem.Text = ""
                lblEmpresaOrigem.Caption = ""
            End If
        End If

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Ignored while loading and in lfModoChave, so editing only the key there does not bring up
    ''' the normal save state.
    ''' </summary>
    Private Sub txChaveAtivacao_Change() Handles txChaveAtivacao.Change

        If lfLoading Then Exit Sub
        If lfModoChave Then Exit Sub


        CRTBAR1.CR_SetBarra("1201100")

    End Sub

    Private Sub txtChaveCript_Change() Handles txtChaveCript.Change
        If lfLoading Then Exit Sub
        If lfModoChave Then Exit Sub

        CRTBAR1.CR_SetBarra("1201100")
    End Sub

    ''' <summary>
    ''' Enter warns when the typed code already belongs to a company. It only warns and does not
    ''' block a later save.
    ''' </summary>
    Private Sub txtCodEmp_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txtCodEmp.KeyDown

        If KeyCode = 13 Then
            If CR77Lib.oModObj.CR_fBuscaEmpNome(txtCodEmp.Text) <> "" Then
                Call oErr.CR_Msg(4, 64, "Crítica") '//"Empresa JÁ Cadastrada."
                txtCodEmp.SetFocus()
                Exit Sub
            End If
        End If

    End Sub

    Private Sub txtHolding_Change() Handles txtHolding.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("1201100")
    End Sub

    ''' <summary>
    ''' Enter looks up the holding name. An empty result means the code was not found and shows
    ''' message 17.
    ''' </summary>
    Private Sub txtHolding_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txtHolding.KeyDown

        If KeyCode = 13 Then
            txtNomeHolding.Text = CR77Lib.oModObj.CR_fBuscaEmpNome(txtHolding.Text)
            If txtNomeHolding.Text = "" Then
                Call oErr.CR_Msg(17, 16, "Empresa Líder") '"O Código da Empresa Líder não é Válido!")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Like the other text fields, a user edit switches the toolbar into edit state.
    ''' </summary>
    Private Sub txtNmFant_Change() Handles txtNmFant.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("1201100")
    End Sub

    Private Sub txtNomeHolding_Change() Handles txtNomeHolding.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("1201100")
    End Sub

    Private Sub txtRzSoc_Change() Handles txtRzSoc.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("1201100")
    End Sub
End Class
