<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadBranch
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
		AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_001, cmdPList_004})
		Me.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents fraBranch As VBLibrary.VB6Frame
	Public WithEvents cmdPList_001 As VBLibrary.VB6CommandButton
	Public WithEvents txEndRua As VBLibrary.VB6TextBox
	Public WithEvents txEndNumero As VBLibrary.VB6TextBox
	Public WithEvents txEndComplem As VBLibrary.VB6TextBox
	Public WithEvents txEndBairro As VBLibrary.VB6TextBox
	Public WithEvents txEndCidade As VBLibrary.VB6TextBox
	Public WithEvents txEndEstado As VBLibrary.VB6TextBox
	Public WithEvents txRamal As VBLibrary.VB6TextBox
	Public WithEvents txFax As VBLibrary.VB6TextBox
	Public WithEvents txTelefone As VBLibrary.VB6TextBox
	Public WithEvents txESCodTpLograd As VBLibrary.VB6TextBox
	Public WithEvents cmdPList_004 As VBLibrary.VB6CommandButton
	Public WithEvents txESDenTpLograd As VBLibrary.VB6TextBox
	Public WithEvents txDescricao As VBLibrary.VB6TextBox
	Public WithEvents txCodBranch As VBLibrary.VB6TextBox
	Public WithEvents chkHabilitado As VBLibrary.VB6CheckBox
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
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents grFilial As VBLibrary.VB6MSFlexGrid
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label20 As VBLibrary.VB6Label
	Public WithEvents Label17 As VBLibrary.VB6Label

	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadBranch))
		Me.PL1 = New CRPLst80.PL
		Me.fraBranch = New VBLibrary.VB6Frame
		Me.cmdPList_001 = New VBLibrary.VB6CommandButton
		Me.txEndRua = New VBLibrary.VB6TextBox
		Me.txEndNumero = New VBLibrary.VB6TextBox
		Me.txEndComplem = New VBLibrary.VB6TextBox
		Me.txEndBairro = New VBLibrary.VB6TextBox
		Me.txEndCidade = New VBLibrary.VB6TextBox
		Me.txEndEstado = New VBLibrary.VB6TextBox
		Me.txRamal = New VBLibrary.VB6TextBox
		Me.txFax = New VBLibrary.VB6TextBox
		Me.txTelefone = New VBLibrary.VB6TextBox
		Me.txESCodTpLograd = New VBLibrary.VB6TextBox
		Me.cmdPList_004 = New VBLibrary.VB6CommandButton
		Me.txESDenTpLograd = New VBLibrary.VB6TextBox
		Me.txDescricao = New VBLibrary.VB6TextBox
		Me.txCodBranch = New VBLibrary.VB6TextBox
		Me.chkHabilitado = New VBLibrary.VB6CheckBox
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
		Me.Label1 = New VBLibrary.VB6Label
		Me.Label3 = New VBLibrary.VB6Label
		Me.grFilial = New VBLibrary.VB6MSFlexGrid
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label20 = New VBLibrary.VB6Label
		Me.Label17 = New VBLibrary.VB6Label
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraBranch.SuspendLayout()
		CType(Me.grFilial, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(464, 472)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 0
		'
		'fraBranch
		'
		Me.fraBranch.BackColor = System.Drawing.SystemColors.Control
		Me.fraBranch.Controls.Add(Me.cmdPList_001)
		Me.fraBranch.Controls.Add(Me.txEndRua)
		Me.fraBranch.Controls.Add(Me.txEndNumero)
		Me.fraBranch.Controls.Add(Me.txEndComplem)
		Me.fraBranch.Controls.Add(Me.txEndBairro)
		Me.fraBranch.Controls.Add(Me.txEndCidade)
		Me.fraBranch.Controls.Add(Me.txEndEstado)
		Me.fraBranch.Controls.Add(Me.txRamal)
		Me.fraBranch.Controls.Add(Me.txFax)
		Me.fraBranch.Controls.Add(Me.txTelefone)
		Me.fraBranch.Controls.Add(Me.txESCodTpLograd)
		Me.fraBranch.Controls.Add(Me.cmdPList_004)
		Me.fraBranch.Controls.Add(Me.txESDenTpLograd)
		Me.fraBranch.Controls.Add(Me.txDescricao)
		Me.fraBranch.Controls.Add(Me.txCodBranch)
		Me.fraBranch.Controls.Add(Me.chkHabilitado)
		Me.fraBranch.Controls.Add(Me.txeEndCep)
		Me.fraBranch.Controls.Add(Me.Label6)
		Me.fraBranch.Controls.Add(Me.Label8)
		Me.fraBranch.Controls.Add(Me.Label2)
		Me.fraBranch.Controls.Add(Me.Label9)
		Me.fraBranch.Controls.Add(Me.Label10)
		Me.fraBranch.Controls.Add(Me.Label11)
		Me.fraBranch.Controls.Add(Me.Label12)
		Me.fraBranch.Controls.Add(Me.Label13)
		Me.fraBranch.Controls.Add(Me.Label14)
		Me.fraBranch.Controls.Add(Me.Label15)
		Me.fraBranch.Controls.Add(Me.Label1)
		Me.fraBranch.Controls.Add(Me.Label3)
		Me.fraBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraBranch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraBranch.Location = New System.Drawing.Point(8, 344)
		Me.fraBranch.Name = "fraBranch"
		Me.fraBranch.Size = New System.Drawing.Size(541, 185)
		Me.fraBranch.TabIndex = 5
		Me.fraBranch.TabStop = False
		'
		'cmdPList_001
		'
		Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPList_001.DisabledPicture = CType(resources.GetObject("cmdPList_001.DisabledPicture"), System.Drawing.Image)
		Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPList_001.Location = New System.Drawing.Point(392, 95)
		Me.cmdPList_001.Name = "cmdPList_001"
		Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPList_001.TabIndex = 23
		Me.cmdPList_001.Text = "..."
		Me.cmdPList_001.UseVisualStyleBackColor = False
		'
		'txEndRua
		'
		Me.txEndRua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndRua.Location = New System.Drawing.Point(219, 48)
		Me.txEndRua.MaxLength = 70
		Me.txEndRua.Name = "txEndRua"
		Me.txEndRua.Size = New System.Drawing.Size(311, 20)
		Me.txEndRua.TabIndex = 22
		Me.txEndRua.Text = " "
		'
		'txEndNumero
		'
		Me.txEndNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndNumero.Location = New System.Drawing.Point(68, 72)
		Me.txEndNumero.MaxLength = 20
		Me.txEndNumero.Name = "txEndNumero"
		Me.txEndNumero.Size = New System.Drawing.Size(63, 20)
		Me.txEndNumero.TabIndex = 21
		Me.txEndNumero.Text = " "
		'
		'txEndComplem
		'
		Me.txEndComplem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndComplem.Location = New System.Drawing.Point(177, 72)
		Me.txEndComplem.MaxLength = 30
		Me.txEndComplem.Name = "txEndComplem"
		Me.txEndComplem.Size = New System.Drawing.Size(83, 20)
		Me.txEndComplem.TabIndex = 20
		Me.txEndComplem.Text = " "
		'
		'txEndBairro
		'
		Me.txEndBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndBairro.Location = New System.Drawing.Point(304, 72)
		Me.txEndBairro.MaxLength = 70
		Me.txEndBairro.Name = "txEndBairro"
		Me.txEndBairro.Size = New System.Drawing.Size(226, 20)
		Me.txEndBairro.TabIndex = 19
		Me.txEndBairro.Text = " "
		'
		'txEndCidade
		'
		Me.txEndCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndCidade.Location = New System.Drawing.Point(68, 96)
		Me.txEndCidade.MaxLength = 70
		Me.txEndCidade.Name = "txEndCidade"
		Me.txEndCidade.Size = New System.Drawing.Size(233, 20)
		Me.txEndCidade.TabIndex = 18
		Me.txEndCidade.Text = " "
		'
		'txEndEstado
		'
		Me.txEndEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEndEstado.Location = New System.Drawing.Point(356, 96)
		Me.txEndEstado.MaxLength = 2
		Me.txEndEstado.Name = "txEndEstado"
		Me.txEndEstado.Size = New System.Drawing.Size(33, 20)
		Me.txEndEstado.TabIndex = 17
		Me.txEndEstado.Text = " "
		'
		'txRamal
		'
		Me.txRamal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txRamal.Location = New System.Drawing.Point(312, 120)
		Me.txRamal.MaxLength = 10
		Me.txRamal.Name = "txRamal"
		Me.txRamal.Size = New System.Drawing.Size(79, 20)
		Me.txRamal.TabIndex = 16
		Me.txRamal.Text = " "
		'
		'txFax
		'
		Me.txFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFax.Location = New System.Drawing.Point(68, 144)
		Me.txFax.MaxLength = 20
		Me.txFax.Name = "txFax"
		Me.txFax.Size = New System.Drawing.Size(185, 20)
		Me.txFax.TabIndex = 15
		'
		'txTelefone
		'
		Me.txTelefone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTelefone.Location = New System.Drawing.Point(68, 120)
		Me.txTelefone.MaxLength = 20
		Me.txTelefone.Name = "txTelefone"
		Me.txTelefone.Size = New System.Drawing.Size(185, 20)
		Me.txTelefone.TabIndex = 14
		'
		'txESCodTpLograd
		'
		Me.txESCodTpLograd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txESCodTpLograd.Location = New System.Drawing.Point(68, 48)
		Me.txESCodTpLograd.MaxLength = 2
		Me.txESCodTpLograd.Name = "txESCodTpLograd"
		Me.txESCodTpLograd.Size = New System.Drawing.Size(33, 20)
		Me.txESCodTpLograd.TabIndex = 13
		'
		'cmdPList_004
		'
		Me.cmdPList_004.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPList_004.DisabledPicture = CType(resources.GetObject("cmdPList_004.DisabledPicture"), System.Drawing.Image)
		Me.cmdPList_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPList_004.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPList_004.Location = New System.Drawing.Point(104, 47)
		Me.cmdPList_004.Name = "cmdPList_004"
		Me.cmdPList_004.Picture = CType(resources.GetObject("cmdPList_004.Picture"), System.Drawing.Image)
		Me.cmdPList_004.Size = New System.Drawing.Size(24, 22)
		Me.cmdPList_004.TabIndex = 12
		Me.cmdPList_004.Text = "..."
		Me.cmdPList_004.UseVisualStyleBackColor = False
		'
		'txESDenTpLograd
		'
		Me.txESDenTpLograd.Enabled = False
		Me.txESDenTpLograd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txESDenTpLograd.Location = New System.Drawing.Point(132, 48)
		Me.txESDenTpLograd.Name = "txESDenTpLograd"
		Me.txESDenTpLograd.Size = New System.Drawing.Size(83, 20)
		Me.txESDenTpLograd.TabIndex = 11
		'
		'txDescricao
		'
		Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDescricao.Location = New System.Drawing.Point(172, 24)
		Me.txDescricao.MaxLength = 70
		Me.txDescricao.Name = "txDescricao"
		Me.txDescricao.Size = New System.Drawing.Size(359, 20)
		Me.txDescricao.TabIndex = 8
		Me.txDescricao.Text = " "
		'
		'txCodBranch
		'
		Me.txCodBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodBranch.Location = New System.Drawing.Point(68, 24)
		Me.txCodBranch.MaxLength = 4
		Me.txCodBranch.Multiline = True
		Me.txCodBranch.Name = "txCodBranch"
		Me.txCodBranch.Size = New System.Drawing.Size(53, 19)
		Me.txCodBranch.TabIndex = 7
		Me.txCodBranch.Text = " "
		Me.txCodBranch.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'chkHabilitado
		'
		Me.chkHabilitado.BackColor = System.Drawing.SystemColors.Control
		Me.chkHabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHabilitado.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHabilitado.Location = New System.Drawing.Point(312, 144)
		Me.chkHabilitado.Name = "chkHabilitado"
		Me.chkHabilitado.Size = New System.Drawing.Size(161, 21)
		Me.chkHabilitado.TabIndex = 6
		Me.chkHabilitado.Text = "Desabilitada"
		Me.chkHabilitado.UseVisualStyleBackColor = False
		'
		'txeEndCep
		'
		Me.txeEndCep.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeEndCep.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeEndCep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeEndCep.HidePromptOnLeave = True
		Me.txeEndCep.Location = New System.Drawing.Point(453, 96)
		Me.txeEndCep.Mask = "#####-###"
		Me.txeEndCep.Name = "txeEndCep"
		Me.txeEndCep.ResetOnPrompt = False
		Me.txeEndCep.ResetOnSpace = False
		Me.txeEndCep.Size = New System.Drawing.Size(77, 20)
		Me.txeEndCep.TabIndex = 24
		Me.txeEndCep.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 48)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(61, 13)
		Me.Label6.TabIndex = 34
		Me.Label6.Text = "Logradouro"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(8, 72)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(44, 13)
		Me.Label8.TabIndex = 33
		Me.Label8.Text = "Número"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(136, 75)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(39, 13)
		Me.Label2.TabIndex = 32
		Me.Label2.Text = "Compl."
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(268, 75)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(34, 13)
		Me.Label9.TabIndex = 31
		Me.Label9.Text = "Bairro"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(8, 96)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(40, 13)
		Me.Label10.TabIndex = 30
		Me.Label10.Text = "Cidade"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(314, 99)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(40, 13)
		Me.Label11.TabIndex = 29
		Me.Label11.Text = "Estado"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(425, 99)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(26, 13)
		Me.Label12.TabIndex = 28
		Me.Label12.Text = "Cep"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(8, 120)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(49, 13)
		Me.Label13.TabIndex = 27
		Me.Label13.Text = "Telefone"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(268, 120)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(37, 13)
		Me.Label14.TabIndex = 26
		Me.Label14.Text = "Ramal"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(8, 144)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(24, 13)
		Me.Label15.TabIndex = 25
		Me.Label15.Text = "Fax"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(44, 13)
		Me.Label1.TabIndex = 10
		Me.Label1.Text = "Número"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(135, 27)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(35, 13)
		Me.Label3.TabIndex = 9
		Me.Label3.Text = "Nome"
		'
		'grFilial
		'
		Me.grFilial.AllowBigSelection = False
		Me.grFilial.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
		Me.grFilial.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.grFilial.BackColorBkg = System.Drawing.Color.Empty
		Me.grFilial.BackColorFixed = System.Drawing.Color.Empty
		Me.grFilial.BackColorSel = System.Drawing.Color.Empty
		Me.grFilial.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.grFilial.Cols = 3
		Me.grFilial.FixedCols = 0
		Me.grFilial.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
		Me.grFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grFilial.ForeColorFixed = System.Drawing.Color.Empty
		Me.grFilial.ForeColorSel = System.Drawing.Color.Red
		Me.grFilial.FormatString = Nothing
		Me.grFilial.GridColor = System.Drawing.Color.Empty
		Me.grFilial.GridColorFixed = System.Drawing.Color.Empty
		Me.grFilial.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grFilial.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grFilial.GridLineWidth = CType(0, Short)
		Me.grFilial.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
		Me.grFilial.Location = New System.Drawing.Point(8, 92)
		Me.grFilial.Name = "grFilial"
		Me.grFilial.Redraw = False
		Me.grFilial.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
		Me.grFilial.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
		Me.grFilial.Size = New System.Drawing.Size(541, 249)
		Me.grFilial.TabIndex = 4
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label20)
		Me.Picture1.Controls.Add(Me.Label17)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(556, 49)
		Me.Picture1.TabIndex = 1
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(8, 4)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(119, 13)
		Me.Label20.TabIndex = 3
		Me.Label20.Text = "Cadastro de Branch"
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
		Me.Label17.Size = New System.Drawing.Size(162, 13)
		Me.Label17.TabIndex = 2
		Me.Label17.Text = "Cadastro de Branch da empresa."
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(556, 39)
		Me.CRTBAR1.TabIndex = 0
		'
		'f77CadBranch
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(556, 536)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.fraBranch)
		Me.Controls.Add(Me.grFilial)
		Me.HelpContextID = 10104100
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(54, 73)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.Name = "f77CadBranch"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "1104000"
		Me.Text = "Cadastros"
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraBranch.ResumeLayout(False)
		Me.fraBranch.PerformLayout()
		CType(Me.grFilial, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
