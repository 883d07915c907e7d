' Lets the user link the current company's cost centers to the result center held in P_CAD, whose
' code and denomination appear in the status bar. On load the form reads the cost-center edit
' format. It then calls smostragrid, which lists every cost center and puts an "X" in the third
' column where a link already exists, keeping raw codes in vtCodCC by grid row. Clicking a row
' toggles the mark: clearing it deletes the link at once, while setting it only changes the grid.
' Marked rows are written through oVincCRes when the form closes, provided the user holds the save
' privilege.
Imports VBLibrary.VBRUN
Imports CR_Custom.CR77Lib
Imports CRObsoletas.CRObsoletas
Imports CRLib80.CR_Lib80_Ciclos
Imports CR_Resources.CR77LibResources
Imports CR_Login.CR77LibLogin
Imports CR_View.CR77LibView

#Const sem_compilador_gna = 1

Partial Friend Class f77CentroResultadoVincula
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' One link object serves lookups, saves and deletes, so the company, result center and cost
    ''' center keys are set again before each call.
    ''' </summary>
    Private oVincCRes As New CadGer.oVincCResultado
    Private oCenCus As New CadGer.o76CentroCusto

    ''' <summary>
    ''' Filled by reference in Form_Load from the edit-mask lookup; ccustoformat sets how codes are
    ''' shown in the grid.
    ''' </summary>
    Private ccustomask As String = ""
    Private ccustoformat As String = ""

    ''' <summary>
    ''' Holds the raw cost-center codes indexed by grid row, so row 1 maps to vtCodCC(1). Index 0
    ''' goes unused because row 0 is the header. Lookups use these codes, not the formatted grid
    ''' text.
    ''' </summary>
    Private vtCodCC() As String
    ''' <summary>
    ''' Privilege indicator copied in Form_Load and checked before links are saved or deleted.
    ''' </summary>
    Private lsUsrPrivInd As String = "" 'incluido usr priv
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any error shows a message and resumes at Eventobar, so the mouse pointer is always
        ' reset.
        On Error GoTo errobar
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
        End Select
Eventobar:
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
errobar:
        Dim resposta As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Eventobar
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0")
        oVincCRes.BD = HSIS.BDConexao
        oVincCRes.TipoBanco = HSIS.BDClasse
        oCenCus.BD = HSIS.BDConexao
        oCenCus.TipoBanco = HSIS.BDClasse

        StatusBar1.Width = (Me.Width / 15) - 1
        StatusBar1.Panels(1).Text = P_CAD.P_vccCodCRes
        StatusBar1.Panels(2).Text = P_CAD.P_vccDenominacao

        'inicializando usr priv
        lsUsrPrivInd = P_CAD.P_lotUsrPriv

        grCot.Cols = 3
        ' Sizes the row count to the grid height; a height of 2300 gives 10 rows. smostragrid adds
        ' rows when there are more records than that.
        grCot.Rows = CInt(Me.grCot.Height / 230)
        grCot.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
        grCot.set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
        grCot.set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)
        grCot.set_ColWidth(0, 2500)
        grCot.set_ColWidth(1, 3600)
        grCot.set_ColWidth(2, 500)
        grCot.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)

        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "Cód. Centro de Custo"
        grCot.Col = 1
        grCot.Text = "Denominação"
        grCot.Col = 2
        grCot.Text = "?"


        ' A non-zero return means the mask could not be read, so the grid is left unfilled.
        If oModObj.CR_fGetMascEdicao(10, "global", ccustomask, ccustoformat) > 0 Then
            oErr.CR_Msg(36, 64, "Crítica")
            Exit Sub
        End If

        P_CAD.P_mapFormat = ccustoformat
        smostragrid()

    End Sub
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' Without the save privilege the form closes and any pending marks are discarded.
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crGravar, 1) Then
            VBLibrary.VB6Methods.Unload6(Me)
            Exit Sub
        End If
#If sem_compilador_gna Then
        Me.MousePointer = MousePointerConstants.vbHourglass
#End If
        Dim i As Short
        Dim ll_nrolinhas As Short
        ll_nrolinhas = grCot.Rows - 1
        ' Saves every marked row, including rows that were already linked when the grid was
        ' filled.
        For i = 1 To ll_nrolinhas
            grCot.Col = 2
            grCot.Row = i
            If grCot.Text = "X" Then
                With oVincCRes
                    .CodEmpresa = P_EmpCCusto
                    .CodCentroResultado = P_CAD.P_vccCodCRes
                    grCot.Col = 0
                    ' The key comes from vtCodCC by row, because column 0 holds only the formatted
                    ' code.
                    .CodCentroCusto = vtCodCC(grCot.Row)
                    .Salva(1)
                End With
            End If
        Next
