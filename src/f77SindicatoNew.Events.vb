' Maintains the records read through oSind: Form_Load binds the data objects to the HSIS
' connection and fills grGrid with every record, and picking a row copies its code into txCodSind.
' sBuscaDados then loads that record into the text boxes and option groups, and shows its excluded
' days for the year in txAno when the SINDICATO_DIAS_EXCL_FCOLET table exists. The shared flag
' lfLoading is held True while code fills controls, so the Change and Click handlers only move the
' toolbar to the edited state ("2221102") on user input. CRTBAR1 drives the workflow through
' CR_SetBarra strings and simulated button clicks.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Partial Friend Class f77SindicatoNew
    Inherits VB6Form
    ''' <summary>
    ''' Form_Load replaces this instance before the preview dimensions are set on it.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    Dim oSind As New o77SindicatoNew
    Dim oSindDiaExcl As New o77SindDiasExcFerCol

    ''' <summary>
    ''' Filled from P_CAD.P_Priv.CadSindic in Form_Load.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Holds the text of the last non-blank cell clicked in grDiasExcl. A blank cell leaves the
    ''' previous value in place.
    ''' </summary>
    Dim dtDiaExcluido As String

    ''' <summary>
    ''' CGCFormat and cgcmask are both filled by CR_fGetMascEdicao in Form_Load, and cgcmask becomes
    ''' the mask of txeCGC.
    ''' </summary>
    Public CGCFormat As String = ""
    Public cgcmask As String = ""

    Dim oParSind As New oParamSindicato

    ''' <summary>
    ''' Construction runs InitializeComponents, which wraps the designer controls in control arrays.
    ''' In opForCalcMedAvPrv, opForApurBase13 and opForCalcMed13, index 0 is the _001 control and
    ''' index 1 is _000. The other two arrays keep _000 at index 0. The Click handlers and
    ''' sBuscaDados below select behaviour by these indexes, so reordering an array changes which
    ''' button means what.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        CRDater1 = New VB6ControlArray(Of CRDater80.CRDater)(New CRDater80.CRDater() {CRDater1_001})
        opForCalcMedAvPrv = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opForCalcMedAvPrv_001, opForCalcMedAvPrv_000})
        opForCalcMedFer = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opForCalcMedFer_000, opForCalcMedFer_001})
        opForApurBaseFer = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opForApurBaseFer_000, opForApurBaseFer_001})
        opForApurBase13 = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opForApurBase13_001, opForApurBase13_000})
        opForCalcMed13 = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opForCalcMed13_001, opForCalcMed13_000})
        Me.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the designer components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        ' This runs before On Error is set, so a failure here is not routed to L0.
        setaHelpContextID(Me)
        On Error GoTo L0

        Me.Icon = CType(FMDI, VB6Form).Icon
        Me.Left = 45
        Me.Top = 45

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1202201")

        ' Report1 must be created here, before CR_s77SetRPreviewDim sizes its preview from the
        ' form caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' Both data objects and the picklist must have the connection before smostragrid and any
        ' search runs.
        oSind.BD = HSIS.BDConexao
        oSind.TipoBanco = HSIS.BDClasse

        oSindDiaExcl.BDConexao = HSIS.BDConexao
        oSindDiaExcl.BDClasse = HSIS.BDClasse

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao

        lsUsrPrivInd = P_CAD.P_Priv.CadSindic
        'O tab de pagto. não será usado por enquanto
        SSTab1.Tab = 0
        SSTab1.TabEnabled(1) = False

        With grGrid
            .Cols = 3
            ' The visible row count comes from the control height. A height of 2300 gives 2300 /
            ' 230 = 10 rows, including the header row.
            .Rows = .Height / 230
            .Row = 0
            .Col = 0
            .ColWidth(0) = 1200
            .FixedAlignment(0) = 4
            .Text = "Código"
            .Col = 1
            .ColWidth(1) = 6700
            .FixedAlignment(1) = 4
            .Text = "Denominação"
            .Col = 2
            .ColWidth(2) = 1100
            .FixedAlignment(2) = 3
            .Text = "Habilitado"
        End With

        ' The form is shown and painted before the slow grid fill, so the user sees it while
        ' records load.
        Me.Show(0, Nothing)
        VB6Methods.DoEvents6()
        Me.Refresh()

        ' lfLoading stays True through the setup below, so setting txAno.Text does not trigger
        ' txAno_Change and its reload.
        lfLoading = True
        ' A result above zero means the CGC mask could not be read. Loading then stops before the
        ' grid is filled.
        If CR77Lib.oModObj.CR_fGetMascEdicao(4, "global", cgcmask, CGCFormat) > 0 Then
            oErr.CR_Msg(30, 64, "Crítica")
            Exit Sub
        End If
        txeCGC.Mask = cgcmask

        smostragrid()
        grDiasExcl.Cols = 1
        grDiasExcl.Rows = grDiasExcl.Height / 220
        grDiasExcl.FixedAlignment(0) = 4
        grDiasExcl.ColWidth(0) = 1700

        ' The excluded-days tab exists only when this table is found. bIdFerColetExcl keeps the
        ' answer for sBuscaDados, and the default range covers 01/01 to 31/12 of the current year.
        If CR77Lib.oModObj.CR_f77ExisteColunaTabela("SINDICATO_DIAS_EXCL_FCOLET", "*") Then
            SSTab2.TabVisible(2) = True
            bIdFerColetExcl = True
            txAno.Text = Year(Today)
            DtInicio = "01/01/" & txAno.Text
            DtInicio = VB6Methods.Format6(DtInicio, "dd/mm/yyyy", 0, 0)
            DtFinal = "31/12/" & txAno.Text
            DtFinal = VB6Methods.Format6(DtFinal, "dd/mm/yyyy", 0, 0)
        Else
            SSTab2.TabVisible(2) = False
            bIdFerColetExcl = False
        End If

        lfLoading = False

        Exit Sub
