Imports System.ComponentModel
Imports CRSql80.basDataAccess
Imports CRSelMat80.CRMATR
Imports CRToolBar80


Partial Friend Class f77CadNiveisAprovacao
    Inherits VBLibrary.VB6Form

    ''Propriedades de Formulário
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios()
    Private oWebAprov As New o77WebAprovacao
    Private oWebAprovStatus As New o77WebAprovacaoStatus

    ''' <summary>
    ''' Set while the screen is filled in by code, so the Click, Change and Resposta handlers skip
    ''' marking the record as edited.
    ''' </summary>
    Private lfLoading As Boolean
    Private lsUsrPrivInd As String = ""

    Private CGCFormat As String = ""
    Private cgcmask As String = ""
    Private CodMnIBGEmask As String = ""
    Private CodMnIBGEFormat As String = ""

    'variavel criada para guardar o codes das pessoas
    Private mCodPessoa(10) As Integer
    Private mCodPessoaResp As Integer

    Private components As IContainer
    Public txSN As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public optNivel10 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel9 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel8 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel7 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel6 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel5 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel4 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel3 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel2 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optNivel1 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        Dim c As Short
        With grGrid
            ' Column 0 holds the routine name, so Text below reads that cell.
            .Col = 0
            ' A blank first cell means an empty row. Stay on the grid rather than opening the form
            ' with no routine.
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.btnIrGrid)
                Exit Sub
            End If
            ' The match must be exact against the combo text. If no entry matches, ListIndex keeps
            ' its earlier value and the form opens on that routine.
            For c = 0 To cbRotina.ListCount - 1
                If cbRotina.List(c) = .Text Then
                    cbRotina.ListIndex = c
                    Exit For
                End If
            Next
            ' Extend the selection to the last column so the whole row is highlighted.
            .ColSel = .Cols - 1
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.btnIrTela)
        End With
    End Sub

    ''Chamar a função de limpar tela
    Private Sub sLimpaTela()
        ' Raise the flag before clearing, or every control reset by Inicializa would fire its
        ' handler and flip the toolbar into edit mode on an empty screen.
        lfLoading = True
        Inicializa()
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Level 1 drives slot 0 of CRMATR and txSN. Each level N uses slot N-1 in the same way. Index
    ''' 2 opens the person picker, index 1 opens the yes/no box, and any other index leaves both
    ''' locked.
    ''' </summary>
    Private Sub optNivel1_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        ' The same toolbar state is set by every edit handler on this screen. Keep the strings in
        ' step if one changes.
        CRTBAR1.CR_SetBarra("222110")
        ' Lock both inputs first so that at most one stays open. Switching from person to flag
        ' must not leave the picker usable.
        CRMATR(0).CR_iBloqueado = True
        txSN(0).Enabled = False
        If Index = 2 Then
            CRMATR(0).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(0).Enabled = True
        End If
    End Sub

    Private Sub optNivel2_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(1).CR_iBloqueado = True
        txSN(1).Enabled = False
        If Index = 2 Then
            CRMATR(1).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(1).Enabled = True
        End If
    End Sub

    Private Sub optNivel3_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(2).CR_iBloqueado = True
        txSN(2).Enabled = False
        If Index = 2 Then
            CRMATR(2).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(2).Enabled = True
        End If
    End Sub

    Private Sub optNivel4_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(3).CR_iBloqueado = True
        txSN(3).Enabled = False
        If Index = 2 Then
            CRMATR(3).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(3).Enabled = True
        End If
    End Sub

    Private Sub optNivel5_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(4).CR_iBloqueado = True
        txSN(4).Enabled = False
        If Index = 2 Then
            CRMATR(4).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(4).Enabled = True
        End If
    End Sub

    Private Sub optNivel6_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(5).CR_iBloqueado = True
        txSN(5).Enabled = False
        If Index = 2 Then
            CRMATR(5).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(5).Enabled = True
        End If
    End Sub

    Private Sub optNivel7_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(6).CR_iBloqueado = True
        txSN(6).Enabled = False
        If Index = 2 Then
            CRMATR(6).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(6).Enabled = True
        End If
    End Sub

    Private Sub optNivel8_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(7).CR_iBloqueado = True
        txSN(7).Enabled = False
        If Index = 2 Then
            CRMATR(7).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(7).Enabled = True
        End If
    End Sub

    Private Sub optNivel9_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(8).CR_iBloqueado = True
        txSN(8).Enabled = False
        If Index = 2 Then
            CRMATR(8).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(8).Enabled = True
        End If
    End Sub

    Private Sub optNivel10_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
        CRMATR(9).CR_iBloqueado = True
        txSN(9).Enabled = False
        If Index = 2 Then
            CRMATR(9).CR_iBloqueado = False
        ElseIf Index = 1 Then
            txSN(9).Enabled = True
        End If
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Moving back to tab 0 goes through the toolbar's grid button, so the toolbar state
        ' follows the tab.
        If SSTab1.Tab = 0 Then CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.btnIrGrid)
    End Sub

    ''' <summary>
    ''' Store the chosen person before the loading check, so a value filled in by code is still
    ''' kept. A failed or cleared lookup stores 0.
    ''' </summary>
    Private Sub CRMATRResp_Resposta(ByVal Status As Boolean) Handles CRMATRResp.Resposta
        If Status Then
            With CRMATRResp
                mCodPessoaResp = .CR_oCodPessoa
            End With
        Else
            mCodPessoaResp = 0
        End If

        ' During loading the code is captured but the toolbar is left alone.
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
    End Sub

    ''' <summary>
    ''' Any typing in a level's yes/no box marks the record as edited, unless the change comes from
    ''' loading.
    ''' </summary>
    Private Sub txSN_Change(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("222110")
    End Sub

    Private Sub cmdInconsistencias_Click() Handles cmdInconsistencias.Click
        f77CadNiveisAprovacaoIncons.Show()
    End Sub

    <DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponents()
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        txSN = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txSN_009, txSN_008, txSN_007, txSN_006, txSN_005, txSN_004, txSN_003, txSN_002, txSN_001, txSN_000})
        optNivel10 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel10_002, optNivel10_000, optNivel10_001})
        CRMATR = New VBLibrary.VB6ControlArray(Of CRSelMat80.CRMATR)(New CRSelMat80.CRMATR() {CRMATR_009, CRMATR_008, CRMATR_007, CRMATR_006, CRMATR_005, CRMATR_004, CRMATR_003, CRMATR_002, CRMATR_001, CRMATR_000})
        optNivel9 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel9_002, optNivel9_000, optNivel9_001})
        optNivel8 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel8_002, optNivel8_000, optNivel8_001})
        optNivel7 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel7_002, optNivel7_000, optNivel7_001})
        optNivel6 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel6_002, optNivel6_000, optNivel6_001})
        optNivel5 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel5_002, optNivel5_000, optNivel5_001})
        optNivel4 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel4_002, optNivel4_000, optNivel4_001})
        optNivel3 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel3_002, optNivel3_000, optNivel3_001})
        optNivel2 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel2_001, optNivel2_000, optNivel2_002})
        optNivel1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optNivel1_002, optNivel1_000, optNivel1_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
