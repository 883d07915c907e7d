' Shows every lotação of the company P_EmpLotac in a three-column grid (code, name, mark) and
' marks with "X" the ones tied to the area loaded from P_CAD. Form_Load wires both data objects to
' the shared HSIS connection, picks the code format, then fills the grid through smostragrid.
' Clicks toggle the mark. On leaving with "SAI", each row still marked is written back through
' oAreaLot. vtCodLotac maps each grid row to its lotação code, so the grid and the array must be
' filled together.
Option Strict Off
Option Explicit On

Friend Class f77LotacaoVinculoArea
	Inherits VBLibrary.VB6Form
	'Deve ser definido no inicio
	Private oAreaLot As New o76AreaLot
       Private oLot As New o76Lotacao
	''' <summary>
	''' Format applied to the code column; empty when codes are not structured.
	''' </summary>
	Private sFormato As String = ""
	Private sMascara As String = ""
       ''' <summary>
       ''' Indexed by grid row, with row 0 being the header, so vtCodLotac(n) holds the code shown
       ''' on row n.
       ''' </summary>
       Private vtCodLotac() As TD_CodLotac
	''' <summary>
	''' Set by any click on a filled row; the save loop in CRTBAR1_Clicado only runs when this is
	''' True.
	''' </summary>
	Private lModificou As Boolean 'arquiva se modificou alguma coisa

       <System.Diagnostics.DebuggerNonUserCode()> _
       Public Sub New()
           MyBase.New()
           InitializeComponents()
       End Sub

       <System.Diagnostics.DebuggerNonUserCode()> _
       Protected Overrides Sub InitializeComponents()
           ObjectIsInitializing = True
           InitializeComponent()
           ObjectIsInitializing = False
       End Sub
	
	Private Sub smostragrid()
           
           On Error GoTo Trata_Erro
           
           Dim iResp As Short
           Dim iRegs As Integer
           Dim wNroL As Short

           ' The grid is cleared first, so on an empty or failed read it is left with only its
           ' header.
           MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
           CR_sLimpaGrid(grCot)
           With oLot
               .CodEmpresa = P_EmpLotac
               .TotalSet = True
               .OrdemSet = 0
               .OrdemChave = 0
               .MontaSet(crEnumLotSelectSet.cr0Lotacao)

               iRegs = .NroRegs
           End With
           ' A nonzero Retorno right after MontaSet means no first record, so nothing is listed.
           If oLot.Retorno Then
               MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
               Exit Sub
           End If
           VBLibrary.VB6ArrayMethods.Erase6(vtCodLotac)
           ' Sized to the record count reported by MontaSet; rows 1 to iRegs are used.
           ReDim vtCodLotac(iRegs)
           wNroL = 1
           With oLot
               ' Retorno stays 0 while a record is current; LeProximo at the end of the loop moves
               ' on and ends it.
               Do While .Retorno = 0
                   grCot.Row = wNroL
                   grCot.Col = 0
                   grCot.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                   vtCodLotac(grCot.Row).CodLot = .CodLotacao
                   grCot.Text = VBLibrary.VB6Methods.Format6(CR_f76FormataCodLotacao(.CodLotacao, P_Opcoes.CodLotEstruturado), sFormato, 0, 0)
                   grCot.Col = 1
                   grCot.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                   grCot.Text = .Denominacao

                   grCot.Col = 2
                   oAreaLot.CodEmpresa = P_EmpLotac
                   oAreaLot.CodLotacao = oLot.CodLotacao
                   ' Looks up this lotação under the area shown on the form; a Retorno other than
                   ' 1 is taken as "linked" and marked.
                   oAreaLot.CodArea = P_CAD.P_lotCodArea
                   oAreaLot.TotalSet = False
                   oAreaLot.MontaSet()
                   If oAreaLot.Retorno <> 1 Then
                       grCot.Text = "X"
                   End If
                   wNroL = CShort(wNroL + 1)
                   ' Grows the grid one row at a time: with 20 rows (0 to 19), after row 19 is
                   ' written wNroL becomes 20 > 19 and Rows becomes 21.
                   If wNroL > grCot.Rows - 1 Then
                       grCot.Rows = wNroL + 1
                   End If

                   .LeProximo(crEnumLotSelectSet.cr0Lotacao)
               Loop
           End With
           MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

           Exit Sub

Trata_Erro:
           iResp = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
           ' Code 5 from the error handler resumes at the next statement; any other answer ends
           ' the fill.
           If iResp = 5 Then
               Resume Next
           End If
           MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
           
       End Sub

	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
           
           On Error GoTo Trata_Erro

           Dim wcont As Short

           Select Case button.Key
               Case "SAI"
                   ' Rows whose mark was cleared were already removed in grCot_Click, so only the
                   ' marked rows are handled here.
                   If lModificou Then
                       'monto o set
                       For wcont = 1 To grCot.Rows - 1
                           grCot.Col = 2
                           grCot.Row = wcont
                           If grCot.Text = "X" Then
                               With oAreaLot
                                   .CodEmpresa = P_EmpLotac
                                   .CodArea = txCodArea.Text
                                   .CodLotacao = vtCodLotac(grCot.Row).CodLot
                                   .TotalSet = True 'A exclusão toda é do mesmo departamento
                                   .Exclui()
                                   ' Each marked row is removed and then saved with the current
                                   ' lotação code.
                                   .Salva(1)
                               End With
                           End If
                       Next wcont
                   End If
                   VBLibrary.VB6Methods.Unload6(Me)
                   Exit Sub

           End Select
' Reached by keys other than "SAI" and by the error path; both restore the cursor.
Sai_Rotina:
           MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
           Exit Sub

Trata_Erro:
           oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
           Resume Sai_Rotina

       End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		setaHelpContextID(Me)
		
		Icon = CType(FMDI, VBLibrary.VB6Form).Icon
		
		CR_s76CenterForm(Me)
		
		CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))
           CRTBAR1.CR_SetBarra("0")
		
		With oAreaLot
			' Both data objects must share the connection before any set is built in smostragrid.
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With
		With oLot
			.BD = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With
		
		lModificou = False
		
		txCodArea.Text = P_CAD.P_lotCodArea
		txDenominacao.Text = P_CAD.P_lotDenomArea
		
		grCot.Cols = 3
		' Fits the row count to the control height, e.g. a height of 4600 gives 20 rows.
		grCot.Rows = CInt(CType(grCot, VBLibrary.VB6Control).Height / 230)
		
		grCot.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
		grCot.set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
		grCot.set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)
		
		grCot.set_ColWidth(0, 2500)
		grCot.set_ColWidth(1, 3350)
		grCot.set_ColWidth(2, 500)
		
		grCot.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)
		
		grCot.Row = 0
		grCot.Col = 0
		grCot.Text = "Cód. Lotação"
		
		grCot.Col = 1
		grCot.Text = "Denominação"
		
		grCot.Col = 2
		grCot.Text = "?"
		
		With oLot
			.CodEmpresa = P_EmpLotac
			Dim lErr As Short
			'***** Verificando Lotacao ********
			lErr = .VerificaNodos
			' If the stored lotações don't fit the structured layout, error 720 is shown and the
			' shared option is switched off, so codes are shown unformatted from then on.
			If P_Opcoes.CodLotEstruturado Then
				.VerificaCompatibilidade()
				If .Retorno Then
					oErr.CR_ExibeErros(720, "", 16, "Crítica", 1)
					P_Opcoes.CodLotEstruturado = False
				End If
			End If
		End With
		If P_Opcoes.CodLotEstruturado Then
			sFormato = oModObj.CR_f76LotacaoFormato
			sMascara = oModObj.CR_f76LotacaoMascara
		Else
			sFormato = ""
			sMascara = ""
		End If
		
		smostragrid()
		
	End Sub
	
	Private Sub Form_Paint() Handles MyBase.Paint
		
		CR_sOutline(grCot, Me)
		
	End Sub
	
       Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

           On Error Resume Next

           MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

           MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

           ' Clears the row-to-code map so a later opening starts empty.
           VBLibrary.VB6ArrayMethods.Erase6(vtCodLotac)

           Err.Number = 0

       End Sub
	
       Private Sub grCot_Click() Handles grCot.Click
           grCot.Col = 0
           ' An empty code column means a filler row past the data, so the click is ignored.
           If grCot.Text <> "" Then
               grCot.Col = 2
               lModificou = True
               If grCot.Text = "X" Then
                   ' Removing the mark deletes the link at once, using the code kept for this row.
                   grCot.Text = ""
                   With oAreaLot
                       .CodEmpresa = P_EmpLotac
                       .CodArea = txCodArea.Text
                       .CodLotacao = vtCodLotac(grCot.Row).CodLot
                       .Exclui()
                   End With
               Else
                   grCot.Text = "X"
               End If
           End If

       End Sub
	
End Class