L0:
        ' Any load error is reported here, and the mouse pointer is reset.
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carga Sindicato")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Lists all records in grGrid, one per row from row 1. The grid grows so that a blank row
    ''' always follows the last record, and clicking that blank row starts a search.
    ''' </summary>
    Private Sub smostragrid()
        On Error GoTo L1

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        'Atualiza Grid
        With grGrid
            ' Dropping to one row discards the old data rows and keeps the header. Resizing to the
            ' height then restores the blank rows.
            .Rows = 1
            .Rows = .Height / 235
            Dim i As Short
            With oSind
                ' TpAcesso 0 asks MontaSet for the full listing. Retorno 0 means a current record
                ' is available, and LeProximo moves on until Retorno changes.
                .TpAcesso = 0
                .MontaSet()
                i = 1
                Do While .Retorno = 0
                    grGrid.Row = i
                    grGrid.Col = 0
                    grGrid.ColAlignment(0) = 0
                    grGrid.Text = .CodSindicato
                    grGrid.Col = 1
                    grGrid.ColAlignment(1) = 0
                    grGrid.Text = .NomeSindicato

                    grGrid.Col = 2
                    grGrid.ColAlignment(2) = 4
                    ' A Habilitado value of 1 is shown as "Não", and any other value is shown as
                    ' "Sim".
                    grGrid.Text = If(.Habilitado = 1, "Não", "Sim")
                    i = i + 1
                    ' With 10 rows, writing row 9 leaves i at 10, which is greater than 9, so Rows
                    ' becomes 11 and an empty row stays at the bottom.
                    If i > grGrid.Rows - 1 Then
                        grGrid.Rows = i + 1
                    End If

                    .LeProximo()
                    VB6Methods.DoEvents6()
                Loop
            End With
        End With
