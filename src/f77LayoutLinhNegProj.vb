' Shows a fixed reference table describing an eight-field record layout: item number, whether the
' field is required, field name, and a description with its maximum length. Form_Load sizes the
' grid and then calls sMontaGrid, which writes every cell. The toolbar handler acts only on the
' exit key. Closing the form asks to save whenever the save button is enabled. The text-change
' handlers enable that button unless fLoading is set.
Imports VBLibrary.VB6Methods

Friend Class f77LayoutLinhNegProj
    Inherits VBLibrary.VB6Form


    ''' <summary>
    ''' In the Enter-key handler, a value of 1 makes Enter save and then click New; any other value
    ''' makes Enter only save.
    ''' </summary>
    Private iModoEdicao As Short
    ''' <summary>
    ''' While True, the Change handlers leave the save button's state untouched.
    ''' </summary>
    Private fLoading As Boolean

    Private lsUsrPrivInd As String = ""


    Private Sub sMontaCabec()
        Grid1.Row = 0
        Grid1.Col = 0
        Grid1.Text = "Nro.Campo"
        Grid1.Col = 1
        Grid1.Text = "Nome Campo"
        Grid1.Col = 2
        Grid1.Text = "Nro.Posição Registro"
    End Sub

    ''' <summary>
    ''' Only the "SAI" key is acted on; other keys fall through to L0, which just restores the
    ''' default pointer. Errors are reported and then resume at L0 so the pointer is reset.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado

        On Error GoTo L1

        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub
        End Select
L0:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L0
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)
        Icon = FMDI.Icon
        CR_s76CenterForm(Me)

        CRTBAR1.CR_SetBarra("00000")

        ' Nine rows are one header (row 0) plus items 1 to 8, and four columns match what
        ' sMontaGrid writes. With fewer rows, setting Grid1.Row to 8 would raise an error and jump
        ' to sMontaGrid's handler.
        Grid1.Rows = 9
        Grid1.Cols = 4
        Grid1.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
        Grid1.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
        Grid1.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
        Grid1.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
        Grid1.ColWidth(0) = 1000
        Grid1.ColWidth(1) = 3000
        Grid1.ColWidth(2) = 2500
        Grid1.ColWidth(3) = 7500

        ' Runs after the dimensions are set, because it addresses rows 0 to 8 and columns 0 to 3.
        sMontaGrid()

    End Sub

    ''' <summary>
    ''' If the save button is enabled, a Yes answer clicks Save and sets Cancel so the form stays
    ''' open; a No answer lets the close proceed without saving.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crSalva) Then
            If MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crSalva)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Unload6(Me)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Each cell is written by positioning Row and Col and then assigning Text. Column 1 holds "S"
    ''' for items 1 to 5 and "N" for items 6 to 8.
    ''' </summary>
    Private Sub sMontaGrid()

        On Error GoTo L0

        ' Lets pending window messages run before the hourglass is shown and the grid is rebuilt.
        DoEvents6()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Clearing first means a repeat call rewrites every cell instead of mixing old and new
        ' text.
        Grid1.Clear()

        Grid1.Row = 0
        Grid1.Col = 0 : Grid1.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom : Grid1.Text = "Item"
        Grid1.Col = 1 : Grid1.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom : Grid1.Text = "Obrigatório"
        Grid1.Col = 2 : Grid1.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom : Grid1.Text = "Campo"
        Grid1.Col = 3 : Grid1.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom : Grid1.Text = "Descrição do Campo"

        Grid1.Row = 1
        Grid1.Col = 0 : Grid1.Text = "1"
        Grid1.Col = 1 : Grid1.Text = "S"
        Grid1.Col = 2 : Grid1.Text = "Cod. Empresa"
        Grid1.Col = 3 : Grid1.Text = "Código Empresa Humanus(Máximo 3 Carácteres)"

        Grid1.Row = 2
        Grid1.Col = 0 : Grid1.Text = "2"
        Grid1.Col = 1 : Grid1.Text = "S"
        Grid1.Col = 2 : Grid1.Text = "Código Lotação"
        Grid1.Col = 3 : Grid1.Text = "Código Lotação Humanus(Máximo 17 Carácteres)"

        Grid1.Row = 3
        Grid1.Col = 0 : Grid1.Text = "3"
        Grid1.Col = 1 : Grid1.Text = "S"
        Grid1.Col = 2 : Grid1.Text = "Código Centro de Custo(Atual)"
        Grid1.Col = 3 : Grid1.Text = "Código Centro de Custo Humanus(Máximo 17 Carácteres)"

        Grid1.Row = 4
        Grid1.Col = 0 : Grid1.Text = "4"
        Grid1.Col = 1 : Grid1.Text = "S"
        Grid1.Col = 2 : Grid1.Text = "Linha Negócio(atual)"
        Grid1.Col = 3 : Grid1.Text = "Linha Negócio Humanus (Máximo 17 Carácteres)"

        Grid1.Row = 5
        Grid1.Col = 0 : Grid1.Text = "5"
        Grid1.Col = 1 : Grid1.Text = "S"
        Grid1.Col = 2 : Grid1.Text = "Projeto(Atual)"
        Grid1.Col = 3 : Grid1.Text = "Projeto Humanus(Maximo 17 Carácteres)"

        Grid1.Row = 6
        Grid1.Col = 0 : Grid1.Text = "6"
        Grid1.Col = 1 : Grid1.Text = "N"
        Grid1.Col = 2 : Grid1.Text = "Código Centro de Custo(Novo)"
        Grid1.Col = 3 : Grid1.Text = "Código Centro de Custo Humanus(Maximo 17 Carácteres)"

        Grid1.Row = 7
        Grid1.Col = 0 : Grid1.Text = "7"
        Grid1.Col = 1 : Grid1.Text = "N"
        Grid1.Col = 2 : Grid1.Text = "Linha Negócio(Novo)"
        Grid1.Col = 3 : Grid1.Text = "Linha Negócio Humanus(Maximo 17 Carácteres)"

        Grid1.Row = 8
        Grid1.Col = 0 : Grid1.Text = "8"
        Grid1.Col = 1 : Grid1.Text = "N"
        Grid1.Col = 2 : Grid1.Text = "Projeto(Novo)"
        Grid1.Col = 3 : Grid1.Text = "Projeto Humanus(Maximo 17 Carácteres)"

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

' The normal path's pointer reset is skipped on error, so it is repeated here after the error is
' shown.
L0:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Any edit marks the form dirty by enabling Save, which later triggers the prompt in
    ''' Form_QueryUnload.
    ''' </summary>
    Private Sub txAgrupamento_Change()
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crSalva, CRToolBar80.crEnumTBBotaoStatus.TBBOTAOATIVO)
    End Sub

    Private Sub txAgrupamento_KeyPress(ByRef KeyAscii As Short)
        ' 13 is the Enter key.
        If KeyAscii = 13 Then
            If iModoEdicao = 1 Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crSalva)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crNovo)
            Else
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crSalva)
            End If
        End If
    End Sub

    Private Sub txDenominacao_Change()
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crSalva, CRToolBar80.crEnumTBBotaoStatus.TBBOTAOATIVO)
    End Sub

End Class 'f77LayoutLinhNegProj
