''' <summary>
''' Shows a fixed catalogue of global parameter numbers and names in a two-column grid and hands
''' back the number the user clicks. Form_Load sets up the header row, fills two parallel arrays at
''' indexes 1 to 104, then calls smostragrid to copy them row by row into grCot. A click on a row
''' reads that row's number from column 0, stores it in P_CAD.P_ListNrPrGlo and unloads the form, so
''' the caller reads that field once the form closes. The arrays are the only state shared between
''' loading and display, and they must be filled before smostragrid runs.
''' </summary>
Friend Class f77ParametroGlobalLista
    ''' <summary>
    ''' Parameter numbers kept as text, paired by index with vtNmPrGlo; bounds are 0 to 104 and
    ''' index 0 is never filled, so the grid's data rows map one-to-one onto indexes 1 to 104.
    ''' </summary>
    Private vtNrPrGlo(104) As String
    Private vtNmPrGlo(104) As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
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
        Me.Icon = CR77LibView.FMDI.Icon
        CR77LibView.CR_s76CenterForm(Me)

        ''Inicializa o grid
        With grCot
            .Cols = 2
            ' First row estimate from the control height, e.g. a height of 4600 gives 20 rows;
            ' smostragrid recomputes this with a divisor of 235 before filling.
            .Rows = CInt(grCot.Height / 230)

            .FixedAlignment(0) = 2
            .FixedAlignment(1) = 2
            .ColWidth(0) = 1000
            .ColWidth(1) = 3750
            ' Row 0 is the fixed header row; Row and Col must be set before Text because Text
            ' writes to the currently selected cell.
            .Row = 0
            .Col = 0
            .Text = "#"
            .Col = 1
            .Text = "Nome do Parâmetro"
        End With

        '' Carrega informações para pesquisa e show da tela
        vtNrPrGlo(1) = "1" : vtNmPrGlo(1) = "<Reservado do Sistema>"
        vtNrPrGlo(2) = "2" : vtNmPrGlo(2) = "Indicador Econômico Ativo"
        vtNrPrGlo(3) = "3" : vtNmPrGlo(3) = "Tratamento  Fração Horária"
        vtNrPrGlo(4) = "4" : vtNmPrGlo(4) = "Vínculo Tab. Sal. a Sindicato"
        vtNrPrGlo(5) = "5" : vtNmPrGlo(5) = "Dir. de Customizações (Global)"
        vtNrPrGlo(6) = "6" : vtNmPrGlo(6) = "Código Identif. Customização"
        vtNrPrGlo(7) = "7" : vtNmPrGlo(7) = "Avos para Provisão de Férias"
        vtNrPrGlo(8) = "8" : vtNmPrGlo(8) = "Campo Usuário-Participação PAT"
        vtNrPrGlo(9) = "9" : vtNmPrGlo(9) = "Campo Usuário-Ind. de Alvará"
        vtNrPrGlo(10) = "10" : vtNmPrGlo(10) = "Campo Usuário-Pensão Alim.TRCT"
        vtNrPrGlo(11) = "11" : vtNmPrGlo(11) = "PPP - Descrição das Atividades"
        vtNrPrGlo(12) = "12" : vtNmPrGlo(12) = "PPP - Descrição da Função"
        vtNrPrGlo(13) = "13" : vtNmPrGlo(13) = "PPP - Exames Relacionados"
        vtNrPrGlo(14) = "14" : vtNmPrGlo(14) = "PPP - Gratificação de Função"
        vtNrPrGlo(15) = "15" : vtNmPrGlo(15) = "Prazos dos Contratos"
        vtNrPrGlo(16) = "16" : vtNmPrGlo(16) = "Período de Licença Maternidade"
        vtNrPrGlo(17) = "17" : vtNmPrGlo(17) = "Campo Usuário-Pensão Alim.FGTS"
        ' From here the array index and the parameter number diverge: numbers 18 and 19 are
        ' skipped, so index 18 holds "20". The grid shows and returns the number text, never the
        ' index.
        vtNrPrGlo(18) = "20" : vtNmPrGlo(18) = "Cmp.Usr.Férias na Rescisão"
        vtNrPrGlo(19) = "21" : vtNmPrGlo(19) = "Cmp.Usr.Hrs.Ext.Resc.-Bco.Hrs."
        vtNrPrGlo(20) = "22" : vtNmPrGlo(20) = "Cmp.Usr.Qtde.Meses Ref.Hr.Ext."
        vtNrPrGlo(21) = "23" : vtNmPrGlo(21) = "Cmp.Usr.Acr.Salar. na Rescisão"
        vtNrPrGlo(22) = "24" : vtNmPrGlo(22) = "Cmp.Usr.Qtd.Meses Ref.Acr.Sal."
        vtNrPrGlo(23) = "25" : vtNmPrGlo(23) = "Cmp.Usr.Outr. Acr.Sal.na Resc."
        vtNrPrGlo(24) = "26" : vtNmPrGlo(24) = "Cmp.Usr.Qtd.Meses Ref.Out.Acr."
        vtNrPrGlo(25) = "27" : vtNmPrGlo(25) = "Cmp.Usr.Multa Saldo de FGTS"
        vtNrPrGlo(26) = "28" : vtNmPrGlo(26) = "Cmp.Usr.Cód. Município Trab."
        ' Number 29 is skipped, so index 27 holds "30".
        vtNrPrGlo(27) = "30" : vtNmPrGlo(27) = "Inf. Rend. Lib.(S/N) - Portal"
        vtNrPrGlo(28) = "31" : vtNmPrGlo(28) = "Inf. Rend. Ano-base - Portal"
        vtNrPrGlo(29) = "32" : vtNmPrGlo(29) = "Inf. Rend. Responsav. - Portal"
        vtNrPrGlo(30) = "33" : vtNmPrGlo(30) = "Nome Preposto"
        vtNrPrGlo(31) = "34" : vtNmPrGlo(31) = "Identidade Preposto"
        vtNrPrGlo(32) = "35" : vtNmPrGlo(32) = "Cargo Preposto"
        ' Numbers 36 and 37 are skipped; later gaps (78, 79) widen the offset further.
        vtNrPrGlo(33) = "38" : vtNmPrGlo(33) = "<Reservado do Sistema>"
        vtNrPrGlo(34) = "39" : vtNmPrGlo(34) = "<Reservado do Sistema>"
        vtNrPrGlo(35) = "40" : vtNmPrGlo(35) = "Cmp.Usr.Ind. Tipo de Vínculo"
        vtNrPrGlo(36) = "41" : vtNmPrGlo(36) = "Cmp.Usr.Ind. Tipo de Nomeação"
        vtNrPrGlo(37) = "42" : vtNmPrGlo(37) = "Cmp.Usr.Nro. Ato de Nomeação"
        vtNrPrGlo(38) = "43" : vtNmPrGlo(38) = "Cmp.Usr.Data Ato de Nomeação"
        vtNrPrGlo(39) = "44" : vtNmPrGlo(39) = "Seleção de Matrículas (Ordem)"
        vtNrPrGlo(40) = "45" : vtNmPrGlo(40) = "Campo Usuário-Ind. Tipo Pensão"
        vtNrPrGlo(41) = "46" : vtNmPrGlo(41) = "Campo Usuário-Valor Pensão"
        vtNrPrGlo(42) = "47" : vtNmPrGlo(42) = "Cmp.Usr.Ind. Sindicalizado"
        vtNrPrGlo(43) = "48" : vtNmPrGlo(43) = "Picklist (Ordem de exibição)"
        vtNrPrGlo(44) = "49" : vtNmPrGlo(44) = "Cmp.Usr.Def. Forma Pagamento"
        vtNrPrGlo(45) = "50" : vtNmPrGlo(45) = "Rec. Pagto: dia liberação "
        vtNrPrGlo(46) = "51" : vtNmPrGlo(46) = "Rec. Pagto: disponibilidade"
        vtNrPrGlo(47) = "52" : vtNmPrGlo(47) = "Banco/Agência Padrão para FGTS"
        vtNrPrGlo(48) = "53" : vtNmPrGlo(48) = "Período de edição no Portal"
        vtNrPrGlo(49) = "54" : vtNmPrGlo(49) = "Define o valor limite do TED"
        vtNrPrGlo(50) = "55" : vtNmPrGlo(50) = "Campo Usuário-Dt Aposentadoria"
        vtNrPrGlo(51) = "56" : vtNmPrGlo(51) = "Campo Usuário-Sit. Atual"
        vtNrPrGlo(52) = "57" : vtNmPrGlo(52) = "Campo Usuário-Dt Casamento"
        vtNrPrGlo(53) = "58" : vtNmPrGlo(53) = "Exib. Aniversarios - Portal"
        vtNrPrGlo(54) = "59" : vtNmPrGlo(54) = "Opção Exib. Aniversarios - Portal"
        vtNrPrGlo(55) = "60" : vtNmPrGlo(55) = "Tp Pessoa Exib. Aniv. - Portal"
        vtNrPrGlo(56) = "61" : vtNmPrGlo(56) = "Integração Financeira - Grupo de Rubricas"
        vtNrPrGlo(57) = "62" : vtNmPrGlo(57) = "Integração Financeira - Plano de Contas"
        vtNrPrGlo(58) = "63" : vtNmPrGlo(58) = "Integração Contábil - Grupo de Rubricas"
        vtNrPrGlo(59) = "64" : vtNmPrGlo(59) = "Integração Contábil - Plano de Contas"
        vtNrPrGlo(60) = "65" : vtNmPrGlo(60) = "NIT em Lote - CNPJ"
        vtNrPrGlo(61) = "66" : vtNmPrGlo(61) = "NIT em Lote - Razão Social"
        vtNrPrGlo(62) = "67" : vtNmPrGlo(62) = "Portal: Grupo de Rubricas Horas Extras"
        vtNrPrGlo(63) = "68" : vtNmPrGlo(63) = "Portal: Grupo de Rubricas Saldo Negativo"
        vtNrPrGlo(64) = "69" : vtNmPrGlo(64) = "Código de Afast. de Licença Prêmio"
        vtNrPrGlo(65) = "70" : vtNmPrGlo(65) = "Código de Usuário Mega"
        vtNrPrGlo(66) = "71" : vtNmPrGlo(66) = "Portal: Desativa Abono Pecuniário"
        vtNrPrGlo(67) = "72" : vtNmPrGlo(67) = "Portal: Desativa Adiant. 13 Salário"
        vtNrPrGlo(68) = "73" : vtNmPrGlo(68) = "Usa Integração Ponto Móvel (S/N)"
        vtNrPrGlo(69) = "74" : vtNmPrGlo(69) = "Portal: Desativa visualização His. Salarial"
        vtNrPrGlo(70) = "75" : vtNmPrGlo(70) = "Portal: Folha Pagamento Fechada"
        vtNrPrGlo(71) = "76" : vtNmPrGlo(71) = "Portal: Exibe Anúncio"
        vtNrPrGlo(72) = "77" : vtNmPrGlo(72) = "Empresa/Filial Responsável GFIP/GRRF (BPO)"
        ' Numbers 78 and 79 are skipped, so index 73 holds "80".
        vtNrPrGlo(73) = "80" : vtNmPrGlo(73) = "RAIS - Vínculo Aprendiz Grávida"
        vtNrPrGlo(74) = "81" : vtNmPrGlo(74) = "RAIS - Trabalho Parcial"
        vtNrPrGlo(75) = "82" : vtNmPrGlo(75) = "RAIS - Teletrabalho"
        vtNrPrGlo(76) = "83" : vtNmPrGlo(76) = "RAIS - Trabalho Intermitente"
        vtNrPrGlo(77) = "84" : vtNmPrGlo(77) = "ESTAÇÃO - Conexão serviço chave - Humanus"
        vtNrPrGlo(78) = "85" : vtNmPrGlo(78) = "<Reservado do Sistema>"
        vtNrPrGlo(79) = "86" : vtNmPrGlo(79) = "Integração Linx"
        vtNrPrGlo(80) = "87" : vtNmPrGlo(80) = "Empresa/Filial Responsável CAGED (BPO)"
        vtNrPrGlo(81) = "88" : vtNmPrGlo(81) = "MP-936 Cmp.Usr.Tipo Adesão"
        vtNrPrGlo(82) = "89" : vtNmPrGlo(82) = "MP-936 Cmp.Usr.Data Acordo"
        vtNrPrGlo(83) = "90" : vtNmPrGlo(83) = "MP-936 Cmp.Usr.Perc.Red.CH"
        vtNrPrGlo(84) = "91" : vtNmPrGlo(84) = "MP-936 Cmp.Usr.Dias Duração"
        vtNrPrGlo(85) = "92" : vtNmPrGlo(85) = "MP-936 Cmp.Usr.Tipo Conta"
        vtNrPrGlo(86) = "93" : vtNmPrGlo(86) = "Portal: Dashboard Custo de Rescisão"
        vtNrPrGlo(87) = "94" : vtNmPrGlo(87) = "<Reservado do Sistema>"
        vtNrPrGlo(88) = "95" : vtNmPrGlo(88) = "<Reservado do Sistema>"
        vtNrPrGlo(89) = "96" : vtNmPrGlo(89) = "<Reservado do Sistema>"
        vtNrPrGlo(90) = "97" : vtNmPrGlo(90) = "<Reservado do Sistema>"
        vtNrPrGlo(91) = "98" : vtNmPrGlo(91) = "Ponto Mais: Cód. Campo de Usuário Registra Ponto"
        vtNrPrGlo(92) = "99" : vtNmPrGlo(92) = "Consiga Linx: Código Token da API"
        vtNrPrGlo(93) = "100" : vtNmPrGlo(93) = "Consiga Linx: E-mail do Responsável para Notificações"
        vtNrPrGlo(94) = "101" : vtNmPrGlo(94) = "Consiga Linx: Cód. Rubrica de outros Consignados"
        vtNrPrGlo(95) = "102" : vtNmPrGlo(95) = "Portal: Indic. Movim. - Tipos de Pessoas"
        vtNrPrGlo(96) = "103" : vtNmPrGlo(96) = "Portal: Indic. Afast.: Tipos de Pessoas"
        vtNrPrGlo(97) = "104" : vtNmPrGlo(97) = "Portal: Indic. Afast.: Tipos de Afast."
        vtNrPrGlo(98) = "105" : vtNmPrGlo(98) = "Portal: Indic. Financ.: Tipos de Folhas"
        vtNrPrGlo(99) = "106" : vtNmPrGlo(99) = "Portal: Indic. Financ.: Grupo de Rubricas"
        vtNrPrGlo(100) = "107" : vtNmPrGlo(100) = "Portal: Indic. Financ.: Subgrupos de Rubricas"
        vtNrPrGlo(101) = "108" : vtNmPrGlo(101) = "Portal: Indic. Absent.: Tipos de Folhas"
        vtNrPrGlo(102) = "109" : vtNmPrGlo(102) = "Portal: Indic. Absent.: Grupo de Rubricas"
        vtNrPrGlo(103) = "110" : vtNmPrGlo(103) = "Portal: Indic. Absent.: Subgrupo Ausências"
        ' Index 104 is both the array upper bound and the loop limit in smostragrid; a new entry
        ' needs the two array sizes and that loop limit raised together, or it is either out of
        ' range or never shown.
        vtNrPrGlo(104) = "111" : vtNmPrGlo(104) = "Portal: Indic. Absent.: Subgrupo CH Planejada"
        ' Called only after both arrays are complete, since smostragrid reads every index from 1
        ' to 104.
        Call smostragrid()
    End Sub

    ''' <summary>
    ''' Does nothing beyond suppressing errors; Cancel is never set, so closing the form is not
    ''' blocked.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            ' Only the column is changed; Row still holds the clicked row, so Text reads that
            ' row's parameter number.
            .Col = 0
            ' Rows past the last entry stay blank when the grid is taller than the list, and
            ' clicks on them are ignored, leaving the form open.
            If Trim(.Text) <> "" Then
                ' The stored value is the displayed number, not the row, e.g. clicking row 18
                ' stores 20.
                P_CAD.P_ListNrPrGlo = CShort(.Text)
                ' Unloading after the value is stored lets the caller pick it up as soon as the
                ' form closes.
                VBLibrary.VB6Methods.Unload6(Me)
            End If
        End With
    End Sub

    Private Sub smostragrid()
        Dim i As Short, intFimLista As Short, intResp As Short

        On Error GoTo RotErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With grCot
            ' Setting Rows to 1 first discards any earlier data rows, so refilling starts from an
            ' empty grid.
            .Rows = 1
            ' Visible row count from the height, e.g. 4700 / 235 gives 20 rows (header plus 19
            ' data rows).
            .Rows = CInt(.Height / 235)
        End With
        i = 1
        ' Last data row index available before the grid must grow.
        intFimLista = CShort(grCot.Rows - 1)
        For i = 1 To 104

            ' Grows the grid one row at a time once the list passes the visible rows; with 20
            ' rows, intFimLista starts at 19, and at i = 20 Rows becomes 21. After the loop the
            ' grid has at least 105 rows.
            If i > intFimLista Then
                intFimLista = i
                grCot.Rows = intFimLista + 1
            End If

            grCot.Row = i
            grCot.Col = 0
            ' Alignment is reapplied on every pass with the same value; only column 0 is affected.
            grCot.ColAlignment(0) = 2
            grCot.Text = vtNrPrGlo(i)
            grCot.Col = 1
            ' Names are set with alignment 0, unlike the numbers in column 0.
            grCot.ColAlignment(1) = 0
            grCot.Text = vtNmPrGlo(i)
        Next

        ' Normal exit restores the pointer and skips the error handler below.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

RotErro:
        ' Shows the error through the shared error routine with this form's title; its return
        ' value picks the recovery path.
        intResp = CShort(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Lista Parâmetros Globais", 0))
        ' A result of 5 resumes at the statement after the failing one, so the loop can continue
        ' filling the remaining rows.
        If intResp = 5 Then Resume Next

        ' Any other result ends the fill here, leaving the grid partly loaded, and only the
        ' pointer is restored.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
End Class