L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        ' After showing the error, Resume L0 restores the normal pointer.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0
    End Sub

    ''' <summary>
    ''' Fills grDiasExcl with the excluded days of the sindicato in txCodSind, limited to DtInicio
    ''' through DtFinal. DtInicio and DtFinal must already hold that year's range.
    ''' </summary>
    Private Sub smostragridDiasExcl()
        On Error GoTo L0

        Dim i As Short
        Dim resp As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        'Atualiza Grid Dias Excluídos de Férias Coletivas, se for o caso.
        grDiasExcl.Clear()
        sMontaCabecDiasExcl()
        With oSindDiaExcl
            .CodSindicato = txCodSind.Text
            .DtInicio = DtInicio
            .DtFinal = DtFinal
            ' Retorno not 0 right after MontaSet means there are no days in range, so the grid
            ' keeps only its header.
            .TotalSet = True
            .MontaSet()
            If .Retorno <> 0 Then
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
        End With
        i = 1
        ' The first record is written before any read, and each LeProximo is checked afterwards.
        ' Every record is written once, and the loop ends at the first nonzero Retorno.
        Do While True
            grDiasExcl.Row = i
            grDiasExcl.Col = 0
            grDiasExcl.CellAlignment = 5
            grDiasExcl.Text = VB6Methods.Format6(oSindDiaExcl.DiaExcluido, "dd/mm/yyyy", 0, 0)
            i = i + 1
            If i > grDiasExcl.Rows - 1 Then
                grDiasExcl.Rows = i + 1
            End If
            oSindDiaExcl.LeProximo()
            If oSindDiaExcl.Retorno <> 0 Then
                Exit Do
            End If
        Loop
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L0:
        ' A response of 5 from the error handler resumes at the statement after the failing one.
        ' Any other response abandons the fill.
        resp = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição Dias Excluídos")
        If resp = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' An active Cancel button means an edit is open. When the user answers 6 (Yes), the edit
        ' is cancelled through the toolbar and the close is stopped.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.tbCancelar) Then
            If oErr.CR_Msg(1, 36, "Aviso") = 6 Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCancelar)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Loads the record whose code is in txCodSind (TpAcesso 1) into every field. lfLoading keeps
    ''' the Change handlers from marking the form as edited while this happens.
    ''' </summary>
    Private Sub sBuscaDados()
        On Error GoTo L1

        lfLoading = True

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oSind
            .CodSindicato = txCodSind.Text
            .TpAcesso = 1

            .MontaSet()

            ' The code is written back from the record, so txCodSind shows the stored value.
            txCodSind.Text = .CodSindicato
            txeDtUltDissidio.Text = CStr(.DataDissidio)
            txNomeSind.Text = .NomeSindicato
            txDirigSind.Text = .DirigenteSindical
            txMesContrib.Text = CStr(.MesContribSind)
            txEstMater.Text = CStr(.EstabilLicMater)
            txEstSind.Text = CStr(.EstabilDirSindic)
            txEndRua.Text = .EndRua
            txEndNumero.Text = .EndNumero
            txEndComplem.Text = .EndComplem
            txEndBairro.Text = .EndBairro
            txEndCidade.Text = .EndCidade
            txEndEstado.Text = .EndEstado
            txeEndCep.Text = .EndCEP
            txTelefone.Text = .Telefone
            txRamal.Text = .Ramal
            txFax.Text = .Fax
            txeCGC.Text = .CGCCompleto
            txCodSindical.Text = .CodigoSindical

            chkHabilitado.Value = .Habilitado

            ' Each option group maps stored value 1 to index 0 and 2 to index 1, and clears both
            ' buttons for any other value.
            If .ForCalcMed13 = 1 Then
                opForCalcMed13(0).Value = True
            ElseIf .ForCalcMed13 = 2 Then
                opForCalcMed13(1).Value = True
            Else
                opForCalcMed13(0).Value = False
                opForCalcMed13(1).Value = False
            End If
            ' For 13 and Fer, the month counts are loaded only under value 1. For AvPrv, they are
            ' loaded only under value 2, which matches which index each Click handler enables.
            If .ForApurBase13 = 1 Then
                opForApurBase13(0).Value = True
                txQtdeMeses13.Text = CStr(.QtdeMeses13)
                txMaioresMeses13.Text = CStr(.MaioresMeses13)
            ElseIf .ForApurBase13 = 2 Then
                opForApurBase13(1).Value = True
            Else
                opForApurBase13(0).Value = False
                opForApurBase13(1).Value = False
            End If
            If .ForCalcMedFer = 1 Then
                opForCalcMedFer(0).Value = True
            ElseIf .ForCalcMedFer = 2 Then
                opForCalcMedFer(1).Value = True
            Else
                opForCalcMedFer(0).Value = False
                opForCalcMedFer(1).Value = False
            End If

            If .ForApurBaseFer = 1 Then
                opForApurBaseFer(0).Value = True
                txQtdeMesesFer.Text = CStr(.QtdeMesesFer)
                txMaioresMesesFer.Text = CStr(.MaioresMesesFer)
            ElseIf .ForApurBaseFer = 2 Then
                opForApurBaseFer(1).Value = True
            Else
                opForApurBaseFer(0).Value = False
                opForApurBaseFer(1).Value = False
            End If
            If .ForCalcMedAvPrv = 1 Then
                opForCalcMedAvPrv(0).Value = True
            ElseIf .ForCalcMedAvPrv = 2 Then
                opForCalcMedAvPrv(1).Value = True
                txQtdeMesesAvPrv.Text = CStr(.QtdeMesesAvPrv)
                txMaioresMesesAvPrv.Text = CStr(.MaioresMesesAvPrv)
            Else
                opForCalcMedAvPrv(0).Value = False
                opForCalcMedAvPrv(1).Value = False
            End If

        End With
        ' The excluded-days grid is refreshed only when the table was found at load. It uses
        ' whatever range txAno last set.
        If bIdFerColetExcl Then
            SSTab2.TabEnabled(2) = True
            smostragridDiasExcl()
        End If
