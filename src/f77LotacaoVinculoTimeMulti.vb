' Shows the project teams in the grid grCot and lets the user mark, in column 3, which of them are
' linked to the current lotação. Form_Load points oLot at the database and lays out the grid, then
' smostragrid fills it. Clicking the check box refills it, and clicking a data row toggles its
' mark and sets lModificou. On the SAI button, if anything was toggled, every link for the company
' and lotação is deleted and one is saved per marked row before the form unloads.
Imports VBLibrary
Imports CR77Lib
Partial Class f77LotacaoVinculoTimeMulti
    Inherits VB6Form

    ''' <summary>
    ''' Shared by loading and saving; its CodEmpresa, CodLotacao and CodTime key properties are
    ''' reassigned before each lookup or write.
    ''' </summary>
    Private oLot As New o77LotacTime
    Private lsUsrPrivInd As String = ""
    Private lTotReg As Integer
    Private slotCodLotac As String = ""
    Private lfLoading As Boolean
    ''' <summary>
    ''' Set only by grCot_Click; it decides whether SAI rewrites the links.
    ''' </summary>
    Private lModificou As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub chkTimesAtivos_Click() Handles chkTimesAtivos.Click
        smostragrid()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Dim iI As Short

        'TRATAMENTO DE OPCOES COMUNS
        Select Case button.Key
            Case "SAI"
                ' The rewrite uses only the rows now in the grid, so links for teams that the
                ' current check-box filter hides are deleted and not saved again.
                If lModificou = True Then
                    With oLot
                        .CodEmpresa = CR77Lib.P_EmpLotac
                        .CodLotacao = P_CAD.P_lotCodLotac

                        .TotalSet = True
                        .ExcluiTime()

                        ' Row 0 is the header, so data rows start at 1; rows with an empty mark,
                        ' including unused blank rows, are skipped.
                        For iI = 1 To grCot.Rows - 1
                            grCot.Col = 3
                            grCot.Row = iI
                            If grCot.Text = "X" Then
                                .CodEmpresa = CR77Lib.P_EmpLotac
                                .CodLotacao = P_CAD.P_lotCodLotac
                                grCot.Col = 0
                                .CodTime = grCot.Text
                                .SalvaTime()
                            End If
                        Next
                    End With
                End If
                ' Reached whether or not anything was saved; an error jumps past it, so the form
                ' stays open.
                VB6Methods.Unload6(Me)
                Exit Sub
        End Select

TrataErro2:
        MousePointer = vbDefault

        Exit Sub

TrataErro:
        Dim iX1 As Short
        ' Shows the error, then resumes at TrataErro2 to restore the pointer.
        iX1 = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume TrataErro2
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0")
        oLot.BD = HSIS.BDConexao
        oLot.TipoBanco = HSIS.BDClasse
        stBar.Width = (Me.Width / 15) - 1
        stBar.Panels.Item(1).Text = P_lotEdcLotac
        stBar.Panels.Item(2).Text = P_lotDenom
        lModificou = False
        grCot.Cols = 4
        ' The row count is derived from the grid height, so an empty list still shows blank rows;
        ' smostragrid adds rows as needed.
        grCot.Rows = grCot.Height / 235
        grCot.FixedAlignment(0) = 5
        grCot.FixedAlignment(1) = 5
        grCot.FixedAlignment(2) = 5
        grCot.FixedAlignment(3) = 5
        grCot.ColWidth(0) = 2000
        grCot.ColWidth(1) = 3500
        grCot.ColWidth(2) = 1000
        grCot.ColWidth(3) = 500
        smostragrid()

    End Sub

    Private Sub Form_Paint() Handles MyBase.Paint

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        MousePointer = vbHourglass
        On Error Resume Next
        MousePointer = vbDefault

    End Sub

    Private Sub grCot_Click() Handles grCot.Click


        grCot.Col = 0

        ' Column 0 is empty on blank rows below the data, so clicks there change nothing.
        If grCot.Text = "" Then
            Exit Sub
        Else
            lModificou = True
            grCot.Col = 3
            lModificou = True
            If grCot.Text = "X" Then
                grCot.Text = ""
            Else
                grCot.Text = "X"
            End If


        End If
    End Sub
    ''' <summary>
    ''' Fills grCot with the project teams (only the enabled ones when the box is checked), marking
    ''' with "X" those linked to the lotação P_lotCodLotac.
    ''' </summary>
    Private Sub smostragrid()
        Dim iI As Short

        On Error GoTo TrataErro

        MousePointer = vbHourglass
        ' Clear wipes the header too, so it is rewritten before the data rows.
        grCot.Clear()
        sMontaCabec()

        With oLot
            ' The check box chooses the status set on oLot before MontaSetTime reads the teams.
            If chkTimesAtivos.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                .Habilitado = CR_STATUS.HABILITADO
            Else
                .Habilitado = CR_STATUS.DESABILITADO
            End If
            .MontaSetTime()
            iI = 1
            ' Retorno stays 0 while a team record is current; LeProximoTime advances to the next
            ' one.
            Do While .Retorno = 0
                grCot.Row = iI
                grCot.Col = 0
                grCot.Text = .TimeCodigo
                grCot.Col = 1
                grCot.Text = .TimeDenominacao
                grCot.Col = 2
                If .Habilitado = CR_STATUS.HABILITADO Then
                    grCot.Text = "Sim"
                Else
                    grCot.Text = "Não"
                End If
                grCot.Col = 3
                .CodEmpresa = CR77Lib.P_EmpLotac
                .CodLotacao = P_CAD.P_lotCodLotac
                .CodTime = .TimeCodigo
                ' A link is found by the company, lotação and this team's code.
                If .BuscaChaveTime() Then
                    grCot.Text = "X"
                Else
                    grCot.Text = ""
                End If
                iI = iI + 1
                ' Keeps one row beyond the one filled: with 10 rows, after filling row 9, iI
                ' becomes 10 and Rows grows to 11.
                If iI > grCot.Rows - 1 Then grCot.Rows = iI + 1
                .LeProximoTime()
            Loop
        End With

TrataErro2:
        MousePointer = vbDefault
        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume TrataErro2
    End Sub

    Private Sub sMontaCabec()


        grCot.Row = 0

        grCot.Row = 0
        grCot.Col = 0

        grCot.Text = "Cód. Time"
        grCot.Col = 1
        grCot.Text = "Denominação"
        grCot.Col = 2
        grCot.Text = "Habilitado"
        grCot.Col = 3
        ' Column 3 holds the "X" mark that grCot_Click toggles and SAI saves.
        grCot.Text = "?"

    End Sub

End Class