#If sem_compilador_gna Then
        Me.MousePointer = MousePointerConstants.vbDefault
#End If
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = MousePointerConstants.vbHourglass
#If sem_compilador_gna Then
        Me.MousePointer = MousePointerConstants.vbDefault
#End If
        ' Clears any error left by the pointer changes, which run under On Error Resume Next.
        Err.Number = 0
    End Sub
    Private Sub smostragrid()
        On Error GoTo errop

        Me.MousePointer = MousePointerConstants.vbHourglass
        CR_sLimpaGrid(grCot)

        With oCenCus
            .CodEmpresa = P_EmpCCusto
            .TotalSet = True
            .MontaSet(crEnumCCustoSelectSet.cr0CCusto)
        End With
        If oCenCus.Retorno <> 0 Then
            Me.MousePointer = MousePointerConstants.vbDefault
            Exit Sub
        End If

        Dim i As Short
        Dim ll_nrolinhas As Integer

        ll_nrolinhas = oCenCus.CalcNroRegs()

        ' ReDim to the record count gives indices 0..n, so 3 records give 0..3, which covers rows
        ' 1..3.
        ReDim vtCodCC(ll_nrolinhas) 'inicializa vetor temporário para armazenamento dos códigos dos centros de custo

        i = 1
        With oCenCus
            ' The loop ends when LeProximo leaves a non-zero Retorno.
            Do While .Retorno = 0
                grCot.Row = i
                vtCodCC(grCot.Row) = .CodCentroCusto
                grCot.Col = 0
                grCot.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                ' The leading "!" makes Format fill the mask placeholders from left to right.
                grCot.Text = VBLibrary.VB6Methods.Format6(.CodCentroCusto, "!" & ccustoformat, 0, 0)
                grCot.Col = 1
                grCot.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                grCot.Text = .Denominacao

                grCot.Col = 2
                oVincCRes.CodEmpresa = P_EmpCCusto
                oVincCRes.CodCentroCusto = .CodCentroCusto
                oVincCRes.CodCentroResultado = P_CAD.P_vccCodCRes
                oVincCRes.MontaSet()
                ' A return of 1 from the link lookup means no link exists; any other value marks
                ' the row.
                If oVincCRes.Retorno <> 1 Then grCot.Text = "X"

                'Aqui está o comando que avança para a próxima posição do grid 
                i += 1
                ' If the grid has rows 0..4, then after row 4 is filled i becomes 5 and Rows
                ' becomes 6, so the next record always has a row.
                If i > grCot.Rows - 1 Then
                    grCot.Rows = i + 1
                End If

                .LeProximo(crEnumCCustoSelectSet.cr0CCusto)
            Loop
        End With
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
errop:
        Dim db2 As Short
        db2 = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        ' A return of 5 from the error handler resumes at the statement after the failing one.
        If db2 = 5 Then Resume Next
        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub
    Private Sub grCot_Click() Handles grCot.Click
        ' INI088
        ' CONTROLE DE
        ' PRIVILEGIOS POR USUARIO
        ' INI 146
        grCot.Col = 0
        ' A blank code cell is an unused row past the list, so there is nothing to toggle.
        If grCot.Text = vbNullString Then Exit Sub
        grCot.Col = 2
        If grCot.Text = "X" Then
            'Deleta o registro e volta para branco no grid

            If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExcluir, 0) Then
                'FIM 146
                Exit Sub
            End If
            ' Unlike marking, unmarking takes effect in the table at once through Exclui.
            grCot.Text = vbNullString

            With oVincCRes
                .CodEmpresa = P_EmpCCusto
                .CodCentroResultado = P_CAD.P_vccCodCRes
                grCot.Col = 0
                .CodCentroCusto = vtCodCC(grCot.Row)

                'Aqui está o comando que deleta da tabela
                .Exclui()
            End With
        Else

            ' Marking only puts an "X" in the grid; Form_QueryUnload writes the link when the form
            ' closes.
            If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crGravar, 0) Then
                'FIM 146
                grCot.Text = vbNullString
                Exit Sub
            End If

            grCot.Text = "X"

        End If
        ' FIM INI088
    End Sub
End Class
