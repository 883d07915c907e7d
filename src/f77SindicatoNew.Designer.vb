Partial Class f77SindicatoNew
    Inherits VBLibrary.VB6Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77SindicatoNew))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.grGrid = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdParam = New VBLibrary.VB6CommandButton()
        Me.txEstSind = New VBLibrary.VB6TextBox()
        Me.SSTab2 = New VBLibrary.VB6SSTab()
        Me.SSTab2_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.cmdPList = New VBLibrary.VB6CommandButton()
        Me.txEndRua = New VBLibrary.VB6TextBox()
        Me.txEndNumero = New VBLibrary.VB6TextBox()
        Me.txEndComplem = New VBLibrary.VB6TextBox()
        Me.txEndBairro = New VBLibrary.VB6TextBox()
        Me.txEndCidade = New VBLibrary.VB6TextBox()
        Me.txEndEstado = New VBLibrary.VB6TextBox()
        Me.txRamal = New VBLibrary.VB6TextBox()
        Me.txFax = New VBLibrary.VB6TextBox()
        Me.txTelefone = New VBLibrary.VB6TextBox()
        Me.chkHabilitado = New VBLibrary.VB6CheckBox()
        Me.txeEndCep = New VBLibrary.VB6MaskEdBox()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.SSTab2_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Frame7 = New VBLibrary.VB6Frame()
        Me.txMaioresMesesAvPrv = New VBLibrary.VB6TextBox()
        Me.txQtdeMesesAvPrv = New VBLibrary.VB6TextBox()
        Me.Frame8 = New VBLibrary.VB6Frame()
        Me.opForCalcMedAvPrv_001 = New VBLibrary.VB6OptionButton()
        Me.opForCalcMedAvPrv_000 = New VBLibrary.VB6OptionButton()
        Me.Label27 = New VBLibrary.VB6Label()
        Me.Label26 = New VBLibrary.VB6Label()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.Frame6 = New VBLibrary.VB6Frame()
        Me.opForCalcMedFer_000 = New VBLibrary.VB6OptionButton()
        Me.opForCalcMedFer_001 = New VBLibrary.VB6OptionButton()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.opForApurBaseFer_001 = New VBLibrary.VB6OptionButton()
        Me.opForApurBaseFer_000 = New VBLibrary.VB6OptionButton()
        Me.txQtdeMesesFer = New VBLibrary.VB6TextBox()
        Me.txMaioresMesesFer = New VBLibrary.VB6TextBox()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.fr13Sal = New VBLibrary.VB6Frame()
        Me.txMaioresMeses13 = New VBLibrary.VB6TextBox()
        Me.txQtdeMeses13 = New VBLibrary.VB6TextBox()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.opForApurBase13_001 = New VBLibrary.VB6OptionButton()
        Me.opForApurBase13_000 = New VBLibrary.VB6OptionButton()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.opForCalcMed13_001 = New VBLibrary.VB6OptionButton()
        Me.opForCalcMed13_000 = New VBLibrary.VB6OptionButton()
        Me.Label23 = New VBLibrary.VB6Label()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.SSTab2_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Frame9 = New VBLibrary.VB6Frame()
        Me.frDiaExcluido = New VBLibrary.VB6Frame()
        Me.cmdCancelaDiasExcl = New VBLibrary.VB6CommandButton()
        Me.cmdSalvaDiasExcl = New VBLibrary.VB6CommandButton()
        Me.CRDater1_001 = New CRDater80.CRDater()
        Me.txeDiaExcluido = New VBLibrary.VB6MaskEdBox()
        Me.cmdIncluiDiasExcl = New VBLibrary.VB6CommandButton()
        Me.cmdExcluiDiasExcl = New VBLibrary.VB6CommandButton()
        Me.Frame10 = New VBLibrary.VB6Frame()
        Me.txAno = New VBLibrary.VB6TextBox()
        Me.Label28 = New VBLibrary.VB6Label()
        Me.grDiasExcl = New VBLibrary.VB6MSFlexGrid()
        Me.txCodSindical = New VBLibrary.VB6TextBox()
        Me.txCodSind = New VBLibrary.VB6TextBox()
        Me.txNomeSind = New VBLibrary.VB6TextBox()
        Me.txDirigSind = New VBLibrary.VB6TextBox()
        Me.txMesContrib = New VBLibrary.VB6TextBox()
        Me.txEstMater = New VBLibrary.VB6TextBox()
        Me.txeDtUltDissidio = New VBLibrary.VB6MaskEdBox()
        Me.txeCGC = New VBLibrary.VB6MaskEdBox()
        Me.PL1 = New CRPLst80.PL()
        Me.Label30 = New VBLibrary.VB6Label()
        Me.Label29 = New VBLibrary.VB6Label()
        Me.Label21 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2.SuspendLayout()
        Me.SSTab2_TabPage0.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SSTab2_TabPage1.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.fr13Sal.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SSTab2_TabPage2.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.frDiaExcluido.SuspendLayout()
        CType(Me.CRDater1_001, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame10.SuspendLayout()
        CType(Me.grDiasExcl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label20)
        Me.Picture1.Controls.Add(Me.Label19)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(665, 49)
        Me.Picture1.TabIndex = 19
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(12, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(138, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "Cadastro de Sindicatos"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(20, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(159, 13)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "Lista os Sindicatos cadastrados."
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 92)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(649, 381)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 1
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 0
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(641, 353)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'grGrid
        '
        Me.grGrid.AllowBigSelection = False
        Me.grGrid.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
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
        Me.grGrid.ForeColorSel = System.Drawing.Color.Red
        Me.grGrid.FormatString = Nothing
        Me.grGrid.GridColor = System.Drawing.Color.Empty
        Me.grGrid.GridColorFixed = System.Drawing.Color.Empty
        Me.grGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLineWidth = CType(0, Short)
        Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grGrid.Location = New System.Drawing.Point(12, 8)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(625, 341)
        Me.grGrid.TabIndex = 1
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdParam)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEstSind)
        Me.SSTab1_TabPage1.Controls.Add(Me.SSTab2)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodSindical)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodSind)
        Me.SSTab1_TabPage1.Controls.Add(Me.txNomeSind)
        Me.SSTab1_TabPage1.Controls.Add(Me.txDirigSind)
        Me.SSTab1_TabPage1.Controls.Add(Me.txMesContrib)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEstMater)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeDtUltDissidio)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeCGC)
        Me.SSTab1_TabPage1.Controls.Add(Me.PL1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label30)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label29)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label21)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label4)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label5)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label16)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label7)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label17)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label18)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(641, 353)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "..."
        '
        'cmdParam
        '
        Me.cmdParam.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParam.Location = New System.Drawing.Point(20, 136)
        Me.cmdParam.Name = "cmdParam"
        Me.cmdParam.Size = New System.Drawing.Size(137, 21)
        Me.cmdParam.TabIndex = 92
        Me.cmdParam.Text = "Parametros Gerais"
        Me.cmdParam.UseVisualStyleBackColor = False
        '
        'txEstSind
        '
        Me.txEstSind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEstSind.Location = New System.Drawing.Point(428, 144)
        Me.txEstSind.MaxLength = 3
        Me.txEstSind.Name = "txEstSind"
        Me.txEstSind.Size = New System.Drawing.Size(33, 20)
        Me.txEstSind.TabIndex = 89
        Me.txEstSind.Text = " "
        '
        'SSTab2
        '
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage0)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage1)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage2)
        Me.SSTab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab2.Location = New System.Drawing.Point(8, 168)
        Me.SSTab2.Multiline = True
        Me.SSTab2.Name = "SSTab2"
        Me.SSTab2.SelectedIndex = 0
        Me.SSTab2.ShowToolTips = True
        Me.SSTab2.Size = New System.Drawing.Size(632, 181)
        Me.SSTab2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab2.Tab = 0
        Me.SSTab2.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab2.TabIndex = 23
        Me.SSTab2.TabMaxWidth = 0.0!
        '
        'SSTab2_TabPage0
        '
        Me.SSTab2_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage0.Controls.Add(Me.Frame1)
        Me.SSTab2_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage0.Name = "SSTab2_TabPage0"
        Me.SSTab2_TabPage0.Size = New System.Drawing.Size(624, 153)
        Me.SSTab2_TabPage0.TabIndex = 0
        Me.SSTab2_TabPage0.Text = "Endereço"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdPList)
        Me.Frame1.Controls.Add(Me.txEndRua)
        Me.Frame1.Controls.Add(Me.txEndNumero)
        Me.Frame1.Controls.Add(Me.txEndComplem)
        Me.Frame1.Controls.Add(Me.txEndBairro)
        Me.Frame1.Controls.Add(Me.txEndCidade)
        Me.Frame1.Controls.Add(Me.txEndEstado)
        Me.Frame1.Controls.Add(Me.txRamal)
        Me.Frame1.Controls.Add(Me.txFax)
        Me.Frame1.Controls.Add(Me.txTelefone)
        Me.Frame1.Controls.Add(Me.chkHabilitado)
        Me.Frame1.Controls.Add(Me.txeEndCep)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(605, 141)
        Me.Frame1.TabIndex = 24
        Me.Frame1.TabStop = False
        '
        'cmdPList
        '
        Me.cmdPList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList.DisabledPicture = CType(resources.GetObject("cmdPList.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList.Location = New System.Drawing.Point(457, 63)
        Me.cmdPList.Name = "cmdPList"
        Me.cmdPList.Picture = CType(resources.GetObject("cmdPList.Picture"), System.Drawing.Image)
        Me.cmdPList.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList.TabIndex = 35
        Me.cmdPList.Text = "..."
        Me.cmdPList.UseVisualStyleBackColor = False
        '
        'txEndRua
        '
        Me.txEndRua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndRua.Location = New System.Drawing.Point(68, 16)
        Me.txEndRua.MaxLength = 30
        Me.txEndRua.Name = "txEndRua"
        Me.txEndRua.Size = New System.Drawing.Size(386, 20)
        Me.txEndRua.TabIndex = 34
        Me.txEndRua.Text = " "
        '
        'txEndNumero
        '
        Me.txEndNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndNumero.Location = New System.Drawing.Point(513, 16)
        Me.txEndNumero.MaxLength = 10
        Me.txEndNumero.Name = "txEndNumero"
        Me.txEndNumero.Size = New System.Drawing.Size(81, 20)
        Me.txEndNumero.TabIndex = 33
        Me.txEndNumero.Text = " "
        '
        'txEndComplem
        '
        Me.txEndComplem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndComplem.Location = New System.Drawing.Point(68, 40)
        Me.txEndComplem.MaxLength = 10
        Me.txEndComplem.Name = "txEndComplem"
        Me.txEndComplem.Size = New System.Drawing.Size(83, 20)
        Me.txEndComplem.TabIndex = 32
        Me.txEndComplem.Text = " "
        '
        'txEndBairro
        '
        Me.txEndBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndBairro.Location = New System.Drawing.Point(236, 40)
        Me.txEndBairro.MaxLength = 30
        Me.txEndBairro.Name = "txEndBairro"
        Me.txEndBairro.Size = New System.Drawing.Size(358, 20)
        Me.txEndBairro.TabIndex = 31
        Me.txEndBairro.Text = " "
        '
        'txEndCidade
        '
        Me.txEndCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndCidade.Location = New System.Drawing.Point(68, 64)
        Me.txEndCidade.MaxLength = 25
        Me.txEndCidade.Name = "txEndCidade"
        Me.txEndCidade.Size = New System.Drawing.Size(293, 20)
        Me.txEndCidade.TabIndex = 30
        Me.txEndCidade.Text = " "
        '
        'txEndEstado
        '
        Me.txEndEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndEstado.Location = New System.Drawing.Point(416, 64)
        Me.txEndEstado.MaxLength = 2
        Me.txEndEstado.Name = "txEndEstado"
        Me.txEndEstado.Size = New System.Drawing.Size(39, 20)
        Me.txEndEstado.TabIndex = 29
        Me.txEndEstado.Text = " "
        '
        'txRamal
        '
        Me.txRamal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRamal.Location = New System.Drawing.Point(308, 88)
        Me.txRamal.MaxLength = 10
        Me.txRamal.Name = "txRamal"
        Me.txRamal.Size = New System.Drawing.Size(75, 20)
        Me.txRamal.TabIndex = 28
        Me.txRamal.Text = " "
        '
        'txFax
        '
        Me.txFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFax.Location = New System.Drawing.Point(68, 112)
        Me.txFax.MaxLength = 20
        Me.txFax.Name = "txFax"
        Me.txFax.Size = New System.Drawing.Size(169, 20)
        Me.txFax.TabIndex = 27
        Me.txFax.Text = " "
        '
        'txTelefone
        '
        Me.txTelefone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTelefone.Location = New System.Drawing.Point(68, 88)
        Me.txTelefone.MaxLength = 20
        Me.txTelefone.Name = "txTelefone"
        Me.txTelefone.Size = New System.Drawing.Size(169, 20)
        Me.txTelefone.TabIndex = 26
        '
        'chkHabilitado
        '
        Me.chkHabilitado.BackColor = System.Drawing.SystemColors.Control
        Me.chkHabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHabilitado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHabilitado.Location = New System.Drawing.Point(308, 111)
        Me.chkHabilitado.Name = "chkHabilitado"
        Me.chkHabilitado.Size = New System.Drawing.Size(153, 17)
        Me.chkHabilitado.TabIndex = 25
        Me.chkHabilitado.Text = "Sindicato Desabilitado"
        Me.chkHabilitado.UseVisualStyleBackColor = False
        '
        'txeEndCep
        '
        Me.txeEndCep.AllowPromptAsInput = False
        Me.txeEndCep.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeEndCep.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeEndCep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeEndCep.HidePromptOnLeave = True
        Me.txeEndCep.Location = New System.Drawing.Point(513, 64)
        Me.txeEndCep.Mask = "#####-###"
        Me.txeEndCep.Name = "txeEndCep"
        Me.txeEndCep.ResetOnPrompt = False
        Me.txeEndCep.ResetOnSpace = False
        Me.txeEndCep.Size = New System.Drawing.Size(81, 20)
        Me.txeEndCep.TabIndex = 36
        Me.txeEndCep.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label6
        '
        Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(4, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Logradouro"
        '
        'Label8
        '
        Me.Label8.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Window
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(466, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "Número"
        '
        'Label2
        '
        Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Complem."
        '
        'Label9
        '
        Me.Label9.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(199, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Bairro"
        '
        'Label10
        '
        Me.Label10.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Window
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(25, 67)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Cidade"
        '
        'Label11
        '
        Me.Label11.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Window
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(374, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Estado"
        '
        'Label12
        '
        Me.Label12.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Window
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label12.Location = New System.Drawing.Point(484, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Cep"
        '
        'Label13
        '
        Me.Label13.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Window
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(16, 91)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Telefone"
        '
        'Label14
        '
        Me.Label14.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Window
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(264, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Ramal"
        '
        'Label15
        '
        Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Window
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(41, 115)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 13)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "Fax"
        '
        'SSTab2_TabPage1
        '
        Me.SSTab2_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage1.Controls.Add(Me.Frame7)
        Me.SSTab2_TabPage1.Controls.Add(Me.Frame4)
        Me.SSTab2_TabPage1.Controls.Add(Me.fr13Sal)
        Me.SSTab2_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage1.Name = "SSTab2_TabPage1"
        Me.SSTab2_TabPage1.Size = New System.Drawing.Size(624, 153)
        Me.SSTab2_TabPage1.TabIndex = 1
        Me.SSTab2_TabPage1.Text = "HomologNet"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.txMaioresMesesAvPrv)
        Me.Frame7.Controls.Add(Me.txQtdeMesesAvPrv)
        Me.Frame7.Controls.Add(Me.Frame8)
        Me.Frame7.Controls.Add(Me.Label27)
        Me.Frame7.Controls.Add(Me.Label26)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(436, 8)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(185, 141)
        Me.Frame7.TabIndex = 69
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Aviso Prévio"
        '
        'txMaioresMesesAvPrv
        '
        Me.txMaioresMesesAvPrv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMaioresMesesAvPrv.Location = New System.Drawing.Point(94, 88)
        Me.txMaioresMesesAvPrv.MaxLength = 3
        Me.txMaioresMesesAvPrv.Name = "txMaioresMesesAvPrv"
        Me.txMaioresMesesAvPrv.Size = New System.Drawing.Size(33, 20)
        Me.txMaioresMesesAvPrv.TabIndex = 74
        '
        'txQtdeMesesAvPrv
        '
        Me.txQtdeMesesAvPrv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQtdeMesesAvPrv.Location = New System.Drawing.Point(94, 64)
        Me.txQtdeMesesAvPrv.MaxLength = 3
        Me.txQtdeMesesAvPrv.Name = "txQtdeMesesAvPrv"
        Me.txQtdeMesesAvPrv.Size = New System.Drawing.Size(33, 20)
        Me.txQtdeMesesAvPrv.TabIndex = 73
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.opForCalcMedAvPrv_001)
        Me.Frame8.Controls.Add(Me.opForCalcMedAvPrv_000)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(8, 16)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(171, 39)
        Me.Frame8.TabIndex = 70
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Forma Cálculo Médias"
        '
        'opForCalcMedAvPrv_001
        '
        Me.opForCalcMedAvPrv_001.BackColor = System.Drawing.SystemColors.Control
        Me.opForCalcMedAvPrv_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opForCalcMedAvPrv_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opForCalcMedAvPrv_001.Location = New System.Drawing.Point(61, 16)
        Me.opForCalcMedAvPrv_001.Name = "opForCalcMedAvPrv_001"
        Me.opForCalcMedAvPrv_001.Size = New System.Drawing.Size(107, 17)
        Me.opForCalcMedAvPrv_001.TabIndex = 72
        Me.opForCalcMedAvPrv_001.TabStop = True
        Me.opForCalcMedAvPrv_001.Text = "Convencionado"
        Me.opForCalcMedAvPrv_001.UseVisualStyleBackColor = False
        '
        'opForCalcMedAvPrv_000
        '
        Me.opForCalcMedAvPrv_000.BackColor = System.Drawing.SystemColors.Control
        Me.opForCalcMedAvPrv_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opForCalcMedAvPrv_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opForCalcMedAvPrv_000.Location = New System.Drawing.Point(5, 16)
        Me.opForCalcMedAvPrv_000.Name = "opForCalcMedAvPrv_000"
        Me.opForCalcMedAvPrv_000.Size = New System.Drawing.Size(51, 17)
        Me.opForCalcMedAvPrv_000.TabIndex = 71
        Me.opForCalcMedAvPrv_000.TabStop = True
        Me.opForCalcMedAvPrv_000.Text = "CLT"
        Me.opForCalcMedAvPrv_000.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(9, 91)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(82, 13)
        Me.Label27.TabIndex = 76
        Me.Label27.Text = "Maiores Valores"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(24, 67)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(67, 13)
        Me.Label26.TabIndex = 75
        Me.Label26.Text = "Qtde. Meses"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Frame6)
        Me.Frame4.Controls.Add(Me.Frame5)
        Me.Frame4.Controls.Add(Me.txQtdeMesesFer)
        Me.Frame4.Controls.Add(Me.txMaioresMesesFer)
        Me.Frame4.Controls.Add(Me.Label25)
        Me.Frame4.Controls.Add(Me.Label24)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(224, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(207, 141)
        Me.Frame4.TabIndex = 58
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Férias"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.opForCalcMedFer_000)
        Me.Frame6.Controls.Add(Me.opForCalcMedFer_001)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 16)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(193, 36)
        Me.Frame6.TabIndex = 64
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Forma Cálculo Médias"
        '
        'opForCalcMedFer_000
        '
        Me.opForCalcMedFer_000.BackColor = System.Drawing.SystemColors.Control
        Me.opForCalcMedFer_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opForCalcMedFer_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opForCalcMedFer_000.Location = New System.Drawing.Point(5, 16)
        Me.opForCalcMedFer_000.Name = "opForCalcMedFer_000"
        Me.opForCalcMedFer_000.Size = New System.Drawing.Size(52, 16)
        Me.opForCalcMedFer_000.TabIndex = 66
        Me.opForCalcMedFer_000.TabStop = True
        Me.opForCalcMedFer_000.Text = "CLT"
        Me.opForCalcMedFer_000.UseVisualStyleBackColor = False
        '
        'opForCalcMedFer_001
        '
        Me.opForCalcMedFer_001.BackColor = System.Drawing.SystemColors.Control
        Me.opForCalcMedFer_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opForCalcMedFer_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opForCalcMedFer_001.Location = New System.Drawing.Point(75, 16)
        Me.opForCalcMedFer_001.Name = "opForCalcMedFer_001"
        Me.opForCalcMedFer_001.Size = New System.Drawing.Size(108, 16)
        Me.opForCalcMedFer_001.TabIndex = 65
        Me.opForCalcMedFer_001.TabStop = True
        Me.opForCalcMedFer_001.Text = "Convencionado"
        Me.opForCalcMedFer_001.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.opForApurBaseFer_001)
        Me.Frame5.Controls.Add(Me.opForApurBaseFer_000)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 52)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(194, 37)
        Me.Frame5.TabIndex = 61
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Forma Apuração Base"
        '
        'opForApurBaseFer_001
        '
        Me.opForApurBaseFer_001.BackColor = System.Drawing.SystemColors.Control
        Me.opForApurBaseFer_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opForApurBaseFer_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opForApurBaseFer_001.Location = New System.Drawing.Point(99, 16)
        Me.opForApurBaseFer_001.Name = "opForApurBaseFer_001"
        Me.opForApurBaseFer_001.Size = New System.Drawing.Size(92, 16)
        Me.opForApurBaseFer_001.TabIndex = 62
        Me.opForApurBaseFer_001.TabStop = True
        Me.opForApurBaseFer_001.Text = "Per.Aquisitivo"
        Me.opForApurBaseFer_001.UseVisualStyleBackColor = False
        '
        'opForApurBaseFer_000
        '
        Me.opForApurBaseFer_000.BackColor = System.Drawing.SystemColors.Control
        Me.opForApurBaseFer_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opForApurBaseFer_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opForApurBaseFer_000.Location = New System.Drawing.Point(5, 16)
        Me.opForApurBaseFer_000.Name = "opForApurBaseFer_000"
        Me.opForApurBaseFer_000.Size = New System.Drawing.Size(97, 16)
        Me.opForApurBaseFer_000.TabIndex = 63
        Me.opForApurBaseFer_000.TabStop = True
        Me.opForApurBaseFer_000.Text = "Últimos Meses"
        Me.opForApurBaseFer_000.UseVisualStyleBackColor = False
        '
        'txQtdeMesesFer
        '
        Me.txQtdeMesesFer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQtdeMesesFer.Location = New System.Drawing.Point(88, 92)
        Me.txQtdeMesesFer.MaxLength = 3
        Me.txQtdeMesesFer.Name = "txQtdeMesesFer"
        Me.txQtdeMesesFer.Size = New System.Drawing.Size(33, 20)
        Me.txQtdeMesesFer.TabIndex = 60
        '
        'txMaioresMesesFer
        '
        Me.txMaioresMesesFer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMaioresMesesFer.Location = New System.Drawing.Point(88, 116)
        Me.txMaioresMesesFer.MaxLength = 3
        Me.txMaioresMesesFer.Name = "txMaioresMesesFer"
        Me.txMaioresMesesFer.Size = New System.Drawing.Size(33, 20)
        Me.txMaioresMesesFer.TabIndex = 59
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(18, 95)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(67, 13)
        Me.Label25.TabIndex = 68
        Me.Label25.Text = "Qtde. Meses"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(3, 119)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(82, 13)
        Me.Label24.TabIndex = 67
        Me.Label24.Text = "Maiores Valores"
        '
        'fr13Sal
        '
        Me.fr13Sal.BackColor = System.Drawing.SystemColors.Control
        Me.fr13Sal.Controls.Add(Me.txMaioresMeses13)
        Me.fr13Sal.Controls.Add(Me.txQtdeMeses13)
        Me.fr13Sal.Controls.Add(Me.Frame3)
        Me.fr13Sal.Controls.Add(Me.Frame2)
        Me.fr13Sal.Controls.Add(Me.Label23)
        Me.fr13Sal.Controls.Add(Me.Label22)
        Me.fr13Sal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr13Sal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr13Sal.Location = New System.Drawing.Point(12, 8)
        Me.fr13Sal.Name = "fr13Sal"
        Me.fr13Sal.Size = New System.Drawing.Size(205, 141)
        Me.fr13Sal.TabIndex = 47
        Me.fr13Sal.TabStop = False
        Me.fr13Sal.Text = "13º Salário"
        '
        'txMaioresMeses13
        '
        Me.txMaioresMeses13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMaioresMeses13.Location = New System.Drawing.Point(91, 116)
        Me.txMaioresMeses13.MaxLength = 3
        Me.txMaioresMeses13.Name = "txMaioresMeses13"
        Me.txMaioresMeses13.Size = New System.Drawing.Size(33, 20)
        Me.txMaioresMeses13.TabIndex = 57
        '
        'txQtdeMeses13
        '
        Me.txQtdeMeses13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQtdeMeses13.Location = New System.Drawing.Point(91, 92)
        Me.txQtdeMeses13.MaxLength = 3
        Me.txQtdeMeses13.Name = "txQtdeMeses13"
        Me.txQtdeMeses13.Size = New System.Drawing.Size(33, 20)
        Me.txQtdeMeses13.TabIndex = 54
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opForApurBase13_001)
        Me.Frame3.Controls.Add(Me.opForApurBase13_000)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 52)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(192, 39)
        Me.Frame3.TabIndex = 51
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Forma Apuração Base"
        '
        'opForApurBase13_001
        '
        Me.opForApurBase13_001.BackColor = System.Drawing.SystemColors.Control
        Me.opForApurBase13_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opForApurBase13_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opForApurBase13_001.Location = New System.Drawing.Point(100, 16)
        Me.opForApurBase13_001.Name = "opForApurBase13_001"
        Me.opForApurBase13_001.Size = New System.Drawing.Size(90, 17)
        Me.opForApurBase13_001.TabIndex = 53
        Me.opForApurBase13_001.TabStop = True
        Me.opForApurBase13_001.Text = "Ano Corrente"
        Me.opForApurBase13_001.UseVisualStyleBackColor = False
        '
        'opForApurBase13_000
        '
        Me.opForApurBase13_000.BackColor = System.Drawing.SystemColors.Control
        Me.opForApurBase13_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opForApurBase13_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opForApurBase13_000.Location = New System.Drawing.Point(5, 16)
        Me.opForApurBase13_000.Name = "opForApurBase13_000"
        Me.opForApurBase13_000.Size = New System.Drawing.Size(98, 17)
        Me.opForApurBase13_000.TabIndex = 52
        Me.opForApurBase13_000.TabStop = True
        Me.opForApurBase13_000.Text = "Últimos Meses"
        Me.opForApurBase13_000.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opForCalcMed13_001)
        Me.Frame2.Controls.Add(Me.opForCalcMed13_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 14)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(191, 38)
        Me.Frame2.TabIndex = 48
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Forma Cálculo Médias"
        '
        'opForCalcMed13_001
        '
        Me.opForCalcMed13_001.BackColor = System.Drawing.SystemColors.Control
        Me.opForCalcMed13_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opForCalcMed13_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opForCalcMed13_001.Location = New System.Drawing.Point(76, 16)
        Me.opForCalcMed13_001.Name = "opForCalcMed13_001"
        Me.opForCalcMed13_001.Size = New System.Drawing.Size(109, 17)
        Me.opForCalcMed13_001.TabIndex = 50
        Me.opForCalcMed13_001.TabStop = True
        Me.opForCalcMed13_001.Text = "Convencionado"
        Me.opForCalcMed13_001.UseVisualStyleBackColor = False
        '
        'opForCalcMed13_000
        '
        Me.opForCalcMed13_000.BackColor = System.Drawing.SystemColors.Control
        Me.opForCalcMed13_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opForCalcMed13_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opForCalcMed13_000.Location = New System.Drawing.Point(6, 16)
        Me.opForCalcMed13_000.Name = "opForCalcMed13_000"
        Me.opForCalcMed13_000.Size = New System.Drawing.Size(52, 17)
        Me.opForCalcMed13_000.TabIndex = 49
        Me.opForCalcMed13_000.TabStop = True
        Me.opForCalcMed13_000.Text = "CLT"
        Me.opForCalcMed13_000.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(7, 119)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 13)
        Me.Label23.TabIndex = 56
        Me.Label23.Text = "Maiores Valores"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(21, 95)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(67, 13)
        Me.Label22.TabIndex = 55
        Me.Label22.Text = "Qtde. Meses"
        '
        'SSTab2_TabPage2
        '
        Me.SSTab2_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage2.Controls.Add(Me.Frame9)
        Me.SSTab2_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage2.Name = "SSTab2_TabPage2"
        Me.SSTab2_TabPage2.Size = New System.Drawing.Size(624, 153)
        Me.SSTab2_TabPage2.TabIndex = 2
        Me.SSTab2_TabPage2.Text = "Férias Coletivas"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.frDiaExcluido)
        Me.Frame9.Controls.Add(Me.cmdIncluiDiasExcl)
        Me.Frame9.Controls.Add(Me.cmdExcluiDiasExcl)
        Me.Frame9.Controls.Add(Me.Frame10)
        Me.Frame9.Controls.Add(Me.grDiasExcl)
        Me.Frame9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(12, 8)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(605, 141)
        Me.Frame9.TabIndex = 77
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Conjunto de Dias não Considerados para Fins de Direito de Férias (Dias não consid" & _
            "erados para determinação do saldo.)"
        '
        'frDiaExcluido
        '
        Me.frDiaExcluido.BackColor = System.Drawing.SystemColors.Control
        Me.frDiaExcluido.Controls.Add(Me.cmdCancelaDiasExcl)
        Me.frDiaExcluido.Controls.Add(Me.cmdSalvaDiasExcl)
        Me.frDiaExcluido.Controls.Add(Me.CRDater1_001)
        Me.frDiaExcluido.Controls.Add(Me.txeDiaExcluido)
        Me.frDiaExcluido.Enabled = False
        Me.frDiaExcluido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDiaExcluido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDiaExcluido.Location = New System.Drawing.Point(300, 92)
        Me.frDiaExcluido.Name = "frDiaExcluido"
        Me.frDiaExcluido.Size = New System.Drawing.Size(293, 41)
        Me.frDiaExcluido.TabIndex = 84
        Me.frDiaExcluido.TabStop = False
        '
        'cmdCancelaDiasExcl
        '
        Me.cmdCancelaDiasExcl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelaDiasExcl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelaDiasExcl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelaDiasExcl.Location = New System.Drawing.Point(208, 12)
        Me.cmdCancelaDiasExcl.Name = "cmdCancelaDiasExcl"
        Me.cmdCancelaDiasExcl.Size = New System.Drawing.Size(73, 22)
        Me.cmdCancelaDiasExcl.TabIndex = 88
        Me.cmdCancelaDiasExcl.Text = "Cancela"
        Me.cmdCancelaDiasExcl.UseVisualStyleBackColor = False
        '
        'cmdSalvaDiasExcl
        '
        Me.cmdSalvaDiasExcl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSalvaDiasExcl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalvaDiasExcl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSalvaDiasExcl.Location = New System.Drawing.Point(128, 12)
        Me.cmdSalvaDiasExcl.Name = "cmdSalvaDiasExcl"
        Me.cmdSalvaDiasExcl.Size = New System.Drawing.Size(73, 22)
        Me.cmdSalvaDiasExcl.TabIndex = 87
        Me.cmdSalvaDiasExcl.Text = "Salva"
        Me.cmdSalvaDiasExcl.UseVisualStyleBackColor = False
        '
        'CRDater1_001
        '
        Me.CRDater1_001.BackColor = System.Drawing.SystemColors.Control
        Me.CRDater1_001.BackgroundImage = CType(resources.GetObject("CRDater1_001.BackgroundImage"), System.Drawing.Image)
        Me.CRDater1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRDater1_001.Location = New System.Drawing.Point(97, 15)
        Me.CRDater1_001.Name = "CRDater1_001"
        Me.CRDater1_001.Size = New System.Drawing.Size(19, 19)
        Me.CRDater1_001.TabIndex = 85
        '
        'txeDiaExcluido
        '
        Me.txeDiaExcluido.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDiaExcluido.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDiaExcluido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDiaExcluido.HidePromptOnLeave = True
        Me.txeDiaExcluido.Location = New System.Drawing.Point(12, 13)
        Me.txeDiaExcluido.Mask = "##/##/####"
        Me.txeDiaExcluido.Name = "txeDiaExcluido"
        Me.txeDiaExcluido.ResetOnPrompt = False
        Me.txeDiaExcluido.ResetOnSpace = False
        Me.txeDiaExcluido.Size = New System.Drawing.Size(81, 20)
        Me.txeDiaExcluido.TabIndex = 86
        Me.txeDiaExcluido.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'cmdIncluiDiasExcl
        '
        Me.cmdIncluiDiasExcl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncluiDiasExcl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncluiDiasExcl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncluiDiasExcl.Location = New System.Drawing.Point(300, 64)
        Me.cmdIncluiDiasExcl.Name = "cmdIncluiDiasExcl"
        Me.cmdIncluiDiasExcl.Size = New System.Drawing.Size(81, 22)
        Me.cmdIncluiDiasExcl.TabIndex = 83
        Me.cmdIncluiDiasExcl.Text = "Inclui"
        Me.cmdIncluiDiasExcl.UseVisualStyleBackColor = False
        '
        'cmdExcluiDiasExcl
        '
        Me.cmdExcluiDiasExcl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcluiDiasExcl.Enabled = False
        Me.cmdExcluiDiasExcl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcluiDiasExcl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcluiDiasExcl.Location = New System.Drawing.Point(300, 36)
        Me.cmdExcluiDiasExcl.Name = "cmdExcluiDiasExcl"
        Me.cmdExcluiDiasExcl.Size = New System.Drawing.Size(81, 22)
        Me.cmdExcluiDiasExcl.TabIndex = 82
        Me.cmdExcluiDiasExcl.TabStop = False
        Me.cmdExcluiDiasExcl.Text = "Exclui"
        Me.cmdExcluiDiasExcl.UseVisualStyleBackColor = False
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.txAno)
        Me.Frame10.Controls.Add(Me.Label28)
        Me.Frame10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(16, 16)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(109, 45)
        Me.Frame10.TabIndex = 78
        Me.Frame10.TabStop = False
        '
        'txAno
        '
        Me.txAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAno.Location = New System.Drawing.Point(37, 16)
        Me.txAno.Name = "txAno"
        Me.txAno.Size = New System.Drawing.Size(53, 20)
        Me.txAno.TabIndex = 79
        '
        'Label28
        '
        Me.Label28.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Window
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label28.Location = New System.Drawing.Point(8, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(26, 13)
        Me.Label28.TabIndex = 80
        Me.Label28.Text = "Ano"
        '
        'grDiasExcl
        '
        Me.grDiasExcl.AllowBigSelection = False
        Me.grDiasExcl.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grDiasExcl.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grDiasExcl.BackColor = System.Drawing.Color.White
        Me.grDiasExcl.BackColorBkg = System.Drawing.Color.Empty
        Me.grDiasExcl.BackColorFixed = System.Drawing.Color.Empty
        Me.grDiasExcl.BackColorSel = System.Drawing.Color.Empty
        Me.grDiasExcl.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grDiasExcl.FixedCols = 0
        Me.grDiasExcl.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grDiasExcl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grDiasExcl.ForeColorFixed = System.Drawing.Color.Empty
        Me.grDiasExcl.ForeColorSel = System.Drawing.Color.Empty
        Me.grDiasExcl.FormatString = Nothing
        Me.grDiasExcl.GridColor = System.Drawing.Color.Empty
        Me.grDiasExcl.GridColorFixed = System.Drawing.Color.Empty
        Me.grDiasExcl.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grDiasExcl.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grDiasExcl.GridLineWidth = CType(0, Short)
        Me.grDiasExcl.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grDiasExcl.Location = New System.Drawing.Point(144, 20)
        Me.grDiasExcl.Name = "grDiasExcl"
        Me.grDiasExcl.Redraw = False
        Me.grDiasExcl.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grDiasExcl.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grDiasExcl.Size = New System.Drawing.Size(140, 113)
        Me.grDiasExcl.TabIndex = 81
        Me.grDiasExcl.TabStop = False
        '
        'txCodSindical
        '
        Me.txCodSindical.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodSindical.Location = New System.Drawing.Point(376, 84)
        Me.txCodSindical.MaxLength = 20
        Me.txCodSindical.Name = "txCodSindical"
        Me.txCodSindical.Size = New System.Drawing.Size(261, 20)
        Me.txCodSindical.TabIndex = 10
        '
        'txCodSind
        '
        Me.txCodSind.Enabled = False
        Me.txCodSind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodSind.Location = New System.Drawing.Point(112, 12)
        Me.txCodSind.MaxLength = 3
        Me.txCodSind.Name = "txCodSind"
        Me.txCodSind.Size = New System.Drawing.Size(67, 20)
        Me.txCodSind.TabIndex = 2
        Me.txCodSind.Text = " "
        '
        'txNomeSind
        '
        Me.txNomeSind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeSind.Location = New System.Drawing.Point(112, 36)
        Me.txNomeSind.MaxLength = 40
        Me.txNomeSind.Name = "txNomeSind"
        Me.txNomeSind.Size = New System.Drawing.Size(525, 20)
        Me.txNomeSind.TabIndex = 5
        Me.txNomeSind.Text = " "
        '
        'txDirigSind
        '
        Me.txDirigSind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDirigSind.Location = New System.Drawing.Point(112, 60)
        Me.txDirigSind.MaxLength = 40
        Me.txDirigSind.Name = "txDirigSind"
        Me.txDirigSind.Size = New System.Drawing.Size(525, 20)
        Me.txDirigSind.TabIndex = 7
        Me.txDirigSind.Text = " "
        '
        'txMesContrib
        '
        Me.txMesContrib.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMesContrib.Location = New System.Drawing.Point(112, 108)
        Me.txMesContrib.MaxLength = 2
        Me.txMesContrib.Name = "txMesContrib"
        Me.txMesContrib.Size = New System.Drawing.Size(33, 20)
        Me.txMesContrib.TabIndex = 12
        Me.txMesContrib.Text = " "
        '
        'txEstMater
        '
        Me.txEstMater.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEstMater.Location = New System.Drawing.Point(428, 112)
        Me.txEstMater.MaxLength = 3
        Me.txEstMater.Name = "txEstMater"
        Me.txEstMater.Size = New System.Drawing.Size(33, 20)
        Me.txEstMater.TabIndex = 14
        Me.txEstMater.Text = " "
        '
        'txeDtUltDissidio
        '
        Me.txeDtUltDissidio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtUltDissidio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtUltDissidio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtUltDissidio.HidePromptOnLeave = True
        Me.txeDtUltDissidio.Location = New System.Drawing.Point(560, 12)
        Me.txeDtUltDissidio.Mask = "##/##/####"
        Me.txeDtUltDissidio.Name = "txeDtUltDissidio"
        Me.txeDtUltDissidio.ResetOnPrompt = False
        Me.txeDtUltDissidio.ResetOnSpace = False
        Me.txeDtUltDissidio.Size = New System.Drawing.Size(77, 20)
        Me.txeDtUltDissidio.TabIndex = 3
        Me.txeDtUltDissidio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeCGC
        '
        Me.txeCGC.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCGC.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCGC.HidePromptOnLeave = True
        Me.txeCGC.Location = New System.Drawing.Point(112, 84)
        Me.txeCGC.Name = "txeCGC"
        Me.txeCGC.ResetOnPrompt = False
        Me.txeCGC.ResetOnSpace = False
        Me.txeCGC.Size = New System.Drawing.Size(161, 20)
        Me.txeCGC.TabIndex = 9
        Me.txeCGC.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(204, 108)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 93
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(466, 140)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(172, 33)
        Me.Label30.TabIndex = 91
        Me.Label30.Text = "Número de meses da estabilidade referente à dirigentes sindicais"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(266, 147)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(159, 13)
        Me.Label29.TabIndex = 90
        Me.Label29.Text = "Estabilidade Dirigentes Sindicais"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(293, 87)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Código Sindical"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Código do Sindicato"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Nome do Sindicato"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(454, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Data Último Dissídio"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(20, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Dirigente Sindical"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(18, 111)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(91, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Mês Contrb. Sind."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(75, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "CNPJ"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(258, 115)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(167, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Estabilidade Licença Maternidade"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(466, 108)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(167, 32)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Número de dias da estabilidade referente à licença maternidade"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(665, 39)
        Me.CRTBAR1.TabIndex = 18
        '
        'f77SindicatoNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(665, 482)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 10102000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(203, 144)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77SindicatoNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1102000"
        Me.Text = "Cadastro de Sindicatos"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2.ResumeLayout(False)
        Me.SSTab2_TabPage0.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.SSTab2_TabPage1.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.fr13Sal.ResumeLayout(False)
        Me.fr13Sal.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.SSTab2_TabPage2.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.frDiaExcluido.ResumeLayout(False)
        Me.frDiaExcluido.PerformLayout()
        CType(Me.CRDater1_001, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        CType(Me.grDiasExcl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
