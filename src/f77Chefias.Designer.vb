<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77Chefias
	Inherits VBLibrary.VB6Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
	Public WithEvents picTitulo As VBLibrary.VB6PictureBox
	Public WithEvents lblSubtitulo As VBLibrary.VB6Label
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents cmdSubordinados As VBLibrary.VB6CommandButton
	Public WithEvents optVisualiza_001 As VBLibrary.VB6OptionButton
	Public WithEvents optVisualiza_000 As VBLibrary.VB6OptionButton
	Public WithEvents chkOrdem As VBLibrary.VB6CheckBox
	Public WithEvents frLotac As VBLibrary.VB6Frame
	Public WithEvents frStatusChefia As VBLibrary.VB6Frame
	Public WithEvents opStatusChefia_000 As VBLibrary.VB6OptionButton
	Public WithEvents opStatusChefia_001 As VBLibrary.VB6OptionButton
	Public WithEvents frGrauChefia As VBLibrary.VB6Frame
	Public WithEvents txGrauChefia As VBLibrary.VB6TextBox
	Public WithEvents cmdPlist_002 As VBLibrary.VB6CommandButton
	Public WithEvents cbFilialLot As VBLibrary.VB6ComboBox
	Public WithEvents txCodLotacao As VBLibrary.VB6TextBox
	Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents lblLotac As VBLibrary.VB6Label
	Public WithEvents frMatric As VBLibrary.VB6Frame
	Public WithEvents cbEmpresa As VBLibrary.VB6ComboBox
	Public WithEvents cbTpPess As VBLibrary.VB6ComboBox
	Public WithEvents cbFilial As VBLibrary.VB6ComboBox
	Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
	Public WithEvents txMatric As VBLibrary.VB6TextBox
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents lblNome As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents TVChefias As VBLibrary.VB6TreeView
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents lblStatus As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Chefias))
		Me.picTitulo = New VBLibrary.VB6PictureBox
		Me.lblTitulo = New VBLibrary.VB6Label
		Me.lblSubtitulo = New VBLibrary.VB6Label
		Me.cmdSubordinados = New VBLibrary.VB6CommandButton
		Me.optVisualiza_001 = New VBLibrary.VB6OptionButton
		Me.optVisualiza_000 = New VBLibrary.VB6OptionButton
		Me.chkOrdem = New VBLibrary.VB6CheckBox
		Me.frLotac = New VBLibrary.VB6Frame
		Me.frStatusChefia = New VBLibrary.VB6Frame
		Me.opStatusChefia_000 = New VBLibrary.VB6OptionButton
		Me.opStatusChefia_001 = New VBLibrary.VB6OptionButton
		Me.frGrauChefia = New VBLibrary.VB6Frame
		Me.txGrauChefia = New VBLibrary.VB6TextBox
		Me.cmdPlist_002 = New VBLibrary.VB6CommandButton
		Me.cbFilialLot = New VBLibrary.VB6ComboBox
		Me.txCodLotacao = New VBLibrary.VB6TextBox
		Me.cmdPlist_001 = New VBLibrary.VB6CommandButton
		Me.Label3 = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		Me.lblLotac = New VBLibrary.VB6Label
		Me.frMatric = New VBLibrary.VB6Frame
		Me.cbEmpresa = New VBLibrary.VB6ComboBox
		Me.cbTpPess = New VBLibrary.VB6ComboBox
		Me.cbFilial = New VBLibrary.VB6ComboBox
		Me.cmdPlist_000 = New VBLibrary.VB6CommandButton
		Me.txMatric = New VBLibrary.VB6TextBox
		Me.Label7 = New VBLibrary.VB6Label
		Me.Label6 = New VBLibrary.VB6Label
		Me.Label5 = New VBLibrary.VB6Label
		Me.lblNome = New VBLibrary.VB6Label
		Me.Label2 = New VBLibrary.VB6Label
		Me.TVChefias = New VBLibrary.VB6TreeView
		Me.PL1 = New CRPLst80.PL
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.lblStatus = New VBLibrary.VB6Label
		Me.Label4 = New VBLibrary.VB6Label
		CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picTitulo.SuspendLayout()
		Me.frLotac.SuspendLayout()
		Me.frStatusChefia.SuspendLayout()
		Me.frGrauChefia.SuspendLayout()
		Me.frMatric.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'picTitulo
		'
		Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
		Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.picTitulo.Controls.Add(Me.lblTitulo)
		Me.picTitulo.Controls.Add(Me.lblSubtitulo)
		Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
		Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picTitulo.Location = New System.Drawing.Point(0, 0)
		Me.picTitulo.Name = "picTitulo"
		Me.picTitulo.Size = New System.Drawing.Size(615, 49)
		Me.picTitulo.TabIndex = 28
		'
		'lblTitulo
		'
		Me.lblTitulo.AutoSize = True
		Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
		Me.lblTitulo.Name = "lblTitulo"
		Me.lblTitulo.Size = New System.Drawing.Size(49, 13)
		Me.lblTitulo.TabIndex = 29
		Me.lblTitulo.Text = "Chefias"
		'
		'lblSubtitulo
		'
		Me.lblSubtitulo.AutoSize = True
		Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSubtitulo.Location = New System.Drawing.Point(28, 28)
		Me.lblSubtitulo.Name = "lblSubtitulo"
		Me.lblSubtitulo.Size = New System.Drawing.Size(214, 13)
		Me.lblSubtitulo.TabIndex = 30
		Me.lblSubtitulo.Text = "Cadastro de Chefias das diversas Lotações."
		'
		'cmdSubordinados
		'
		Me.cmdSubordinados.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSubordinados.Enabled = False
		Me.cmdSubordinados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSubordinados.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSubordinados.Location = New System.Drawing.Point(472, 512)
		Me.cmdSubordinados.Name = "cmdSubordinados"
		Me.cmdSubordinados.Size = New System.Drawing.Size(133, 22)
		Me.cmdSubordinados.TabIndex = 21
		Me.cmdSubordinados.Text = "Su&bordinados"
		Me.cmdSubordinados.UseVisualStyleBackColor = False
		'
		'optVisualiza_001
		'
		Me.optVisualiza_001.BackColor = System.Drawing.SystemColors.Control
		Me.optVisualiza_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optVisualiza_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optVisualiza_001.Location = New System.Drawing.Point(420, 116)
		Me.optVisualiza_001.Name = "optVisualiza_001"
		Me.optVisualiza_001.Size = New System.Drawing.Size(89, 17)
		Me.optVisualiza_001.TabIndex = 19
		Me.optVisualiza_001.TabStop = True
		Me.optVisualiza_001.Text = "Por Lotação"
		Me.optVisualiza_001.UseVisualStyleBackColor = False
		'
		'optVisualiza_000
		'
		Me.optVisualiza_000.BackColor = System.Drawing.SystemColors.Control
		Me.optVisualiza_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optVisualiza_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optVisualiza_000.Location = New System.Drawing.Point(420, 100)
		Me.optVisualiza_000.Name = "optVisualiza_000"
		Me.optVisualiza_000.Size = New System.Drawing.Size(109, 16)
		Me.optVisualiza_000.TabIndex = 18
		Me.optVisualiza_000.TabStop = True
		Me.optVisualiza_000.Text = "Por Colaborador"
		Me.optVisualiza_000.UseVisualStyleBackColor = False
		'
		'chkOrdem
		'
		Me.chkOrdem.BackColor = System.Drawing.SystemColors.Control
		Me.chkOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkOrdem.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkOrdem.Location = New System.Drawing.Point(420, 136)
		Me.chkOrdem.Name = "chkOrdem"
		Me.chkOrdem.Size = New System.Drawing.Size(130, 16)
		Me.chkOrdem.TabIndex = 15
		Me.chkOrdem.Text = "Ordem de Matrículas"
		Me.chkOrdem.UseVisualStyleBackColor = False
		'
		'frLotac
		'
		Me.frLotac.BackColor = System.Drawing.SystemColors.Control
		Me.frLotac.Controls.Add(Me.frStatusChefia)
		Me.frLotac.Controls.Add(Me.frGrauChefia)
		Me.frLotac.Controls.Add(Me.cbFilialLot)
		Me.frLotac.Controls.Add(Me.txCodLotacao)
		Me.frLotac.Controls.Add(Me.cmdPlist_001)
		Me.frLotac.Controls.Add(Me.Label3)
		Me.frLotac.Controls.Add(Me.Label1)
		Me.frLotac.Controls.Add(Me.lblLotac)
		Me.frLotac.Enabled = False
		Me.frLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frLotac.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frLotac.Location = New System.Drawing.Point(344, 328)
		Me.frLotac.Name = "frLotac"
		Me.frLotac.Size = New System.Drawing.Size(261, 133)
		Me.frLotac.TabIndex = 10
		Me.frLotac.TabStop = False
		Me.frLotac.Text = "Lotação"
		'
		'frStatusChefia
		'
		Me.frStatusChefia.BackColor = System.Drawing.SystemColors.Control
		Me.frStatusChefia.Controls.Add(Me.opStatusChefia_000)
		Me.frStatusChefia.Controls.Add(Me.opStatusChefia_001)
		Me.frStatusChefia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frStatusChefia.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frStatusChefia.Location = New System.Drawing.Point(168, 52)
		Me.frStatusChefia.Name = "frStatusChefia"
		Me.frStatusChefia.Size = New System.Drawing.Size(85, 51)
		Me.frStatusChefia.TabIndex = 25
		Me.frStatusChefia.TabStop = False
		Me.frStatusChefia.Text = "Status Chefia"
		'
		'opStatusChefia_000
		'
		Me.opStatusChefia_000.BackColor = System.Drawing.SystemColors.Control
		Me.opStatusChefia_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opStatusChefia_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opStatusChefia_000.Location = New System.Drawing.Point(8, 16)
		Me.opStatusChefia_000.Name = "opStatusChefia_000"
		Me.opStatusChefia_000.Size = New System.Drawing.Size(57, 16)
		Me.opStatusChefia_000.TabIndex = 27
		Me.opStatusChefia_000.TabStop = True
		Me.opStatusChefia_000.Text = "Titular"
		Me.opStatusChefia_000.UseVisualStyleBackColor = False
		'
		'opStatusChefia_001
		'
		Me.opStatusChefia_001.BackColor = System.Drawing.SystemColors.Control
		Me.opStatusChefia_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opStatusChefia_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opStatusChefia_001.Location = New System.Drawing.Point(8, 32)
		Me.opStatusChefia_001.Name = "opStatusChefia_001"
		Me.opStatusChefia_001.Size = New System.Drawing.Size(62, 16)
		Me.opStatusChefia_001.TabIndex = 26
		Me.opStatusChefia_001.TabStop = True
		Me.opStatusChefia_001.Text = "Interino"
		Me.opStatusChefia_001.UseVisualStyleBackColor = False
		'
		'frGrauChefia
		'
		Me.frGrauChefia.BackColor = System.Drawing.SystemColors.Control
		Me.frGrauChefia.Controls.Add(Me.txGrauChefia)
		Me.frGrauChefia.Controls.Add(Me.cmdPlist_002)
		Me.frGrauChefia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frGrauChefia.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frGrauChefia.Location = New System.Drawing.Point(168, 12)
		Me.frGrauChefia.Name = "frGrauChefia"
		Me.frGrauChefia.Size = New System.Drawing.Size(85, 41)
		Me.frGrauChefia.TabIndex = 22
		Me.frGrauChefia.TabStop = False
		Me.frGrauChefia.Text = "Grau Chefia"
		'
		'txGrauChefia
		'
		Me.txGrauChefia.Enabled = False
		Me.txGrauChefia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txGrauChefia.Location = New System.Drawing.Point(8, 16)
		Me.txGrauChefia.MaxLength = 4
		Me.txGrauChefia.Name = "txGrauChefia"
		Me.txGrauChefia.Size = New System.Drawing.Size(49, 20)
		Me.txGrauChefia.TabIndex = 24
		'
		'cmdPlist_002
		'
		Me.cmdPlist_002.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist_002.Location = New System.Drawing.Point(59, 15)
		Me.cmdPlist_002.Name = "cmdPlist_002"
		Me.cmdPlist_002.Picture = CType(resources.GetObject("cmdPlist_002.Picture"), System.Drawing.Image)
		Me.cmdPlist_002.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlist_002.TabIndex = 23
		Me.cmdPlist_002.Text = "..."
		Me.cmdPlist_002.UseVisualStyleBackColor = False
		'
		'cbFilialLot
		'
		Me.cbFilialLot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbFilialLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFilialLot.Location = New System.Drawing.Point(8, 36)
		Me.cbFilialLot.Name = "cbFilialLot"
		Me.cbFilialLot.Size = New System.Drawing.Size(73, 21)
		Me.cbFilialLot.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbFilialLot.TabIndex = 16
		'
		'txCodLotacao
		'
		Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodLotacao.Location = New System.Drawing.Point(8, 80)
		Me.txCodLotacao.MaxLength = 17
		Me.txCodLotacao.Name = "txCodLotacao"
		Me.txCodLotacao.Size = New System.Drawing.Size(117, 20)
		Me.txCodLotacao.TabIndex = 12
		'
		'cmdPlist_001
		'
		Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist_001.Location = New System.Drawing.Point(128, 79)
		Me.cmdPlist_001.Name = "cmdPlist_001"
		Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
		Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlist_001.TabIndex = 11
		Me.cmdPlist_001.Text = "..."
		Me.cmdPlist_001.UseVisualStyleBackColor = False
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(6, 20)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(84, 13)
		Me.Label3.TabIndex = 17
		Me.Label3.Text = "Filial da Lotação"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(7, 64)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(86, 13)
		Me.Label1.TabIndex = 14
		Me.Label1.Text = "Cód. da Lotação"
		'
		'lblLotac
		'
		Me.lblLotac.BackColor = System.Drawing.SystemColors.Control
		Me.lblLotac.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLotac.ForeColor = System.Drawing.Color.Blue
		Me.lblLotac.Location = New System.Drawing.Point(8, 108)
		Me.lblLotac.Name = "lblLotac"
		Me.lblLotac.Size = New System.Drawing.Size(245, 17)
		Me.lblLotac.TabIndex = 13
		'
		'frMatric
		'
		Me.frMatric.BackColor = System.Drawing.SystemColors.Control
		Me.frMatric.Controls.Add(Me.cbEmpresa)
		Me.frMatric.Controls.Add(Me.cbTpPess)
		Me.frMatric.Controls.Add(Me.cbFilial)
		Me.frMatric.Controls.Add(Me.cmdPlist_000)
		Me.frMatric.Controls.Add(Me.txMatric)
		Me.frMatric.Controls.Add(Me.Label7)
		Me.frMatric.Controls.Add(Me.Label6)
		Me.frMatric.Controls.Add(Me.Label5)
		Me.frMatric.Controls.Add(Me.lblNome)
		Me.frMatric.Controls.Add(Me.Label2)
		Me.frMatric.Enabled = False
		Me.frMatric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frMatric.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frMatric.Location = New System.Drawing.Point(344, 156)
		Me.frMatric.Name = "frMatric"
		Me.frMatric.Size = New System.Drawing.Size(261, 165)
		Me.frMatric.TabIndex = 1
		Me.frMatric.TabStop = False
		Me.frMatric.Text = "Colaborador Responsável"
		'
		'cbEmpresa
		'
		Me.cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbEmpresa.Location = New System.Drawing.Point(8, 36)
		Me.cbEmpresa.Name = "cbEmpresa"
		Me.cbEmpresa.Size = New System.Drawing.Size(245, 21)
		Me.cbEmpresa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbEmpresa.TabIndex = 33
		'
		'cbTpPess
		'
		Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbTpPess.Location = New System.Drawing.Point(92, 92)
		Me.cbTpPess.Name = "cbTpPess"
		Me.cbTpPess.Size = New System.Drawing.Size(161, 21)
		Me.cbTpPess.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbTpPess.TabIndex = 5
		'
		'cbFilial
		'
		Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFilial.Location = New System.Drawing.Point(92, 68)
		Me.cbFilial.Name = "cbFilial"
		Me.cbFilial.Size = New System.Drawing.Size(85, 21)
		Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbFilial.TabIndex = 4
		'
		'cmdPlist_000
		'
		Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist_000.Location = New System.Drawing.Point(184, 115)
		Me.cmdPlist_000.Name = "cmdPlist_000"
		Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
		Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlist_000.TabIndex = 3
		Me.cmdPlist_000.Text = "..."
		Me.cmdPlist_000.UseVisualStyleBackColor = False
		'
		'txMatric
		'
		Me.txMatric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMatric.Location = New System.Drawing.Point(92, 116)
		Me.txMatric.Name = "txMatric"
		Me.txMatric.Size = New System.Drawing.Size(89, 20)
		Me.txMatric.TabIndex = 2
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 20)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(48, 13)
		Me.Label7.TabIndex = 34
		Me.Label7.Text = "Empresa"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(9, 95)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(81, 13)
		Me.Label6.TabIndex = 9
		Me.Label6.Text = "Tipo de Pessoa"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(63, 71)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(27, 13)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "Filial"
		'
		'lblNome
		'
		Me.lblNome.BackColor = System.Drawing.SystemColors.Control
		Me.lblNome.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNome.ForeColor = System.Drawing.Color.Blue
		Me.lblNome.Location = New System.Drawing.Point(8, 140)
		Me.lblNome.Name = "lblNome"
		Me.lblNome.Size = New System.Drawing.Size(245, 17)
		Me.lblNome.TabIndex = 7
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(38, 119)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(52, 13)
		Me.Label2.TabIndex = 6
		Me.Label2.Text = "Matrícula"
		'
		'TVChefias
		'
		Me.TVChefias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TVChefias.Indent = 38
		Me.TVChefias.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
		Me.TVChefias.Location = New System.Drawing.Point(8, 92)
		Me.TVChefias.Name = "TVChefias"
		Me.TVChefias.ShowRootLines = False
		Me.TVChefias.Size = New System.Drawing.Size(321, 453)
		Me.TVChefias.TabIndex = 0
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(588, 92)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 29
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(615, 39)
		Me.CRTBAR1.TabIndex = 31
		'
		'lblStatus
		'
		Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
		Me.lblStatus.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStatus.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblStatus.Location = New System.Drawing.Point(348, 468)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.Size = New System.Drawing.Size(257, 21)
		Me.lblStatus.TabIndex = 32
		Me.lblStatus.Text = "Status"
		Me.ToolTip1.SetToolTip(Me.lblStatus, "Status do Modo de Operação")
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(348, 100)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(69, 13)
		Me.Label4.TabIndex = 20
		Me.Label4.Text = "Visualização:"
		'
		'f77Chefias
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(615, 556)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.picTitulo)
		Me.Controls.Add(Me.cmdSubordinados)
		Me.Controls.Add(Me.optVisualiza_001)
		Me.Controls.Add(Me.optVisualiza_000)
		Me.Controls.Add(Me.chkOrdem)
		Me.Controls.Add(Me.frLotac)
		Me.Controls.Add(Me.frMatric)
		Me.Controls.Add(Me.TVChefias)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.lblStatus)
		Me.Controls.Add(Me.Label4)
		Me.HelpContextID = 10106000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, -3)
		Me.MDIChild = True
		Me.Name = "f77Chefias"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Cadastros"
		CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picTitulo.ResumeLayout(False)
		Me.picTitulo.PerformLayout()
		Me.frLotac.ResumeLayout(False)
		Me.frLotac.PerformLayout()
		Me.frStatusChefia.ResumeLayout(False)
		Me.frGrauChefia.ResumeLayout(False)
		Me.frGrauChefia.PerformLayout()
		Me.frMatric.ResumeLayout(False)
		Me.frMatric.PerformLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