L0:
        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        ' The error is shown, and Resume L0 still clears lfLoading and the pointer.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Busca Sindicato", 0)
        Resume L0
        Resume
    End Sub

    Private Sub grdiasexcl_Click() Handles grDiasExcl.Click
        ' Column 0 is selected so Text reads the date cell. A blank row disables the delete
        ' button.
        grDiasExcl.Col = 0
        If Trim(grDiasExcl.Text) = "" Then
            cmdExcluiDiasExcl.Enabled = False
        Else
            dtDiaExcluido = grDiasExcl.Text
            cmdExcluiDiasExcl.Enabled = True
        End If
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            ' A blank code cell starts a search. Otherwise the code is copied, the whole row is
            ' highlighted, and the toolbar gets its selected-record state.
            .Col = 0
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbPesquisar)
            Else
                txCodSind.Text = .Text
                .ColSel = .Cols - 1
                CRTBAR1.CR_SetBarra("2112101")
            End If
        End With
    End Sub

    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            ' Behaves like a single click, but a filled row goes straight into editing through the
            ' Alterar button.
            .Col = 0
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbPesquisar)
            Else
                txCodSind.Text = .Text
                .ColSel = .Cols - 1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbAlterar)
            End If
        End With
    End Sub

    Private Sub opForApurBase13_Click(ByRef Index As Short)
        ' Index 0 enables the month-count fields. Index 1 empties and disables them, and the
        ' emptied text also fires their Change handlers.
        If Index = 0 Then
            txQtdeMeses13.Enabled = True
            txMaioresMeses13.Enabled = True
        Else
            txQtdeMeses13.Text = ""
            txMaioresMeses13.Text = ""
            txQtdeMeses13.Enabled = False
            txMaioresMeses13.Enabled = False
        End If
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub opForApurBaseFer_Click(ByRef Index As Short)
        If Index = 0 Then
            txQtdeMesesFer.Enabled = True
            txMaioresMesesFer.Enabled = True
        Else
            txQtdeMesesFer.Text = ""
            txMaioresMesesFer.Text = ""
            txQtdeMesesFer.Enabled = False
            txMaioresMesesFer.Enabled = False
        End If
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub opForCalcMed13_Click(ByRef Index As Short)
        ' Index 0 clears and locks the whole base group and its month fields. Index 1 only
        ' re-enables the two base buttons, and the month fields wait for opForApurBase13 index 0.
        If Index = 0 Then
            opForApurBase13(0).Value = False
            opForApurBase13(1).Value = False
            opForApurBase13(0).Enabled = False
            opForApurBase13(1).Enabled = False
            txQtdeMeses13.Text = ""
            txMaioresMeses13.Text = ""
            txQtdeMeses13.Enabled = False
            txMaioresMeses13.Enabled = False
        Else
            opForApurBase13(0).Enabled = True
            opForApurBase13(1).Enabled = True
        End If
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub opForCalcMedAvPrv_Click(ByRef Index As Short)
        ' The mapping here is reversed from the other groups: index 1 enables the month fields,
        ' and index 0 empties and disables them.
        If Index = 0 Then
            txQtdeMesesAvPrv.Text = ""
            txMaioresMesesAvPrv.Text = ""
            txQtdeMesesAvPrv.Enabled = False
            txMaioresMesesAvPrv.Enabled = False
        Else
            txQtdeMesesAvPrv.Enabled = True
            txMaioresMesesAvPrv.Enabled = True
        End If
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub opForCalcMedFer_Click(ByRef Index As Short)
        ' Mirrors opForCalcMed13_Click for the Fer group.
        If Index = 0 Then
            opForApurBaseFer(0).Value = False
            opForApurBaseFer(1).Value = False
            opForApurBaseFer(0).Enabled = False
            opForApurBaseFer(1).Enabled = False
            txQtdeMesesFer.Text = ""
            txMaioresMesesFer.Text = ""
            txQtdeMesesFer.Enabled = False
            txMaioresMesesFer.Enabled = False
        Else
            opForApurBaseFer(0).Enabled = True
            opForApurBaseFer(1).Enabled = True
        End If
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Status False means the picklist closed without a choice, so only the pointer is reset.
        If Status = False Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        txEndEstado.Text = PL1.Retorno1
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    End Sub

    ''' <summary>
    ''' Empties every field for a new entry and sets each of the three calculation groups to index
    ''' 0. The trailing lfLoading = False lets later edits mark the form again.
    ''' </summary>
    Private Sub sLimpaTela()
        lfLoading = True
        txCodSind.Enabled = True
        txeCGC.Text = ""
        txCodSind.Text = ""
        txeDtUltDissidio.Text = ""
        txNomeSind.Text = ""
        txDirigSind.Text = ""
        txMesContrib.Text = ""
        txEstMater.Text = ""
        txEstSind.Text = ""
        txEndRua.Text = ""
        txEndNumero.Text = ""
        txEndComplem.Text = ""
        txEndBairro.Text = ""
        txEndCidade.Text = ""
        txEndEstado.Text = ""
        txeEndCep.Text = ""
        txTelefone.Text = ""
        txRamal.Text = ""
        txFax.Text = ""
        txCodSindical.Text = ""

        chkHabilitado.Value = 0
        opForCalcMed13(0).Value = True
        opForCalcMedFer(0).Value = True
        opForCalcMedAvPrv(0).Value = True
        lfLoading = False

    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Coming back to the list tab triggers a search through the toolbar.
        If SSTab1.Tab = 0 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbPesquisar)
        End If
    End Sub

    Private Sub txAno_Change() Handles txAno.Change
        On Error Resume Next

        If lfLoading = True Then
            Exit Sub
        End If

        ' The range is rebuilt only once four characters are typed. A year whose Val is 0, such as
        ' "0000", is rejected and focus returns to txAno.
        If VB6Methods.Len6(txAno.Text) = 4 Then
            If Val(Trim(txAno.Text)) = 0 Then
                CR77Lib.oErr.CR_Msg(514, 64, "Crítica")
                txAno.SetFocus()
                Exit Sub
            End If
            DtInicio = "01/01/" & txAno.Text
            DtInicio = VB6Methods.Format6(DtInicio, "dd/mm/yyyy", 0, 0)
            DtFinal = "31/12/" & txAno.Text
            DtFinal = VB6Methods.Format6(DtFinal, "dd/mm/yyyy", 0, 0)
            smostragridDiasExcl()
        End If
    End Sub

    Private Sub txAno_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txAno.KeyDown
        ' Enter runs the same check as txAno_Change, and also reports a year shorter than four
        ' characters (message style 704).
        If KeyCode = 13 Then
            If VB6Methods.Len6(txAno.Text) = 4 Then
                If Val(Trim(txAno.Text)) = 0 Then
                    CR77Lib.oErr.CR_Msg(514, 64, "Crítica")
                    txAno.SetFocus()
                    Exit Sub
                End If
                DtInicio = "01/01/" & txAno.Text
                DtInicio = VB6Methods.Format6(DtInicio, "dd/mm/yyyy", 0, 0)
                DtFinal = "31/12/" & txAno.Text
                DtFinal = VB6Methods.Format6(DtFinal, "dd/mm/yyyy", 0, 0)
                smostragridDiasExcl()
            Else
                CR77Lib.oErr.CR_Msg(514, 704, "Crítica")
                txAno.SetFocus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler and the other Change handlers below move the toolbar to the edited state only
    ''' when lfLoading is False.
    ''' </summary>
    Private Sub txCodSindical_Change() Handles txCodSindical.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txDirigSind_Change() Handles txDirigSind.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txeCGC_Change() Handles txeCGC.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txeDtUltDissidio_Change() Handles txeDtUltDissidio.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txeEndCep_Change() Handles txeEndCep.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txeEndCep_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeEndCep.KeyDown
        If KeyCode = 13 Then
            ' Enter looks up the address for the CEP. On success, the street, district, city and
            ' state are overwritten from I_LogrCep.
            If CR77Lib.CR_f77BuscaLogradouro(txEndRua.Text, CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep), I_LogrCep) Then
                txEndRua.Text = I_LogrCep.NoLogr
                txEndBairro.Text = I_LogrCep.Bairro
                txEndCidade.Text = I_LogrCep.Cidade
                txEndEstado.Text = I_LogrCep.UnidFed
            End If
        End If
    End Sub

    Private Sub txEndBairro_Change() Handles txEndBairro.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txEndCidade_Change() Handles txEndCidade.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txEndComplem_Change() Handles txEndComplem.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txEndEstado_Change() Handles txEndEstado.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txEndEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEndEstado.KeyDown
        If KeyCode = 13 Then
            ' The state is uppercased before lookup, and an unknown code keeps focus in the field.
            ' Uppercasing also fires txEndEstado_Change.
            If Trim(txEndEstado.Text) <> "" Then
                txEndEstado.Text = UCase(txEndEstado.Text)
                If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                    txEndEstado.SetFocus()
                End If
            End If
        End If
    End Sub

    Private Sub txEndNumero_Change() Handles txEndNumero.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txEndRua_Change() Handles txEndRua.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txEstMater_Change() Handles txEstMater.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txEstSind_Change() Handles txEstSind.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txFax_Change() Handles txFax.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txMaioresMeses13_Change() Handles txMaioresMeses13.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txMaioresMesesAvPrv_Change() Handles txMaioresMesesAvPrv.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txMaioresMesesFer_Change() Handles txMaioresMesesFer.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txMesContrib_Change() Handles txMesContrib.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txMesContrib_KeyPress(ByRef KeyAscii As Short) Handles txMesContrib.KeyPress
        ' Any key outside 0-9 and backspace beeps and is dropped.
        If (KeyAscii < Asc("0") Or KeyAscii > Asc("9")) And KeyAscii <> 8 Then
            Beep()
            Beep()
            KeyAscii = 0
        End If
    End Sub

    Private Sub txNomeSind_Change() Handles txNomeSind.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    ''' <summary>
    ''' These month-count handlers also run when the option Click handlers empty the fields.
    ''' </summary>
    Private Sub txQtdeMeses13_Change() Handles txQtdeMeses13.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txQtdeMesesAvPrv_Change() Handles txQtdeMesesAvPrv.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txQtdeMesesFer_Change() Handles txQtdeMesesFer.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txRamal_Change() Handles txRamal.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

    Private Sub txTelefone_Change() Handles txTelefone.Change
        If lfLoading = False Then CRTBAR1.CR_SetBarra("2221102")
    End Sub

End Class
