<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77BancoCadastro
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BancoCadastro))
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.grGrid = New VBLibrary.VB6MSFlexGrid()
        Me.msfFake = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.txNomeBco = New VBLibrary.VB6TextBox()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.opTpBanco_000 = New VBLibrary.VB6OptionButton()
        Me.opTpBanco_001 = New VBLibrary.VB6OptionButton()
        Me.txCodBcoAg = New VBLibrary.VB6TextBox()
        Me.frBanco = New VBLibrary.VB6Frame()
        Me.cmdGruposxAgencia = New VBLibrary.VB6CommandButton()
        Me.txTelefone = New VBLibrary.VB6TextBox()
        Me.txPracaAg = New VBLibrary.VB6TextBox()
        Me.txEndCidade = New VBLibrary.VB6TextBox()
        Me.txEndComplem = New VBLibrary.VB6TextBox()
        Me.txEndRua = New VBLibrary.VB6TextBox()
        Me.txEndEstado = New VBLibrary.VB6TextBox()
        Me.txNomeAg = New VBLibrary.VB6TextBox()
        Me.txEndNumero = New VBLibrary.VB6TextBox()
        Me.txEndBairro = New VBLibrary.VB6TextBox()
        Me.txRamal = New VBLibrary.VB6TextBox()
        Me.txFax = New VBLibrary.VB6TextBox()
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton()
        Me.txeEndCep = New VBLibrary.VB6MaskEdBox()
        Me.txeNroAg = New VBLibrary.VB6MaskEdBox()
        Me.txeCodBco = New VBLibrary.VB6MaskEdBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.chkDesabilitada = New VBLibrary.VB6CheckBox()
        Me.PL1 = New CRPLst80.PL()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.chkOrdenaBacen = New System.Windows.Forms.CheckBox()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.msfFake, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frBanco.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(4, 92)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(601, 361)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(0, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 14
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Controls.Add(Me.msfFake)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(593, 333)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'grGrid
        '
        Me.grGrid.AllowBigSelection = False
        Me.grGrid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grGrid.BackColorBkg = System.Drawing.Color.Empty
        Me.grGrid.BackColorFixed = System.Drawing.Color.Empty
        Me.grGrid.BackColorSel = System.Drawing.Color.Empty
        Me.grGrid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grGrid.Cols = 3
        Me.grGrid.FixedCols = 0
        Me.grGrid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grGrid.ForeColorFixed = System.Drawing.Color.Empty
        Me.grGrid.ForeColorSel = System.Drawing.Color.Empty
        Me.grGrid.FormatString = Nothing
        Me.grGrid.GridColor = System.Drawing.Color.Empty
        Me.grGrid.GridColorFixed = System.Drawing.Color.Empty
        Me.grGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLineWidth = 0
        Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grGrid.Location = New System.Drawing.Point(4, 8)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(593, 325)
        Me.grGrid.TabIndex = 2
        '
        'msfFake
        '
        Me.msfFake.AllowBigSelection = False
        Me.msfFake.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.msfFake.BackColorBkg = System.Drawing.Color.Empty
        Me.msfFake.BackColorFixed = System.Drawing.Color.Empty
        Me.msfFake.BackColorSel = System.Drawing.Color.Empty
        Me.msfFake.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.msfFake.Cols = 3
        Me.msfFake.FixedCols = 0
        Me.msfFake.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.msfFake.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msfFake.ForeColorFixed = System.Drawing.Color.Empty
        Me.msfFake.ForeColorSel = System.Drawing.Color.Empty
        Me.msfFake.FormatString = Nothing
        Me.msfFake.GridColor = System.Drawing.Color.Empty
        Me.msfFake.GridColorFixed = System.Drawing.Color.Empty
        Me.msfFake.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfFake.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfFake.GridLineWidth = 0
        Me.msfFake.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.msfFake.Location = New System.Drawing.Point(4, 8)
        Me.msfFake.Name = "msfFake"
        Me.msfFake.Redraw = False
        Me.msfFake.Size = New System.Drawing.Size(593, 325)
        Me.msfFake.TabIndex = 45
        Me.msfFake.Visible = False
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.txNomeBco)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodBcoAg)
        Me.SSTab1_TabPage1.Controls.Add(Me.frBanco)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkDesabilitada)
        Me.SSTab1_TabPage1.Controls.Add(Me.PL1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(593, 333)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "..."
        '
        'txNomeBco
        '
        Me.txNomeBco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeBco.Location = New System.Drawing.Point(103, 48)
        Me.txNomeBco.MaxLength = 40
        Me.txNomeBco.Name = "txNomeBco"
        Me.txNomeBco.Size = New System.Drawing.Size(486, 20)
        Me.txNomeBco.TabIndex = 34
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.opTpBanco_000)
        Me.Frame1.Controls.Add(Me.opTpBanco_001)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(190, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(317, 33)
        Me.Frame1.TabIndex = 31
        Me.Frame1.TabStop = False
        '
        'opTpBanco_000
        '
        Me.opTpBanco_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpBanco_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpBanco_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpBanco_000.Location = New System.Drawing.Point(16, 12)
        Me.opTpBanco_000.Name = "opTpBanco_000"
        Me.opTpBanco_000.Size = New System.Drawing.Size(159, 17)
        Me.opTpBanco_000.TabIndex = 33
        Me.opTpBanco_000.TabStop = True
        Me.opTpBanco_000.Text = "Estabelecimento &Bancário"
        Me.opTpBanco_000.UseVisualStyleBackColor = False
        '
        'opTpBanco_001
        '
        Me.opTpBanco_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpBanco_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpBanco_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpBanco_001.Location = New System.Drawing.Point(192, 12)
        Me.opTpBanco_001.Name = "opTpBanco_001"
        Me.opTpBanco_001.Size = New System.Drawing.Size(118, 17)
        Me.opTpBanco_001.TabIndex = 32
        Me.opTpBanco_001.TabStop = True
        Me.opTpBanco_001.Text = "Cai&xa da Empresa"
        Me.opTpBanco_001.UseVisualStyleBackColor = False
        '
        'txCodBcoAg
        '
        Me.txCodBcoAg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodBcoAg.Location = New System.Drawing.Point(103, 16)
        Me.txCodBcoAg.MaxLength = 8
        Me.txCodBcoAg.Name = "txCodBcoAg"
        Me.txCodBcoAg.Size = New System.Drawing.Size(71, 20)
        Me.txCodBcoAg.TabIndex = 0
        Me.txCodBcoAg.Text = " "
        '
        'frBanco
        '
        Me.frBanco.BackColor = System.Drawing.SystemColors.Control
        Me.frBanco.Controls.Add(Me.cmdGruposxAgencia)
        Me.frBanco.Controls.Add(Me.txTelefone)
        Me.frBanco.Controls.Add(Me.txPracaAg)
        Me.frBanco.Controls.Add(Me.txEndCidade)
        Me.frBanco.Controls.Add(Me.txEndComplem)
        Me.frBanco.Controls.Add(Me.txEndRua)
        Me.frBanco.Controls.Add(Me.txEndEstado)
        Me.frBanco.Controls.Add(Me.txNomeAg)
        Me.frBanco.Controls.Add(Me.txEndNumero)
        Me.frBanco.Controls.Add(Me.txEndBairro)
        Me.frBanco.Controls.Add(Me.txRamal)
        Me.frBanco.Controls.Add(Me.txFax)
        Me.frBanco.Controls.Add(Me.cmdPList_000)
        Me.frBanco.Controls.Add(Me.txeEndCep)
        Me.frBanco.Controls.Add(Me.txeNroAg)
        Me.frBanco.Controls.Add(Me.txeCodBco)
        Me.frBanco.Controls.Add(Me.Label4)
        Me.frBanco.Controls.Add(Me.Label5)
        Me.frBanco.Controls.Add(Me.Label2)
        Me.frBanco.Controls.Add(Me.Label16)
        Me.frBanco.Controls.Add(Me.Label8)
        Me.frBanco.Controls.Add(Me.Label6)
        Me.frBanco.Controls.Add(Me.Label9)
        Me.frBanco.Controls.Add(Me.Label10)
        Me.frBanco.Controls.Add(Me.Label11)
        Me.frBanco.Controls.Add(Me.Label12)
        Me.frBanco.Controls.Add(Me.Label13)
        Me.frBanco.Controls.Add(Me.Label14)
        Me.frBanco.Controls.Add(Me.Label15)
        Me.frBanco.Controls.Add(Me.Label7)
        Me.frBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frBanco.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frBanco.Location = New System.Drawing.Point(4, 88)
        Me.frBanco.Name = "frBanco"
        Me.frBanco.Size = New System.Drawing.Size(589, 245)
        Me.frBanco.TabIndex = 15
        Me.frBanco.TabStop = False
        Me.frBanco.Text = "Banco"
        '
        'cmdGruposxAgencia
        '
        Me.cmdGruposxAgencia.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGruposxAgencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGruposxAgencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGruposxAgencia.Location = New System.Drawing.Point(80, 204)
        Me.cmdGruposxAgencia.Name = "cmdGruposxAgencia"
        Me.cmdGruposxAgencia.Size = New System.Drawing.Size(246, 23)
        Me.cmdGruposxAgencia.TabIndex = 44
        Me.cmdGruposxAgencia.Text = "Grupos de Bancos vinculados para a Agência"
        Me.cmdGruposxAgencia.UseVisualStyleBackColor = False
        '
        'txTelefone
        '
        Me.txTelefone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTelefone.Location = New System.Drawing.Point(80, 168)
        Me.txTelefone.MaxLength = 20
        Me.txTelefone.Name = "txTelefone"
        Me.txTelefone.Size = New System.Drawing.Size(161, 20)
        Me.txTelefone.TabIndex = 41
        '
        'txPracaAg
        '
        Me.txPracaAg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPracaAg.Location = New System.Drawing.Point(80, 68)
        Me.txPracaAg.MaxLength = 30
        Me.txPracaAg.Name = "txPracaAg"
        Me.txPracaAg.Size = New System.Drawing.Size(250, 20)
        Me.txPracaAg.TabIndex = 40
        '
        'txEndCidade
        '
        Me.txEndCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndCidade.Location = New System.Drawing.Point(80, 144)
        Me.txEndCidade.MaxLength = 25
        Me.txEndCidade.Name = "txEndCidade"
        Me.txEndCidade.Size = New System.Drawing.Size(257, 20)
        Me.txEndCidade.TabIndex = 39
        '
        'txEndComplem
        '
        Me.txEndComplem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndComplem.Location = New System.Drawing.Point(80, 120)
        Me.txEndComplem.MaxLength = 10
        Me.txEndComplem.Name = "txEndComplem"
        Me.txEndComplem.Size = New System.Drawing.Size(158, 20)
        Me.txEndComplem.TabIndex = 38
        '
        'txEndRua
        '
        Me.txEndRua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndRua.Location = New System.Drawing.Point(238, 92)
        Me.txEndRua.MaxLength = 30
        Me.txEndRua.Name = "txEndRua"
        Me.txEndRua.Size = New System.Drawing.Size(204, 20)
        Me.txEndRua.TabIndex = 37
        '
        'txEndEstado
        '
        Me.txEndEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndEstado.Location = New System.Drawing.Point(388, 144)
        Me.txEndEstado.MaxLength = 2
        Me.txEndEstado.Name = "txEndEstado"
        Me.txEndEstado.Size = New System.Drawing.Size(33, 20)
        Me.txEndEstado.TabIndex = 36
        Me.txEndEstado.Text = " "
        '
        'txNomeAg
        '
        Me.txNomeAg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeAg.Location = New System.Drawing.Point(168, 40)
        Me.txNomeAg.MaxLength = 40
        Me.txNomeAg.Name = "txNomeAg"
        Me.txNomeAg.Size = New System.Drawing.Size(410, 20)
        Me.txNomeAg.TabIndex = 27
        Me.txNomeAg.Text = " "
        '
        'txEndNumero
        '
        Me.txEndNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndNumero.Location = New System.Drawing.Point(494, 92)
        Me.txEndNumero.MaxLength = 10
        Me.txEndNumero.Name = "txEndNumero"
        Me.txEndNumero.Size = New System.Drawing.Size(83, 20)
        Me.txEndNumero.TabIndex = 4
        Me.txEndNumero.Text = " "
        '
        'txEndBairro
        '
        Me.txEndBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndBairro.Location = New System.Drawing.Point(280, 120)
        Me.txEndBairro.MaxLength = 30
        Me.txEndBairro.Name = "txEndBairro"
        Me.txEndBairro.Size = New System.Drawing.Size(298, 20)
        Me.txEndBairro.TabIndex = 5
        Me.txEndBairro.Text = " "
        '
        'txRamal
        '
        Me.txRamal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRamal.Location = New System.Drawing.Point(292, 168)
        Me.txRamal.MaxLength = 10
        Me.txRamal.Name = "txRamal"
        Me.txRamal.Size = New System.Drawing.Size(75, 20)
        Me.txRamal.TabIndex = 8
        Me.txRamal.Text = " "
        '
        'txFax
        '
        Me.txFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFax.Location = New System.Drawing.Point(404, 168)
        Me.txFax.MaxLength = 20
        Me.txFax.Name = "txFax"
        Me.txFax.Size = New System.Drawing.Size(174, 20)
        Me.txFax.TabIndex = 9
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.DisabledPicture = CType(resources.GetObject("cmdPList_000.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(424, 143)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Picture = CType(resources.GetObject("cmdPList_000.Picture"), System.Drawing.Image)
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 6
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'txeEndCep
        '
        Me.txeEndCep.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeEndCep.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeEndCep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeEndCep.HidePromptOnLeave = True
        Me.txeEndCep.Location = New System.Drawing.Point(80, 93)
        Me.txeEndCep.Mask = "#####-###"
        Me.txeEndCep.Name = "txeEndCep"
        Me.txeEndCep.ResetOnPrompt = False
        Me.txeEndCep.ResetOnSpace = False
        Me.txeEndCep.Size = New System.Drawing.Size(81, 20)
        Me.txeEndCep.TabIndex = 7
        Me.txeEndCep.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeNroAg
        '
        Me.txeNroAg.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeNroAg.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeNroAg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeNroAg.HidePromptOnLeave = True
        Me.txeNroAg.Location = New System.Drawing.Point(80, 40)
        Me.txeNroAg.Name = "txeNroAg"
        Me.txeNroAg.ResetOnPrompt = False
        Me.txeNroAg.ResetOnSpace = False
        Me.txeNroAg.Size = New System.Drawing.Size(85, 20)
        Me.txeNroAg.TabIndex = 42
        Me.txeNroAg.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeCodBco
        '
        Me.txeCodBco.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCodBco.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCodBco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCodBco.HidePromptOnLeave = True
        Me.txeCodBco.Location = New System.Drawing.Point(80, 16)
        Me.txeCodBco.Name = "txeCodBco"
        Me.txeCodBco.ResetOnPrompt = False
        Me.txeCodBco.ResetOnSpace = False
        Me.txeCodBco.Size = New System.Drawing.Size(85, 20)
        Me.txeCodBco.TabIndex = 43
        Me.txeCodBco.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label4.Location = New System.Drawing.Point(172, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(405, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "(Número no BACEN)          (<ENTER> Atualiza Máscara)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(31, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Agência"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(2, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Nro. do Banco"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(168, 95)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 13)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "Logradouro"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(447, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Número"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(7, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Complemento"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(244, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Bairro"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(38, 147)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Cidade"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(347, 147)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Estado"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(51, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Cep"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(30, 171)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Telefone"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(253, 171)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Ramal"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(378, 171)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 13)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Fax"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(42, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Praça "
        '
        'chkDesabilitada
        '
        Me.chkDesabilitada.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesabilitada.Checked = True
        Me.chkDesabilitada.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDesabilitada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesabilitada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesabilitada.Location = New System.Drawing.Point(417, 72)
        Me.chkDesabilitada.Name = "chkDesabilitada"
        Me.chkDesabilitada.Size = New System.Drawing.Size(169, 18)
        Me.chkDesabilitada.TabIndex = 1
        Me.chkDesabilitada.Text = "Banco/Agência Desabilitada"
        Me.chkDesabilitada.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(576, 4)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 35
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(66, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Nome "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Código do Banco"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label18)
        Me.Picture1.Controls.Add(Me.Label17)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(612, 49)
        Me.Picture1.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(179, 13)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Cadastro de Bancos/Agencias"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(32, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(159, 13)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Cadastro de Bancos e Agências"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(612, 39)
        Me.CRTBAR1.TabIndex = 10
        '
        'chkOrdenaBacen
        '
        Me.chkOrdenaBacen.AutoSize = True
        Me.chkOrdenaBacen.Checked = True
        Me.chkOrdenaBacen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOrdenaBacen.Location = New System.Drawing.Point(485, 92)
        Me.chkOrdenaBacen.Name = "chkOrdenaBacen"
        Me.chkOrdenaBacen.Size = New System.Drawing.Size(113, 17)
        Me.chkOrdenaBacen.TabIndex = 46
        Me.chkOrdenaBacen.Text = "Ordena por Bacen"
        Me.chkOrdenaBacen.UseVisualStyleBackColor = True
        '
        'f77BancoCadastro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(612, 458)
        Me.Controls.Add(Me.chkOrdenaBacen)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 10103000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(38, 89)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77BancoCadastro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1103000"
        Me.Text = "Cadastros"
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.msfFake, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.frBanco.ResumeLayout(False)
        Me.frBanco.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents msfFake As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents txNomeBco As VBLibrary.VB6TextBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents opTpBanco_000 As VBLibrary.VB6OptionButton
    Public WithEvents opTpBanco_001 As VBLibrary.VB6OptionButton
    Public WithEvents txCodBcoAg As VBLibrary.VB6TextBox
    Public WithEvents frBanco As VBLibrary.VB6Frame
    Public WithEvents cmdGruposxAgencia As VBLibrary.VB6CommandButton
    Public WithEvents txTelefone As VBLibrary.VB6TextBox
    Public WithEvents txPracaAg As VBLibrary.VB6TextBox
    Public WithEvents txEndCidade As VBLibrary.VB6TextBox
    Public WithEvents txEndComplem As VBLibrary.VB6TextBox
    Public WithEvents txEndRua As VBLibrary.VB6TextBox
    Public WithEvents txEndEstado As VBLibrary.VB6TextBox
    Public WithEvents txNomeAg As VBLibrary.VB6TextBox
    Public WithEvents txEndNumero As VBLibrary.VB6TextBox
    Public WithEvents txEndBairro As VBLibrary.VB6TextBox
    Public WithEvents txRamal As VBLibrary.VB6TextBox
    Public WithEvents txFax As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_000 As VBLibrary.VB6CommandButton
    Public WithEvents txeEndCep As VBLibrary.VB6MaskEdBox
    Public WithEvents txeNroAg As VBLibrary.VB6MaskEdBox
    Public WithEvents txeCodBco As VBLibrary.VB6MaskEdBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents chkDesabilitada As VBLibrary.VB6CheckBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Friend WithEvents chkOrdenaBacen As System.Windows.Forms.CheckBox
End Class
