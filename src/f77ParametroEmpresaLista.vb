''' <summary>
''' Shows a pick list of company parameters in the grid grCot and hands back the number of the row
''' the user clicks. Form_Load fills two parallel arrays that share an index: parameter numbers go
''' in vtNrPrEmp and their names in vtNmPrEmp. It then calls smostragrid, which copies each pair
''' with a non-blank name into a grid row. A click stores that row's number in P_CAD.P_ListNrPrEmp
''' and unloads the form, and unloading clears both arrays.
''' </summary>
Friend Class f77ParametroEmpresaLista
    ''' <summary>
    ''' Parameter numbers as text, with valid indexes 0 to 93. Index 0 is never set, and the value
    ''' at an index need not equal the index: index 14 holds "15".
    ''' </summary>
    Dim vtNrPrEmp(93) As String
    ''' <summary>
    ''' Display names paired by index with vtNrPrEmp. An entry that is Nothing or blank keeps its
    ''' number out of the grid.
    ''' </summary>
    Dim vtNmPrEmp(93) As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        ' Column headers go in fixed row 0. The initial row count is about one row per 230 units
        ' of grid height, and smostragrid recomputes it anyway.
        Call CR_s76CenterForm(Me)
        grCot.Cols = 2
        grCot.Rows = grCot.Height / 230
        grCot.FixedAlignment(0) = 2
        grCot.FixedAlignment(1) = 2
        grCot.ColWidth(0) = 1000
        grCot.ColWidth(1) = 3750
        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "#"
        grCot.Col = 1
        grCot.Text = "Nome do Parâmetro"

        ' Only indexes 1 to 75 are assigned. Indexes 76 to 93 stay Nothing, so smostragrid skips
        ' them.
        vtNrPrEmp(1) = "1"
        vtNrPrEmp(2) = "2"
        vtNrPrEmp(3) = "3"
        vtNrPrEmp(4) = "4"
        vtNrPrEmp(5) = "5"
        vtNrPrEmp(6) = "6"
        vtNrPrEmp(7) = "7"
        vtNrPrEmp(8) = "8"
        vtNrPrEmp(9) = "9"
        vtNrPrEmp(10) = "10"
        vtNrPrEmp(11) = "11"
        vtNrPrEmp(12) = "12"
        vtNrPrEmp(13) = "13"
        vtNrPrEmp(14) = "15"
        vtNrPrEmp(15) = "16"
        vtNrPrEmp(16) = "17"
        vtNrPrEmp(17) = "18"
        vtNrPrEmp(18) = "20"
        vtNrPrEmp(19) = "25"
        vtNrPrEmp(20) = "29"
        vtNrPrEmp(21) = "30"
        vtNrPrEmp(22) = "31"
        vtNrPrEmp(23) = "33"
        vtNrPrEmp(24) = "34"
        vtNrPrEmp(25) = "35"
        vtNrPrEmp(26) = "39"
        vtNrPrEmp(27) = "40"
        vtNrPrEmp(28) = "41"
        vtNrPrEmp(29) = "42"
        vtNrPrEmp(30) = "43"
        vtNrPrEmp(31) = "44"
        vtNrPrEmp(32) = "45"
        vtNrPrEmp(33) = "46"
        vtNrPrEmp(34) = "47"
        vtNrPrEmp(35) = "48"
        vtNrPrEmp(36) = "49"
        vtNrPrEmp(37) = "50"
        vtNrPrEmp(38) = "51"
        vtNrPrEmp(39) = "52"
        vtNrPrEmp(40) = "53"
        vtNrPrEmp(41) = "54"
        vtNrPrEmp(42) = "55"
        vtNrPrEmp(43) = "56"
        vtNrPrEmp(44) = "57"
        vtNrPrEmp(45) = "58"
        vtNrPrEmp(46) = "59"
        vtNrPrEmp(47) = "60"
        vtNrPrEmp(48) = "61"
        vtNrPrEmp(49) = "62"
        vtNrPrEmp(50) = "63"
        vtNrPrEmp(51) = "64"
        vtNrPrEmp(52) = "65"
        vtNrPrEmp(53) = "66"
        vtNrPrEmp(54) = "67"
        vtNrPrEmp(55) = "68"
        vtNrPrEmp(56) = "69"
        vtNrPrEmp(57) = "70"
        vtNrPrEmp(58) = "71"
        vtNrPrEmp(59) = "72"
        vtNrPrEmp(60) = "73"
        vtNrPrEmp(61) = "74"
        vtNrPrEmp(62) = "75"
        vtNrPrEmp(63) = "76"
        vtNrPrEmp(64) = "77"
        vtNrPrEmp(65) = "78"
        vtNrPrEmp(66) = "79"
        vtNrPrEmp(67) = "70"
        vtNrPrEmp(68) = "81"
        vtNrPrEmp(69) = "82"
        vtNrPrEmp(70) = "83"
        vtNrPrEmp(71) = "84"
        vtNrPrEmp(72) = "85"
        vtNrPrEmp(73) = "86"
        vtNrPrEmp(74) = "87"
        vtNrPrEmp(75) = "88"

        vtNmPrEmp(1) = "Tratamento Salário Dia(Férias)"
        vtNmPrEmp(2) = "<Reservado do Sistema>"
        vtNmPrEmp(3) = "SEFIP(Tipo Inscr. Empresa)"
        vtNmPrEmp(4) = "SEFIP(Filial Responsável)"
        vtNmPrEmp(5) = "SEFIP(Contato)"
        vtNmPrEmp(6) = "SEFIP(Telefone)"
        vtNmPrEmp(7) = "<Reservado do Sistema>"
        vtNmPrEmp(8) = "<Reservado do Sistema>"
        vtNmPrEmp(9) = "<Reservado do Sistema>"
        vtNmPrEmp(10) = "SEFIP(E-Mail)"
        vtNmPrEmp(11) = "SEFIP(Simples)"
        vtNmPrEmp(12) = "SEFIP(Tipo Inscr.Fornec.Folha)"
        vtNmPrEmp(13) = "SEFIP(Inscr. Fornecedor Folha)"
        vtNmPrEmp(14) = "CAGED(Tipo Inscr. Empresa)"
        vtNmPrEmp(15) = "CAGED(Filial Conveniada)"
        vtNmPrEmp(16) = "CAGED(Nro. Convênio)"
        vtNmPrEmp(17) = "CAGED(Empr. Peq. Porte/Micro)"
        vtNmPrEmp(18) = "Reservado"
        vtNmPrEmp(19) = "DIRF(Filial Responsável)"
        vtNmPrEmp(20) = "Tratamento  Fração Horária"
        vtNmPrEmp(21) = "Cód. Unificador Empresa"
        vtNmPrEmp(22) = "Dir. de Customizações (Local)"
        vtNmPrEmp(23) = "Nome Preposto"
        vtNmPrEmp(24) = "Identidade Preposto"
        vtNmPrEmp(25) = "Cargo Preposto"
        vtNmPrEmp(26) = "Ramo de Atividades da Empresa"
        vtNmPrEmp(27) = "Cód. Empresa Financ. Contábil"
        vtNmPrEmp(28) = "Código Supervisor da Empresa"
        vtNmPrEmp(29) = "Razão Social Financ./Contábil"
        vtNmPrEmp(30) = "Agência da Mantenedora"
        vtNmPrEmp(31) = "Dígito Agência da Mantenedora"
        vtNmPrEmp(32) = "Conta da Mantenedora"
        vtNmPrEmp(33) = "Dígito Conta da Mantenedora"
        vtNmPrEmp(34) = "Número Convênio do Banco"
        vtNmPrEmp(35) = "Integração Financeira - Grupo de Rubricas"
        vtNmPrEmp(36) = "Integração Financeira - Plano de Contas"
        vtNmPrEmp(37) = "Integração Contábil - Grupo de Rubricas"
        vtNmPrEmp(38) = "Integração Contábil - Plano de Contas"
        vtNmPrEmp(39) = "NIT em Lote - CNPJ"
        vtNmPrEmp(40) = "NIT em Lote - Razão Social"
        vtNmPrEmp(41) = "Número de Remessa - Brad. 500 posições"
        vtNmPrEmp(42) = "Número de Pagamento - Brad. 500 posições"
        vtNmPrEmp(43) = "Rec. Pagto: dia liberação "
        vtNmPrEmp(44) = "Rec. Pagto: disponibilidade"
        vtNmPrEmp(45) = "Código do Endereço Alelo"
        vtNmPrEmp(46) = "Meta para Indicador de Absenteísmo"
        ' These empty names hide indexes 47 to 68 from the list, while their numbers stay in
        ' vtNrPrEmp. Only entries 1 to 46 and 69 to 75 are shown.
        vtNmPrEmp(47) = ""
        vtNmPrEmp(48) = ""
        vtNmPrEmp(49) = ""
        vtNmPrEmp(50) = ""
        vtNmPrEmp(51) = ""
        vtNmPrEmp(52) = ""
        vtNmPrEmp(53) = ""
        vtNmPrEmp(54) = ""
        vtNmPrEmp(55) = ""
        vtNmPrEmp(56) = ""
        vtNmPrEmp(57) = ""
        vtNmPrEmp(58) = ""
        vtNmPrEmp(59) = ""
        vtNmPrEmp(60) = ""
        vtNmPrEmp(61) = ""
        vtNmPrEmp(62) = ""
        vtNmPrEmp(63) = ""
        vtNmPrEmp(64) = ""
        vtNmPrEmp(65) = ""
        vtNmPrEmp(66) = ""
        vtNmPrEmp(67) = ""
        vtNmPrEmp(68) = ""
        vtNmPrEmp(69) = "Portal: Indic. Movimento Tipos Pessoas"
        vtNmPrEmp(70) = "Portal: Indic. Afastamento Tipos Pessoas"
        vtNmPrEmp(71) = "Portal: Indic. Absenteísmo Tipos Pessoas"
        vtNmPrEmp(72) = "Portal: Indic. Financeiro Tipos Pessoas"
        vtNmPrEmp(73) = "Ponto Mais: Código Token da API"
        vtNmPrEmp(74) = "Consiga Linx: Código da Filial Pagadora"
        vtNmPrEmp(75) = "Portal: Edição das metas somente gestores"

        Call smostragrid()
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Any error raised while clearing the arrays is ignored, so closing the form cannot fail
        ' here.
        On Error Resume Next
        VBLibrary.VB6ArrayMethods.ClearArray6(vtNrPrEmp)
        VBLibrary.VB6ArrayMethods.ClearArray6(vtNmPrEmp)
    End Sub

    Private Sub grCot_Click() Handles grCot.Click
        ' Reads column 0 of the current row. That row holds the parameter number, or a blank for
        ' the header-free padding rows, and a blank ends the handler without a choice.
        grCot.Col = 0
        If Trim(grCot.Text) = "" Then
            Exit Sub
        End If

        P_CAD.P_ListNrPrEmp = grCot.Text

        ' The chosen number is already stored when the form unloads, so it is still available
        ' after the form closes.
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    Private Sub smostragrid()
        Dim i As Short, cont As Short, vari As Short, indice As Short
        ' Setting Rows to 1 first drops every earlier data row. The second assignment then adds
        ' blank rows, roughly one per 235 units of height.
        grCot.Rows = 1
        grCot.Rows = grCot.Height / 235

        On Error GoTo DEU_RUIM
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        i = 1
        indice = 1
        ' vari tracks the last row index the grid currently has. indice is raised before each
        ' write, so the first shown entry lands on row 2 and row 1 stays blank.
        vari = grCot.Rows - 1
        For i = 1 To 93
            If Not IsNothing(vtNmPrEmp(i)) AndAlso vtNmPrEmp(i).Trim <> "" Then
                indice = indice + 1

                ' The grid grows only when needed. If the height gives 10 rows, vari is 9; when
                ' indice reaches 10, Rows becomes 11. The 53 shown entries end at indice 54, which
                ' makes 55 rows.
                If indice > vari Then
                    vari = indice
                    grCot.Rows = vari + 1
                End If

                grCot.Row = indice
                grCot.Col = 0
                grCot.ColAlignment(0) = 2
                grCot.Text = vtNrPrEmp(i)
                grCot.Col = 1
                grCot.ColAlignment(1) = 0
                grCot.Text = vtNmPrEmp(i)
            End If
        Next i

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
DEU_RUIM:
        ' The error number and text go to oErr.CR_TrataErros. A return of 5 resumes at the
        ' statement after the one that failed. Any other value restores the mouse pointer and
        ' leaves the grid partly filled.
        cont = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Lista Parâmetros Empresa")
        If cont = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
End Class
