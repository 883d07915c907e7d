' Edits or adds one union parameter record, exchanging values with the caller through shared P_CAD
' fields. Form_Load reads P_CAD.P_ModoOperacao: 0 loads the stored number, denomination and
' content and locks the number, while any other value starts blank with the number and list button
' enabled. Entering or picking a number fills the denomination and the prompt panel from fixed
' texts for 10 and 20. Toolbar clicks only validate and unload, and Form_Unload writes the results
' back to P_CAD, with P_CodRetorno telling the caller whether to use them.
Imports VBLibrary

Partial Friend Class f77ParametroSindicatoEdita
    Inherits VBLibrary.VB6Form


    ''' <summary>
    ''' Set by the cancel paths so Form_Unload reports 0 instead of copying the fields back.
    ''' </summary>
    Dim lfCancela As Boolean
    ''' <summary>
    ''' Keeps the change handlers from switching the toolbar while Form_Load fills the fields in
    ''' edit mode.
    ''' </summary>
    Dim lfLoading As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        opSalDia = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opSalDia_000, opSalDia_001})
        opFracHor = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opFracHor_000, opFracHor_001})
        ObjectIsInitializing = False
    End Sub

    Private Sub cmdPlist_Click() Handles cmdPList.Click
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Shown modally with style 1, so the next line runs only after the list closes and its
        ' pick has been stored in P_CAD.P_ListNrPrSind.
        f77ParametroSindicatoLista.Show(1, Nothing)
        txNroParam.Text = P_CAD.P_ListNrPrSind
        VB6Methods.DoEvents6()
        Me.Refresh()
        ' There is no numeric check here, so a blank pick gives Val 0, which clears both the
        ' denomination and the prompt.
        sDescrParam((Val(txNroParam.Text)))
        sDescrPnl((Val(txNroParam.Text)))
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_Clicado
        Select Case Button.Key

            Case "SAI"
                ' Only insert mode treats Exit as a cancel. In edit mode lfCancela stays false, so
                ' unloading copies the fields back and reports success.
                If P_CAD.P_ModoOperacao = 1 Then lfCancela = True
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "SALVA"
                ' Only blank checks happen here, and the save itself is done by Form_Unload.
                If Trim(txNroParam.Text) = "" Then
                    oErr.CR_Msg(13, vbOKOnly + vbInformation + vbDefaultButton1, "Crítica")
                    txNroParam.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenom.Text) = "" Then
                    oErr.CR_Msg(14, vbOKOnly + vbInformation + vbDefaultButton1, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "CANCELA"
                lfCancela = True
                VB6Methods.Unload6(Me)
                Exit Sub

        End Select
Fim_Clicado:
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
Erro_Clicado:
        oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Operação", 0)
        Resume Fim_Clicado
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002100")

        frPropSalar.Visible = False
        frFracHor.Visible = False
        frGeral.Visible = True

        If P_CAD.P_ModoOperacao = 0 Then
            lfLoading = True
            lblTitulo.Caption = "Edita Parâmetros Sindicato"

            txNroParam.Enabled = False
            cmdPList.Enabled = False

            txNroParam.Text = P_CAD.P_SindNroSeql
            txDenom.Text = P_CAD.P_SindNomeParam
            txContParam.Text = P_CAD.P_SindContParam
            ' Only the prompt is set here, so the stored denomination is not replaced by the fixed
            ' text.
            sDescrPnl(P_CAD.P_SindNroSeql)

        Else

            lblTitulo.Caption = "Inclui Parâmetros Sindicato"

            txNroParam.Enabled = True
            cmdPList.Enabled = True

            txNroParam.Text = ""
            txDenom.Text = ""
            txContParam.Text = ""
        End If
        lfCancela = False
        lfLoading = False
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        If lfCancela Then
            P_CAD.P_CodRetorno = 0
        Else
            P_CAD.P_SindNroSeql = txNroParam.Text
            P_CAD.P_SindNomeParam = txDenom.Text
            P_CAD.P_SindContParam = txContParam.Text

            ' Success sets True and cancel sets 0, so callers can test for a nonzero code.
            P_CAD.P_CodRetorno = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the frames to the general view, then maps the number to a denomination: 10 is
    ''' vacation stability, 20 is base-date stability, and any other number clears the field,
    ''' overwriting anything typed.
    ''' </summary>
    Private Sub sDescrParam(ByRef pNroParam As Short)
        frPropSalar.Visible = False
        frFracHor.Visible = False
        frGeral.Visible = True

        Select Case pNroParam
            Case 10 : txDenom.Text = "Estabilidade de Férias"
            Case 20 : txDenom.Text = "Estabilidade por Data Base (dissidio)"
            Case Else : txDenom.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' Uses the same numbering as sDescrParam for the instruction panel. For example, 20 asks for
    ''' the days before the category's base date.
    ''' </summary>
    Private Sub sDescrPnl(ByRef pNroParam As Short)

        Select Case pNroParam
            Case 10 : pnlMsg.Caption = "Informe o número de dias após o retorno das férias"
            Case 20 : pnlMsg.Caption = "Informe o número de dias antes do dissidio da categoria"
            Case Else : pnlMsg.Caption = ""
        End Select

    End Sub

    Private Sub opFracHor_Click(ByRef Index As Short)
        ' Once the user changes something, the toolbar gets a different button pattern string.
        If Not lfLoading Then CRTBAR1.CR_SetBarra("0001100")
    End Sub

    Private Sub opSalDia_Click(ByRef Index As Short)
        If Not lfLoading Then CRTBAR1.CR_SetBarra("0001100")
    End Sub

    Private Sub txContParam_Change() Handles txContParam.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("0001100")
    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("0001100")
    End Sub

    Private Sub txNroParam_KeyPress(ByRef KeyAscii As Short) Handles txNroParam.KeyPress
        ' Enter (13) triggers the lookup, and zeroing KeyAscii keeps the keystroke out of the box.
        If KeyAscii = 13 Then
            KeyAscii = 0
            If VB6Methods.IsNumeric6(txNroParam.Text) = True Then
                sDescrParam((Val(txNroParam.Text)))
                sDescrPnl((Val(txNroParam.Text)))
            End If
        End If
    End Sub

    Private Sub txNroParam_LostFocus() Handles txNroParam.LostFocus
        ' Leaving the box also refreshes the denomination and prompt, and non-numeric text leaves
        ' both unchanged.
        If VB6Methods.IsNumeric6(txNroParam.Text) = True Then
            sDescrParam((Val(txNroParam.Text)))
            sDescrPnl((Val(txNroParam.Text)))
        End If
    End Sub
End Class
