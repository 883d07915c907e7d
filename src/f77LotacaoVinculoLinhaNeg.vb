' Lists the active lotações of company P_EmpLotac in grid grCot and lets the user mark the ones
' linked to business line P_lotCodLinha. Form_Load connects both data objects to HSIS, builds the
' three-column grid, decides whether codes are structured and then calls smostragrid. smostragrid
' fills one row per lotação and keeps that row's code in vtCodLotac under the same index. Clicking
' a row toggles an "X" in column 2: clearing it deletes the link at once, while setting it only
' flags lModificou. On exit with lModificou set, every marked row is deleted and saved again.
Option Strict Off
Option Explicit On
Imports VBLibrary
Friend Class f77LotacaoVinculoLinhaNeg
	Inherits VB6Form
    ''' <summary>
    ''' Shared by every lookup, delete and save, so company, line and lotação are set again before
    ''' each use.
    ''' </summary>
    Private oLinNegLot As New o77LinhaNegocioLotac
    Private oLot As New o76Lotacao
	'---------------------------------------------------------------
    Dim sFormato As String = ""
    Dim sMascara As String = ""
    ''' <summary>
    ''' Indexed by grid row: entry n holds the code shown in row n, and slot 0 sits under the header
    ''' row unused.
    ''' </summary>
    Dim vtCodLotac() As TD_CodLotac
	''' <summary>
	''' Set by any click on a data row and read on exit to decide whether marked rows are written.
	''' </summary>
	Dim lModificou As Boolean

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
        InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	'111111111111111111111111111111111111111111111111111111111111111
	Private Sub smostragrid()
		On Error GoTo TrataErro
		Dim iLinhas As Short
		Dim iRows As Short
		Dim lNroRegs As Integer
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Cleared first so rows from an earlier fill don't remain.
        CR_sLimpaGrid(grCot)

        With oLot
            .CodEmpresa = P_EmpLotac
            .TotalSet = True
            .OrdemSet = 0
            .OrdemChave = 0
            .LotAtiva = 1 'true


            .MontaSet(crEnumLotSelectSet.cr0Lotacao)

            ' Count is read before the walk so vtCodLotac can be sized for every record.
            lNroRegs = .NroRegs()

        End With

		' A nonzero Retorno means there is no record to read, so the grid stays empty.
		If oLot.Retorno Then
			Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		VB6ArrayMethods.Erase6(vtCodLotac)
		' Gives indices 0 to lNroRegs, matching data rows 1 to lNroRegs; 12 records use rows 1 to
		' 12.
		ReDim vtCodLotac(lNroRegs)
		iLinhas = 1

        With oLot
            Do While .Retorno = 0
                grCot.Row = iLinhas
                grCot.Col = 0
                grCot.set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                vtCodLotac(grCot.Row).CodLot = .CodLotacao
                grCot.Text = VB6Methods.Format6(CR_f76FormataCodLotacao(.CodLotacao, P_Opcoes.CodLotEstruturado), sFormato, 0, 0)
                grCot.Col = 1
                grCot.set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                grCot.Text = .Denominacao
                grCot.Col = 2
                oLinNegLot.CodEmpresa = P_EmpLotac
                oLinNegLot.CodLotacao = .CodLotacao
                oLinNegLot.CodLinha = P_lotCodLinha
                oLinNegLot.TotalSet = False
                ' One query per lotação against the line link decides column 2.
                oLinNegLot.MontaSet()

                ' "X" is written only when the lookup's Retorno is other than 1.
                If oLinNegLot.Retorno <> 1 Then
                    grCot.Text = "X"
                End If

                iLinhas = iLinhas + 1
                ' Keeps one row ahead: with Rows 20, writing row 19 moves iLinhas to 20 and Rows
                ' to 21.
                If iLinhas > grCot.Rows - 1 Then grCot.Rows = iLinhas + 1

                .LeProximo(crEnumLotSelectSet.cr0Lotacao)
            Loop

        End With

		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
TrataErro: 
		iRows = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
		' A return of 5 resumes after the failing statement; any other value ends the fill.
		If iRows = 5 Then
			Resume Next
		End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	'11111111111111111111111111111111111111111111111111111111111111111111111111111
	Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo L1
		If button.Key = "SAI" Then 'SAI
            If lModificou Then

                ' Exclui runs before Salva(1), so a row already linked when loaded is removed
                ' before it is written again.
                For iLinha As Short = 1 To grCot.Rows - 1
                    grCot.Col = 2
                    grCot.Row = iLinha
                    If grCot.Text = "X" Then
                        With oLinNegLot
                            .CodEmpresa = P_EmpLotac
                            .CodLinha = txCodLinha.Text
                            .CodLotacao = vtCodLotac(grCot.Row).CodLot

                            .TotalSet = True
                            .Exclui()
                            .Salva(1)
                        End With
                    End If

                Next
            End If
			VB6Methods.Unload6(Me)
			' Jumping to Fim skips the pointer reset at Bye.
			GoTo Fim
		End If
Bye: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L1: 
        Dim IIn As Short
		' After showing the error, control resumes at Bye to restore the pointer.
		IIn = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Bye
Fim:
	End Sub

    Private Sub Form_Load() Handles MyBase.Load

		setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
        CR_s76CenterForm(Me)
		Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0")

        With oLinNegLot
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse

        End With

        With oLot
            .BD = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse

        End With


        lModificou = False
		txCodLinha.Text = P_lotCodLinha
		txDenominacao.Text = P_lotDenomLinha

		grCot.Cols = 3
		' Row count comes from the grid height at 230 per row: a height of 4600 gives 20 rows,
		' header included.
		grCot.Rows = grCot.Height / 230
		grCot.set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
		grCot.set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
		grCot.set_FixedAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)
		grCot.set_ColWidth(0, 2500)
		grCot.set_ColWidth(1, 3200)
		grCot.set_ColWidth(2, 500)
		grCot.set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)

		grCot.Row = 0
		grCot.Col = 0
		grCot.Text = "Cód. Lotação"
		grCot.Col = 1
		grCot.Text = "Denominação"
		grCot.Col = 2
		grCot.Text = "?"
        With oLot
            .CodEmpresa = P_EmpLotac
            '--------------determina a versao do Banco----------------
            .VerificaNodos()
            '--------------------------------------------------
            If P_Opcoes.CodLotEstruturado = True Then 'true
                ' If the check fails, error 720 is shown and structured codes are turned off in
                ' P_Opcoes, so codes are shown unformatted.
                .VerificaCompatibilidade()
                If .Retorno Then
                    oErr.CR_ExibeErros(720, "", 16, "Crítica", 1)
                    P_Opcoes.CodLotEstruturado = False 'false

                End If
            End If
        End With

        If P_Opcoes.CodLotEstruturado = True Then 'true

            sFormato = oModObj.CR_f76LotacaoFormato()
            sMascara = oModObj.CR_f76LotacaoMascara()

        Else
            sFormato = ""
            sMascara = ""
        End If
		
		' Called last because it needs both objects connected and sFormato decided.
		Call smostragrid()

	End Sub

	'11111111111111111111111111111111111111111111111111111111111111111111111111111
	Private Sub Form_Paint() Handles MyBase.Paint
		Call CR_sOutline(grCot, Me)

    End Sub
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		' Releases the row-to-code map built by smostragrid.
		VB6ArrayMethods.Erase6(vtCodLotac)
		Err.Number = 0
	End Sub
	'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
	Private Sub grCot_Click() Handles grCot.Click
		grCot.Col = 0
		' An empty code cell marks a row past the data, which is ignored.
		If grCot.Text = "" Then Exit Sub
		grCot.Col = 2
		' Set before toggling, so a click that restores the original state still counts as a
		' change.
		lModificou = True

        If grCot.Text = "X" Then

            ' Unmarking deletes the link immediately without Salva, while marking is only written
            ' on exit.
            grCot.Text = ""
                With oLinNegLot
                    .CodEmpresa = P_EmpLotac
                    .CodLinha = txCodLinha.Text
                    .CodLotacao = vtCodLotac(grCot.Row).CodLot
                    .Exclui()
                End With
        Else
            grCot.Text = "X"
        End If
	End Sub
End Class
