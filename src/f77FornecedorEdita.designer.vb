<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77FornecedorEdita
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public opTpEmp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77FornecedorEdita))
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.label17 = New VBLibrary.VB6Label
		Me.lblOperacao = New VBLibrary.VB6Label
		Me.SSTab1 = New VBLibrary.VB6SSTab
		Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
		Me.txtTipoFornecedor = New VBLibrary.VB6TextBox
		Me.cmdPlist_001 = New VBLibrary.VB6CommandButton
		Me.Frame2 = New VBLibrary.VB6Frame
		Me.chkHabilitado = New VBLibrary.VB6CheckBox
		Me.chkClinica = New VBLibrary.VB6CheckBox
		Me.txRegistroANS = New VBLibrary.VB6TextBox
		Me.txNomeFantasia = New VBLibrary.VB6TextBox
		Me.opTpEmp_000 = New VBLibrary.VB6OptionButton
		Me.opTpEmp_001 = New VBLibrary.VB6OptionButton
		Me.opTpEmp_002 = New VBLibrary.VB6OptionButton
		Me.txeCEI = New VBLibrary.VB6MaskEdBox
		Me.txeCGC = New VBLibrary.VB6MaskEdBox
		Me.txeCPF = New VBLibrary.VB6MaskEdBox
		Me.txeInscrMun = New VBLibrary.VB6MaskEdBox
		Me.txeInscrEst = New VBLibrary.VB6MaskEdBox
		Me.Label20 = New VBLibrary.VB6Label
		Me.Label18 = New VBLibrary.VB6Label
		Me.Label16 = New VBLibrary.VB6Label
		Me.Label19 = New VBLibrary.VB6Label
		Me.Label7 = New VBLibrary.VB6Label
		Me.Label5 = New VBLibrary.VB6Label
		Me.txRazaoSocial = New VBLibrary.VB6TextBox
		Me.txCodFornec = New VBLibrary.VB6TextBox
		Me.lblTipoFornecedorDenominacao = New VBLibrary.VB6Label
		Me.lblTipoFornecedor = New VBLibrary.VB6Label
		Me.Label3 = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
		Me.PL1 = New CRPLst80.PL
		Me.Frame1 = New VBLibrary.VB6Frame
		Me.cmdPlist_000 = New VBLibrary.VB6CommandButton
		Me.txEndRua = New VBLibrary.VB6TextBox
		Me.txEndNumero = New VBLibrary.VB6TextBox
		Me.txEndComplem = New VBLibrary.VB6TextBox
		Me.txEndBairro = New VBLibrary.VB6TextBox
		Me.txEndCidade = New VBLibrary.VB6TextBox
		Me.txEndEstado = New VBLibrary.VB6TextBox
		Me.txRamal = New VBLibrary.VB6TextBox
		Me.txFax = New VBLibrary.VB6TextBox
		Me.txTelefone = New VBLibrary.VB6TextBox
		Me.txContato = New VBLibrary.VB6TextBox
		Me.txeEndCep = New VBLibrary.VB6MaskEdBox
		Me.Label6 = New VBLibrary.VB6Label
		Me.Label8 = New VBLibrary.VB6Label
		Me.Label2 = New VBLibrary.VB6Label
		Me.Label9 = New VBLibrary.VB6Label
		Me.Label10 = New VBLibrary.VB6Label
		Me.Label11 = New VBLibrary.VB6Label
		Me.Label12 = New VBLibrary.VB6Label
		Me.Label13 = New VBLibrary.VB6Label
		Me.Label14 = New VBLibrary.VB6Label
		Me.Label15 = New VBLibrary.VB6Label
		Me.Label4 = New VBLibrary.VB6Label
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1.SuspendLayout()
		Me.SSTab1_TabPage0.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SSTab1_TabPage1.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.label17)
		Me.Picture1.Controls.Add(Me.lblOperacao)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(575, 49)
		Me.Picture1.TabIndex = 17
		'
		'label17
		'
		Me.label17.AutoSize = True
		Me.label17.BackColor = System.Drawing.SystemColors.Control
		Me.label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.label17.Location = New System.Drawing.Point(12, 4)
		Me.label17.Name = "label17"
		Me.label17.Size = New System.Drawing.Size(163, 13)
		Me.label17.TabIndex = 19
		Me.label17.Text = "Manutenção de Fornecedor"
		'
		'lblOperacao
		'
		Me.lblOperacao.AutoSize = True
		Me.lblOperacao.BackColor = System.Drawing.SystemColors.Control
		Me.lblOperacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOperacao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOperacao.Location = New System.Drawing.Point(44, 24)
		Me.lblOperacao.Name = "lblOperacao"
		Me.lblOperacao.Size = New System.Drawing.Size(251, 13)
		Me.lblOperacao.TabIndex = 18
		Me.lblOperacao.Text = "Manutenção dos dados do Fornecedor selecionado"
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
		Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
		Me.SSTab1.Location = New System.Drawing.Point(8, 96)
		Me.SSTab1.Multiline = True
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.ShowToolTips = True
		Me.SSTab1.Size = New System.Drawing.Size(561, 257)
		Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.SSTab1.Tab = 0
		Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
		Me.SSTab1.TabIndex = 12
		Me.SSTab1.TabMaxWidth = 0
		'
		'SSTab1_TabPage0
		'
		Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage0.Controls.Add(Me.txtTipoFornecedor)
		Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_001)
		Me.SSTab1_TabPage0.Controls.Add(Me.Frame2)
		Me.SSTab1_TabPage0.Controls.Add(Me.txRazaoSocial)
		Me.SSTab1_TabPage0.Controls.Add(Me.txCodFornec)
		Me.SSTab1_TabPage0.Controls.Add(Me.lblTipoFornecedorDenominacao)
		Me.SSTab1_TabPage0.Controls.Add(Me.lblTipoFornecedor)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label3)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label1)
		Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
		Me.SSTab1_TabPage0.Size = New System.Drawing.Size(553, 229)
		Me.SSTab1_TabPage0.TabIndex = 0
		Me.SSTab1_TabPage0.Text = "Geral"
		'
		'txtTipoFornecedor
		'
		Me.txtTipoFornecedor.Enabled = False
		Me.txtTipoFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTipoFornecedor.Location = New System.Drawing.Point(288, 12)
		Me.txtTipoFornecedor.MaxLength = 8
		Me.txtTipoFornecedor.Name = "txtTipoFornecedor"
		Me.txtTipoFornecedor.Size = New System.Drawing.Size(60, 20)
		Me.txtTipoFornecedor.TabIndex = 52
		Me.txtTipoFornecedor.Visible = False
		'
		'cmdPlist_001
		'
		Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist_001.Location = New System.Drawing.Point(351, 11)
		Me.cmdPlist_001.Name = "cmdPlist_001"
		Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
		Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlist_001.TabIndex = 51
		Me.cmdPlist_001.Text = "..."
		Me.cmdPlist_001.UseVisualStyleBackColor = False
		Me.cmdPlist_001.Visible = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.chkHabilitado)
		Me.Frame2.Controls.Add(Me.chkClinica)
		Me.Frame2.Controls.Add(Me.txRegistroANS)
		Me.Frame2.Controls.Add(Me.txNomeFantasia)
		Me.Frame2.Controls.Add(Me.opTpEmp_000)
		Me.Frame2.Controls.Add(Me.opTpEmp_001)
		Me.Frame2.Controls.Add(Me.opTpEmp_002)
		Me.Frame2.Controls.Add(Me.txeCEI)
		Me.Frame2.Controls.Add(Me.txeCGC)
		Me.Frame2.Controls.Add(Me.txeCPF)
		Me.Frame2.Controls.Add(Me.txeInscrMun)
		Me.Frame2.Controls.Add(Me.txeInscrEst)
		Me.Frame2.Controls.Add(Me.Label20)
		Me.Frame2.Controls.Add(Me.Label18)
		Me.Frame2.Controls.Add(Me.Label16)
		Me.Frame2.Controls.Add(Me.Label19)
		Me.Frame2.Controls.Add(Me.Label7)
		Me.Frame2.Controls.Add(Me.Label5)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(12, 60)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(541, 165)
		Me.Frame2.TabIndex = 15
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Tipo de Empresa"
		'
		'chkHabilitado
		'
		Me.chkHabilitado.BackColor = System.Drawing.SystemColors.Control
		Me.chkHabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHabilitado.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHabilitado.Location = New System.Drawing.Point(394, 20)
		Me.chkHabilitado.Name = "chkHabilitado"
		Me.chkHabilitado.Size = New System.Drawing.Size(143, 21)
		Me.chkHabilitado.TabIndex = 55
		Me.chkHabilitado.Text = "Fornecedor Desabilitado"
		Me.chkHabilitado.UseVisualStyleBackColor = False
		'
		'chkClinica
		'
		Me.chkClinica.BackColor = System.Drawing.SystemColors.Control
		Me.chkClinica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkClinica.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkClinica.Location = New System.Drawing.Point(298, 20)
		Me.chkClinica.Name = "chkClinica"
		Me.chkClinica.Size = New System.Drawing.Size(97, 21)
		Me.chkClinica.TabIndex = 50
		Me.chkClinica.Text = "Clínica Médica"
		Me.chkClinica.UseVisualStyleBackColor = False
		Me.chkClinica.Visible = False
		'
		'txRegistroANS
		'
		Me.txRegistroANS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txRegistroANS.Location = New System.Drawing.Point(120, 136)
		Me.txRegistroANS.MaxLength = 10
		Me.txRegistroANS.Name = "txRegistroANS"
		Me.txRegistroANS.Size = New System.Drawing.Size(101, 20)
		Me.txRegistroANS.TabIndex = 11
		Me.txRegistroANS.Text = " "
		'
		'txNomeFantasia
		'
		Me.txNomeFantasia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNomeFantasia.Location = New System.Drawing.Point(120, 80)
		Me.txNomeFantasia.MaxLength = 40
		Me.txNomeFantasia.Name = "txNomeFantasia"
		Me.txNomeFantasia.Size = New System.Drawing.Size(409, 20)
		Me.txNomeFantasia.TabIndex = 8
		'
		'opTpEmp_000
		'
		Me.opTpEmp_000.BackColor = System.Drawing.SystemColors.Control
		Me.opTpEmp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpEmp_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpEmp_000.Location = New System.Drawing.Point(12, 54)
		Me.opTpEmp_000.Name = "opTpEmp_000"
		Me.opTpEmp_000.Size = New System.Drawing.Size(101, 17)
		Me.opTpEmp_000.TabIndex = 4
		Me.opTpEmp_000.TabStop = True
		Me.opTpEmp_000.Text = "Jurídica - CNPJ"
		Me.opTpEmp_000.UseVisualStyleBackColor = False
		'
		'opTpEmp_001
		'
		Me.opTpEmp_001.BackColor = System.Drawing.SystemColors.Control
		Me.opTpEmp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpEmp_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpEmp_001.Location = New System.Drawing.Point(297, 54)
		Me.opTpEmp_001.Name = "opTpEmp_001"
		Me.opTpEmp_001.Size = New System.Drawing.Size(47, 15)
		Me.opTpEmp_001.TabIndex = 6
		Me.opTpEmp_001.TabStop = True
		Me.opTpEmp_001.Text = "CEI"
		Me.opTpEmp_001.UseVisualStyleBackColor = False
		'
		'opTpEmp_002
		'
		Me.opTpEmp_002.BackColor = System.Drawing.SystemColors.Control
		Me.opTpEmp_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpEmp_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpEmp_002.Location = New System.Drawing.Point(12, 26)
		Me.opTpEmp_002.Name = "opTpEmp_002"
		Me.opTpEmp_002.Size = New System.Drawing.Size(73, 18)
		Me.opTpEmp_002.TabIndex = 2
		Me.opTpEmp_002.TabStop = True
		Me.opTpEmp_002.Text = "Individual"
		Me.opTpEmp_002.UseVisualStyleBackColor = False
		'
		'txeCEI
		'
		Me.txeCEI.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeCEI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeCEI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeCEI.HidePromptOnLeave = True
		Me.txeCEI.Location = New System.Drawing.Point(346, 52)
		Me.txeCEI.Name = "txeCEI"
		Me.txeCEI.ResetOnPrompt = False
		Me.txeCEI.ResetOnSpace = False
		Me.txeCEI.Size = New System.Drawing.Size(183, 20)
		Me.txeCEI.TabIndex = 7
		Me.txeCEI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeCGC
		'
		Me.txeCGC.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeCGC.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeCGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeCGC.HidePromptOnLeave = True
		Me.txeCGC.Location = New System.Drawing.Point(120, 52)
		Me.txeCGC.Name = "txeCGC"
		Me.txeCGC.ResetOnPrompt = False
		Me.txeCGC.ResetOnSpace = False
		Me.txeCGC.Size = New System.Drawing.Size(167, 20)
		Me.txeCGC.TabIndex = 5
		Me.txeCGC.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeCPF
		'
		Me.txeCPF.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeCPF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeCPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeCPF.HidePromptOnLeave = True
		Me.txeCPF.Location = New System.Drawing.Point(120, 26)
		Me.txeCPF.Name = "txeCPF"
		Me.txeCPF.ResetOnPrompt = False
		Me.txeCPF.ResetOnSpace = False
		Me.txeCPF.Size = New System.Drawing.Size(167, 20)
		Me.txeCPF.TabIndex = 3
		Me.txeCPF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeInscrMun
		'
		Me.txeInscrMun.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeInscrMun.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeInscrMun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeInscrMun.HidePromptOnLeave = True
		Me.txeInscrMun.Location = New System.Drawing.Point(380, 108)
		Me.txeInscrMun.Name = "txeInscrMun"
		Me.txeInscrMun.ResetOnPrompt = False
		Me.txeInscrMun.ResetOnSpace = False
		Me.txeInscrMun.Size = New System.Drawing.Size(149, 20)
		Me.txeInscrMun.TabIndex = 10
		Me.txeInscrMun.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeInscrEst
		'
		Me.txeInscrEst.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeInscrEst.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeInscrEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeInscrEst.HidePromptOnLeave = True
		Me.txeInscrEst.Location = New System.Drawing.Point(120, 108)
		Me.txeInscrEst.Name = "txeInscrEst"
		Me.txeInscrEst.ResetOnPrompt = False
		Me.txeInscrEst.ResetOnSpace = False
		Me.txeInscrEst.Size = New System.Drawing.Size(143, 20)
		Me.txeInscrEst.TabIndex = 9
		Me.txeInscrEst.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.Color.Blue
		Me.Label20.Location = New System.Drawing.Point(232, 140)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(282, 13)
		Me.Label20.TabIndex = 25
		Me.Label20.Text = "(Para operadora de plano privado de assistência à saúde.)"
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(40, 139)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(71, 13)
		Me.Label18.TabIndex = 24
		Me.Label18.Text = "Registro ANS"
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(16, 83)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(93, 13)
		Me.Label16.TabIndex = 23
		Me.Label16.Text = "Nome de Fantasia"
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(16, 111)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(94, 13)
		Me.Label19.TabIndex = 22
		Me.Label19.Text = "Inscrição Estadual"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(280, 111)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(98, 13)
		Me.Label7.TabIndex = 21
		Me.Label7.Text = "Inscrição Municipal"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(91, 29)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(27, 13)
		Me.Label5.TabIndex = 16
		Me.Label5.Text = "CPF"
		'
		'txRazaoSocial
		'
		Me.txRazaoSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txRazaoSocial.Location = New System.Drawing.Point(104, 38)
		Me.txRazaoSocial.MaxLength = 40
		Me.txRazaoSocial.Name = "txRazaoSocial"
		Me.txRazaoSocial.Size = New System.Drawing.Size(448, 20)
		Me.txRazaoSocial.TabIndex = 1
		Me.txRazaoSocial.Text = " "
		'
		'txCodFornec
		'
		Me.txCodFornec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodFornec.Location = New System.Drawing.Point(104, 12)
		Me.txCodFornec.Name = "txCodFornec"
		Me.txCodFornec.Size = New System.Drawing.Size(77, 20)
		Me.txCodFornec.TabIndex = 0
		'
		'lblTipoFornecedorDenominacao
		'
		Me.lblTipoFornecedorDenominacao.BackColor = System.Drawing.SystemColors.Control
		Me.lblTipoFornecedorDenominacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblTipoFornecedorDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTipoFornecedorDenominacao.ForeColor = System.Drawing.Color.Blue
		Me.lblTipoFornecedorDenominacao.Location = New System.Drawing.Point(380, 15)
		Me.lblTipoFornecedorDenominacao.Name = "lblTipoFornecedorDenominacao"
		Me.lblTipoFornecedorDenominacao.Size = New System.Drawing.Size(168, 13)
		Me.lblTipoFornecedorDenominacao.TabIndex = 54
		Me.lblTipoFornecedorDenominacao.Visible = False
		'
		'lblTipoFornecedor
		'
		Me.lblTipoFornecedor.AutoSize = True
		Me.lblTipoFornecedor.BackColor = System.Drawing.SystemColors.Control
		Me.lblTipoFornecedor.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblTipoFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTipoFornecedor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTipoFornecedor.Location = New System.Drawing.Point(186, 15)
		Me.lblTipoFornecedor.Name = "lblTipoFornecedor"
		Me.lblTipoFornecedor.Size = New System.Drawing.Size(100, 13)
		Me.lblTipoFornecedor.TabIndex = 53
		Me.lblTipoFornecedor.Text = "Tipo de Fornecedor"
		Me.lblTipoFornecedor.Visible = False
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(31, 41)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(70, 13)
		Me.Label3.TabIndex = 14
		Me.Label3.Text = "Razão Social"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(61, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(40, 13)
		Me.Label1.TabIndex = 13
		Me.Label1.Text = "Código"
		'
		'SSTab1_TabPage1
		'
		Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage1.Controls.Add(Me.PL1)
		Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
		Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
		Me.SSTab1_TabPage1.Size = New System.Drawing.Size(553, 229)
		Me.SSTab1_TabPage1.TabIndex = 1
		Me.SSTab1_TabPage1.Text = "Endereço"
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(8, 276)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 0
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmdPlist_000)
		Me.Frame1.Controls.Add(Me.txEndRua)
		Me.Frame1.Controls.Add(Me.txEndNumero)
		Me.Frame1.Controls.Add(Me.txEndComplem)
		Me.Frame1.Controls.Add(Me.txEndBairro)
		Me.Frame1.Controls.Add(Me.txEndCidade)
		Me.Frame1.Controls.Add(Me.txEndEstado)
		Me.Frame1.Controls.Add(Me.txRamal)
		Me.Frame1.Controls.Add(Me.txFax)
		Me.Frame1.Controls.Add(Me.txTelefone)
		Me.Frame1.Controls.Add(Me.txContato)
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
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(12, 32)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(533, 177)
		Me.Frame1.TabIndex = 26
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Endereço"
		'
		'cmdPlist_000
		'
		Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist_000.Location = New System.Drawing.Point(376, 83)
		Me.cmdPlist_000.Name = "cmdPlist_000"
		Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
		Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlist_000.TabIndex = 37
		Me.cmdPlist_000.Text = "..."
		Me.cmdPlist_000.UseVisualStyleBackColor = False
		'
		'txEndRua
		'
		Me.txEndRua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndRua.Location = New System.Drawing.Point(68, 20)
		Me.txEndRua.MaxLength = 30
		Me.txEndRua.Name = "txEndRua"
		Me.txEndRua.Size = New System.Drawing.Size(318, 20)
		Me.txEndRua.TabIndex = 36
		Me.txEndRua.Text = " "
		'
		'txEndNumero
		'
		Me.txEndNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndNumero.Location = New System.Drawing.Point(440, 20)
		Me.txEndNumero.MaxLength = 10
		Me.txEndNumero.Name = "txEndNumero"
		Me.txEndNumero.Size = New System.Drawing.Size(85, 20)
		Me.txEndNumero.TabIndex = 35
		Me.txEndNumero.Text = " "
		'
		'txEndComplem
		'
		Me.txEndComplem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndComplem.Location = New System.Drawing.Point(68, 52)
		Me.txEndComplem.MaxLength = 10
		Me.txEndComplem.Name = "txEndComplem"
		Me.txEndComplem.Size = New System.Drawing.Size(83, 20)
		Me.txEndComplem.TabIndex = 34
		Me.txEndComplem.Text = " "
		'
		'txEndBairro
		'
		Me.txEndBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndBairro.Location = New System.Drawing.Point(268, 52)
		Me.txEndBairro.MaxLength = 30
		Me.txEndBairro.Name = "txEndBairro"
		Me.txEndBairro.Size = New System.Drawing.Size(258, 20)
		Me.txEndBairro.TabIndex = 33
		Me.txEndBairro.Text = " "
		'
		'txEndCidade
		'
		Me.txEndCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndCidade.Location = New System.Drawing.Point(68, 84)
		Me.txEndCidade.MaxLength = 25
		Me.txEndCidade.Name = "txEndCidade"
		Me.txEndCidade.Size = New System.Drawing.Size(225, 20)
		Me.txEndCidade.TabIndex = 32
		Me.txEndCidade.Text = " "
		'
		'txEndEstado
		'
		Me.txEndEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndEstado.Location = New System.Drawing.Point(340, 84)
		Me.txEndEstado.MaxLength = 2
		Me.txEndEstado.Name = "txEndEstado"
		Me.txEndEstado.Size = New System.Drawing.Size(33, 20)
		Me.txEndEstado.TabIndex = 31
		Me.txEndEstado.Text = " "
		'
		'txRamal
		'
		Me.txRamal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txRamal.Location = New System.Drawing.Point(308, 116)
		Me.txRamal.MaxLength = 10
		Me.txRamal.Name = "txRamal"
		Me.txRamal.Size = New System.Drawing.Size(75, 20)
		Me.txRamal.TabIndex = 30
		Me.txRamal.Text = " "
		'
		'txFax
		'
		Me.txFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFax.Location = New System.Drawing.Point(68, 148)
		Me.txFax.MaxLength = 20
		Me.txFax.Name = "txFax"
		Me.txFax.Size = New System.Drawing.Size(185, 20)
		Me.txFax.TabIndex = 29
		'
		'txTelefone
		'
		Me.txTelefone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTelefone.Location = New System.Drawing.Point(68, 116)
		Me.txTelefone.MaxLength = 20
		Me.txTelefone.Name = "txTelefone"
		Me.txTelefone.Size = New System.Drawing.Size(185, 20)
		Me.txTelefone.TabIndex = 28
		'
		'txContato
		'
		Me.txContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txContato.Location = New System.Drawing.Point(308, 148)
		Me.txContato.MaxLength = 40
		Me.txContato.Name = "txContato"
		Me.txContato.Size = New System.Drawing.Size(217, 20)
		Me.txContato.TabIndex = 27
		'
		'txeEndCep
		'
		Me.txeEndCep.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeEndCep.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeEndCep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeEndCep.HidePromptOnLeave = True
		Me.txeEndCep.Location = New System.Drawing.Point(440, 84)
		Me.txeEndCep.Mask = "#####-###"
		Me.txeEndCep.Name = "txeEndCep"
		Me.txeEndCep.ResetOnPrompt = False
		Me.txeEndCep.ResetOnSpace = False
		Me.txeEndCep.Size = New System.Drawing.Size(85, 20)
		Me.txeEndCep.TabIndex = 38
		Me.txeEndCep.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(6, 23)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(61, 13)
		Me.Label6.TabIndex = 49
		Me.Label6.Text = "Logradouro"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(395, 23)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(44, 13)
		Me.Label8.TabIndex = 48
		Me.Label8.Text = "Número"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(14, 55)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(53, 13)
		Me.Label2.TabIndex = 47
		Me.Label2.Text = "Complem."
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(232, 55)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(34, 13)
		Me.Label9.TabIndex = 46
		Me.Label9.Text = "Bairro"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(26, 87)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(40, 13)
		Me.Label10.TabIndex = 45
		Me.Label10.Text = "Cidade"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(298, 87)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(40, 13)
		Me.Label11.TabIndex = 44
		Me.Label11.Text = "Estado"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(412, 87)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(26, 13)
		Me.Label12.TabIndex = 43
		Me.Label12.Text = "Cep"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(18, 119)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(49, 13)
		Me.Label13.TabIndex = 42
		Me.Label13.Text = "Telefone"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(270, 119)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(37, 13)
		Me.Label14.TabIndex = 41
		Me.Label14.Text = "Ramal"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(42, 151)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(24, 13)
		Me.Label15.TabIndex = 40
		Me.Label15.Text = "Fax"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(262, 151)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(44, 13)
		Me.Label4.TabIndex = 39
		Me.Label4.Text = "Contato"
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(575, 39)
		Me.CRTBAR1.TabIndex = 20
		'
		'f77FornecedorEdita
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(575, 361)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.SSTab1)
		Me.HelpContextID = 10110100
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(43, 76)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f77FornecedorEdita"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "2101000"
		Me.Text = "Fornecedor"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1.ResumeLayout(False)
		Me.SSTab1_TabPage0.ResumeLayout(False)
		Me.SSTab1_TabPage0.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.SSTab1_TabPage1.ResumeLayout(False)
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents label17 As VBLibrary.VB6Label
	Public WithEvents lblOperacao As VBLibrary.VB6Label
	Public WithEvents SSTab1 As VBLibrary.VB6SSTab
	Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents txtTipoFornecedor As VBLibrary.VB6TextBox
	Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton
	Public WithEvents Frame2 As VBLibrary.VB6Frame
	Public WithEvents chkHabilitado As VBLibrary.VB6CheckBox
	Public WithEvents chkClinica As VBLibrary.VB6CheckBox
	Public WithEvents txRegistroANS As VBLibrary.VB6TextBox
	Public WithEvents txNomeFantasia As VBLibrary.VB6TextBox
	Public WithEvents opTpEmp_000 As VBLibrary.VB6OptionButton
	Public WithEvents opTpEmp_001 As VBLibrary.VB6OptionButton
	Public WithEvents opTpEmp_002 As VBLibrary.VB6OptionButton
	Public WithEvents txeCEI As VBLibrary.VB6MaskEdBox
	Public WithEvents txeCGC As VBLibrary.VB6MaskEdBox
	Public WithEvents txeCPF As VBLibrary.VB6MaskEdBox
	Public WithEvents txeInscrMun As VBLibrary.VB6MaskEdBox
	Public WithEvents txeInscrEst As VBLibrary.VB6MaskEdBox
	Public WithEvents Label20 As VBLibrary.VB6Label
	Public WithEvents Label18 As VBLibrary.VB6Label
	Public WithEvents Label16 As VBLibrary.VB6Label
	Public WithEvents Label19 As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents txRazaoSocial As VBLibrary.VB6TextBox
	Public WithEvents txCodFornec As VBLibrary.VB6TextBox
	Public WithEvents lblTipoFornecedorDenominacao As VBLibrary.VB6Label
	Public WithEvents lblTipoFornecedor As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
	Public WithEvents txEndRua As VBLibrary.VB6TextBox
	Public WithEvents txEndNumero As VBLibrary.VB6TextBox
	Public WithEvents txEndComplem As VBLibrary.VB6TextBox
	Public WithEvents txEndBairro As VBLibrary.VB6TextBox
	Public WithEvents txEndCidade As VBLibrary.VB6TextBox
	Public WithEvents txEndEstado As VBLibrary.VB6TextBox
	Public WithEvents txRamal As VBLibrary.VB6TextBox
	Public WithEvents txFax As VBLibrary.VB6TextBox
	Public WithEvents txTelefone As VBLibrary.VB6TextBox
	Public WithEvents txContato As VBLibrary.VB6TextBox
	Public WithEvents txeEndCep As VBLibrary.VB6MaskEdBox
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents Label11 As VBLibrary.VB6Label
	Public WithEvents Label12 As VBLibrary.VB6Label
	Public WithEvents Label13 As VBLibrary.VB6Label
	Public WithEvents Label14 As VBLibrary.VB6Label
	Public WithEvents Label15 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
