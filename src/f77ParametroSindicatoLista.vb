' Shows a fixed list of sindicato parameters in a two-column grid and returns the code the user
' clicks. Load sets the headers, fills slots 1 and 2 of two parallel arrays and calls smostragrid,
' which writes every slot into grid rows; a click on a row with a code stores it in
' P_CAD.P_ListNrPrSind and unloads the form.
Partial Friend Class f77ParametroSindicatoLista

    ''' <summary>
    ''' Code and name share an index from 1 to 93; only slots 1 and 2 get values, so later rows stay
    ''' blank.
    ''' </summary>
    Private vtNrPrSind(93) As String, vtNmPrSind(93) As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CType(CR77LibView.FMDI, VBLibrary.VB6Form).Icon
        CR77LibView.CR_s76CenterForm(Me)

        'TITULO DAS COLUNAS
        grCot.Cols = 2
        ' Row count follows the control height, e.g. height 2300 gives 10 rows.
        grCot.Rows = grCot.Height / 230
        grCot.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        grCot.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom

        grCot.ColWidth(0) = 1000 '#
        grCot.ColWidth(1) = 3750

        grCot.Row = 0

        grCot.Col = 0
        grCot.Text = "#"

        grCot.Col = 1
        grCot.Text = "Nome do Parâmetro"

        vtNrPrSind(1) = "10" : vtNmPrSind(1) = "Estabilidade de Férias"
        vtNrPrSind(2) = "20" : vtNmPrSind(2) = "Estabilidade por Data Base (dissidio)"
        smostragrid()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload


        On Error Resume Next
        VBLibrary.VB6ArrayMethods.ClearArray6(vtNrPrSind)
        VBLibrary.VB6ArrayMethods.ClearArray6(vtNmPrSind)

    End Sub

    Private Sub grCot_Click() Handles grCot.Click

        ' Reading column 0 gives the clicked row's code; blank rows are ignored.
        grCot.Col = 0

        If Trim(grCot.Text) <> "" Then
            P_CAD.P_ListNrPrSind = grCot.Text
            VBLibrary.VB6Methods.Unload6(Me)
        End If

    End Sub

    Private Sub smostragrid()

        Dim l_i As Short, l_j As Short, l_k As Short

        With grCot
            ' Shrinking to one row first drops old rows before resizing to fit.
            .Rows = 1
            .Rows = (.Height / 235)
        End With

        On Error GoTo LL_t00_TrataErro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        l_j = grCot.Rows - 1
        ' The grid grows past its visible rows, e.g. 10 rows become 94 by the end.
        For l_i = 1 To 93
            If l_i > l_j Then
                l_j = l_i : grCot.Rows = l_j + 1
            End If
            grCot.Row = l_i

            grCot.Col = 0 : grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            grCot.Text = vtNrPrSind(l_i)

            grCot.Col = 1 : grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
            grCot.Text = vtNmPrSind(l_i)
        Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

        'TRATAMENTO DE ERROS
LL_t00_TrataErro:
        l_k = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Lista Parâmetros Empresa")
        ' A result of 5 skips the failing statement and carries on.
        If l_k = 5 Then Resume Next
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

End Class
