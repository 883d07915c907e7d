''' <summary>
''' Shows a pick list of branch parameters and hands the chosen parameter number back through
''' P_ListNrPrFil. On load the form sets itself up, lays out a two-column grid and fills two
''' parallel arrays, codes in vtNrPrFil and descriptions in vtNmPrFil, at matching indexes 1 to 63.
''' smostragrid then copies array index i into grid row i. A click on a filled row stores that row's
''' code and closes the form, and Unload clears both arrays.
''' </summary>
Friend Class f77ParametroFilialLista
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Each array has 65 slots (0 to 64), and grid row i shows slot i. Slot 0 is never filled
    ''' because row 0 is the header. Slot 64 is never filled either, so the last row stays blank.
    ''' </summary>
    Dim vtNrPrFil(64) As String, vtNmPrFil(64) As String

    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        CR_s76CenterForm(Me)

        With grCot
            .Cols = 2
            ' This first row count comes from the grid height, but smostragrid resets and
            ' recomputes it before any data is shown.
            .Rows = CDbl(grCot.Height / 230)

            .set_FixedAlignment(0, 2)
            .set_FixedAlignment(1, 2)

            .set_ColWidth(0, 1000)
            .set_ColWidth(1, 3750)

            ' Row and Col pick the target cell, and the following Text writes into it. Each header
            ' caption needs its own Col change first.
            .Row = 0
            .Col = 0
            .Text = "#"
            .Col = 1
            .Text = "Nome do Parâmetro"

        End With

        ' The codes have gaps (9, 16 to 19, 36 to 38 and others are absent), so a row's position
        ' is not its code. The click handler therefore reads the code from the grid, not from the
        ' row index.
        vtNrPrFil(1) = "1"
        vtNrPrFil(2) = "2"
        vtNrPrFil(3) = "3"
        vtNrPrFil(4) = "4"
        vtNrPrFil(5) = "5"
        vtNrPrFil(6) = "6"
        vtNrPrFil(7) = "7"
        vtNrPrFil(8) = "8"
        vtNrPrFil(9) = "10"
        vtNrPrFil(10) = "11"
        vtNrPrFil(11) = "12"
        vtNrPrFil(12) = "13"
        vtNrPrFil(13) = "14"
        vtNrPrFil(14) = "15"
        vtNrPrFil(15) = "20"
        vtNrPrFil(16) = "21"
        vtNrPrFil(17) = "22"
        vtNrPrFil(18) = "23"
        vtNrPrFil(19) = "24"
        vtNrPrFil(20) = "25"
        vtNrPrFil(21) = "26"
        vtNrPrFil(22) = "27"
        vtNrPrFil(23) = "28"
        vtNrPrFil(24) = "29"
        vtNrPrFil(25) = "30"
        vtNrPrFil(26) = "31"
        vtNrPrFil(27) = "32"
        vtNrPrFil(28) = "33"
        vtNrPrFil(29) = "34"
        vtNrPrFil(30) = "35"
        vtNrPrFil(31) = "39"
        vtNrPrFil(32) = "40"
        vtNrPrFil(33) = "41"
        vtNrPrFil(34) = "42"
        vtNrPrFil(35) = "43"
        vtNrPrFil(36) = "44"
        vtNrPrFil(37) = "45"
        vtNrPrFil(38) = "49"
        vtNrPrFil(39) = "50"
        vtNrPrFil(40) = "51"
        vtNrPrFil(41) = "52"
        vtNrPrFil(42) = "53"
        vtNrPrFil(43) = "54"
        vtNrPrFil(44) = "55"
        vtNrPrFil(45) = "56"
        vtNrPrFil(46) = "57"
        vtNrPrFil(47) = "58"
        vtNrPrFil(48) = "59"
        vtNrPrFil(49) = "60"
        vtNrPrFil(50) = "61"
        vtNrPrFil(51) = "62"
        vtNrPrFil(52) = "63"
        vtNrPrFil(53) = "64"
        vtNrPrFil(54) = "65"
        vtNrPrFil(55) = "66"
        vtNrPrFil(56) = "67"
        vtNrPrFil(57) = "68"
        vtNrPrFil(58) = "70"
        vtNrPrFil(59) = "71"
        vtNrPrFil(60) = "80"
        vtNrPrFil(61) = "81"
        vtNrPrFil(62) = "82"
        vtNrPrFil(63) = "83"

        ' Each description must sit at the same index as its code in vtNrPrFil. Inserting or
        ' removing an entry in only one array misaligns every row after it.
        vtNmPrFil(1) = "SEFIP(Cód. Empresa na C.E.F.)"
        vtNmPrFil(2) = "SEFIP(Cód. Central. Recolhim.)"
        vtNmPrFil(3) = "SEFIP(Cód. Ativ. Econômica)"
        vtNmPrFil(4) = "<Reservado do Sistema>"
        vtNmPrFil(5) = "<Reservado do Sistema>"
        vtNmPrFil(6) = "SEFIP(Identif. Grupo Filiais)"
        vtNmPrFil(7) = "SEFIP(Ind. Alt. Endereço - S/N)"
        vtNmPrFil(8) = "SEFIP(Ind. Alt. CNAE - S/N)"
        vtNmPrFil(9) = "CAGED(Prim. Declaração)"
        vtNmPrFil(10) = "CAGED(Última Declaração)"
        vtNmPrFil(11) = "CAGED(Alteração de Endereço)"
        vtNmPrFil(12) = "CAGED(Cód. Ativ. Econômica)"
        vtNmPrFil(13) = "DIRF(CGC Centralizador)"
        vtNmPrFil(14) = "DIRF(Sit. Diferenc. - O R E N)"
        vtNmPrFil(15) = "RAIS(Natureza Jurídica)"
        vtNmPrFil(16) = "RAIS(Cód. Ativ. Econômica)"
        vtNmPrFil(17) = "RAIS(Nro. Prop. com Atividade)"
        vtNmPrFil(18) = "RAIS(Mês da Princ. Data Base)"
        vtNmPrFil(19) = "RAIS(13.Sal. 1/12 ao Mês S/N)"
        vtNmPrFil(20) = "RAIS (E-mail Estabelecimento)"
        vtNmPrFil(21) = "RAIS (CNPJ Centralizadora)"
        vtNmPrFil(22) = "RAIS (Ind. Sindicalizada)"
        vtNmPrFil(23) = "RAIS(Processa Filial - S/N)"
        vtNmPrFil(24) = "RAIS(Participação P.A.T. - S/N)"
        vtNmPrFil(25) = "RAIS(Microempresa - S/N)"
        vtNmPrFil(26) = "RAIS(Emp. Pequeno Porte) - S/N)"
        vtNmPrFil(27) = "RAIS(Optante Simples - S/N)"
        vtNmPrFil(28) = "RAIS(Micro Empr. Indiv. - S/N)"
        vtNmPrFil(29) = "RAIS(Tipo Sistema Controle de Ponto)"
        vtNmPrFil(30) = "CAGED(Processa Filial - S/N)"
        vtNmPrFil(31) = "Cód. Unificador Filial"
        vtNmPrFil(32) = "PCMSO(Cód.Ativ.Econômica)"
        vtNmPrFil(33) = "PCMSO(Cód.Grupo de Risco)"
        vtNmPrFil(34) = "Funcionário Responsável A.S.O."
        vtNmPrFil(35) = "Nome Preposto"
        vtNmPrFil(36) = "Identidade Preposto"
        vtNmPrFil(37) = "Cargo Preposto"
        vtNmPrFil(38) = "Agrupador Filial/Calendário"
        vtNmPrFil(39) = "Vínculos PAT até 5 S.M."
        vtNmPrFil(40) = "Vínculos PAT acima de 5 S.M."
        vtNmPrFil(41) = "Porcentual de Serviço Próprio"
        vtNmPrFil(42) = "Porcentual de Adm. Cozinha"
        vtNmPrFil(43) = "Porcentual de Ref. Convênio"
        vtNmPrFil(44) = "Porcentual de Ref. Transp."
        vtNmPrFil(45) = "Porcentual de Cesta Alimento"
        vtNmPrFil(46) = "Porcentual de Alim. Convênio"
        vtNmPrFil(47) = "Ind. Encerramento Atividades"
        vtNmPrFil(48) = "Data Encerramento Atividades"
        vtNmPrFil(49) = "CNPJ Sind. Contr. Associativa"
        vtNmPrFil(50) = "Valor Contribuição Associativa"
        vtNmPrFil(51) = "CNPJ Sind. Contr. Sindical"
        vtNmPrFil(52) = "Valor Contribuição Sindical"
        vtNmPrFil(53) = "CNPJ Sind. Contr. Assistencial"
        vtNmPrFil(54) = "Valor Contrib. Assistencial"
        vtNmPrFil(55) = "CNPJ Sind. Cont. Confederativa"
        vtNmPrFil(56) = "Valor Contrib. Confederativa"
        vtNmPrFil(57) = "Indicador de Atividade"
        vtNmPrFil(58) = "Inscrição do Contr. na SUFRAMA"
        vtNmPrFil(59) = "Indicador de Centralização"
        vtNmPrFil(60) = "Número da Filial"
        vtNmPrFil(61) = "Cód. do Supervisor da Filial"
        vtNmPrFil(62) = "Homolognet-CNPJ/CEES Sind. Patronal"
        vtNmPrFil(63) = "Homolognet-Cód.Sindical ou da CEES"

        ' The grid can only be filled here, after both arrays are complete.
        Call smostragrid()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Any failure while clearing the arrays is ignored, so the form can always close.
        On Error Resume Next

        VBLibrary.VB6ArrayMethods.ClearArray6(vtNrPrFil)
        VBLibrary.VB6ArrayMethods.ClearArray6(vtNmPrFil)

    End Sub

    Private Sub grCot_Click() Handles grCot.Click

        With grCot
            .Col = 0
            ' Column 0 is blank on unfilled rows, including row 64, so a click there closes
            ' nothing and selects nothing.
            If Trim(.Text) = "" Then Exit Sub
            ' The stored value is the code, not the row. For example, row 9 holds "10", so
            ' P_ListNrPrFil becomes 10.
            P_ListNrPrFil = CShort(.Text)
            ' The form unloads only after P_ListNrPrFil is set, so code that reads it once the
            ' form closes sees the chosen value.
            VBLibrary.VB6Methods.Unload6(Me)
        End With

    End Sub

    Private Sub smostragrid()

        Dim LinIni As Short, LinFin As Short, indLin As Short, tecl2 As Short

        With grCot
            ' Setting Rows to 1 first drops the header-only leftovers and any earlier rows. The
            ' grid is then sized again from its height.
            .Rows = 1
            .Rows = CDbl(.Height / 235)
        End With

        On Error GoTo ERRO_mostragrid

        Me.MousePointer = 11

        ' LinFin is the last data row that fits in the visible height. The loop below grows it on
        ' demand.
        LinIni = 1 : LinFin = grCot.Rows - 1

        ' The loop runs to 64, one past the last filled index, so row 64 receives the unset slot
        ' and appears empty.
        For indLin = 1 To 64

            ' The grid grows one row whenever the index passes its size. For example, with a
            ' height of 4700, 4700/235 gives 20 rows and LinFin 19. At indLin 20 the grid grows to
            ' 21 rows, and by the end it has 65.
            If indLin > LinFin Then
                LinFin = indLin
                grCot.Rows = LinFin + 1
            End If

            grCot.Row = indLin

            ' The alignment is set again on every row, before each cell's text is written.
            grCot.Col = 0 : grCot.set_ColAlignment(0, 2)
            grCot.Text = vtNrPrFil(indLin)

            grCot.Col = 1 : grCot.set_ColAlignment(1, 0)
            grCot.Text = vtNmPrFil(indLin)

        Next

FINALIZA_mostragrid:

        Me.MousePointer = 0
        Exit Sub

ERRO_mostragrid:

        ' The error is shown with its number, description and the window title. The key the user
        ' presses decides how the routine continues.
        tecl2 = oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Lista Parâmetros Filial", 0)
        ' Ignore resumes at the statement after the one that failed, so the remaining rows are
        ' still filled.
        If tecl2 = vbIgnore Then
            Resume Next
        End If
        ' Any other answer stops filling and jumps to the exit label, which still restores the
        ' mouse pointer.
        Resume FINALIZA_mostragrid

    End Sub
End Class
