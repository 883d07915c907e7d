<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77LotacaoCadastro
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
		AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPlist = New Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6CommandButton)(New Global.VBLibrary.VB6CommandButton() {cmdPlist_001, cmdPlist_000})
		optTipo = New Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6OptionButton)(New Global.VBLibrary.VB6OptionButton() {optTipo_001, optTipo_000})
		Me.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Public cmdPlist As Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6CommandButton)
    Public optTipo As Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6OptionButton)
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77LotacaoCadastro))
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New Global.VBLibrary.VB6PictureBox()
        Me.Label4 = New Global.VBLibrary.VB6Label()
        Me.Label9 = New Global.VBLibrary.VB6Label()
        Me.chkLotAtivas = New Global.VBLibrary.VB6CheckBox()
        Me.chkOrdenaPeloPai = New Global.VBLibrary.VB6CheckBox()
        Me.SSTab1 = New Global.VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.cmdVcCCustoAlt = New Global.VBLibrary.VB6CommandButton()
        Me.cmdCst86MetasLotacao = New Global.VBLibrary.VB6CommandButton()
        Me.cmdVincTime = New Global.VBLibrary.VB6CommandButton()
        Me.cmdVincMDO = New Global.VBLibrary.VB6CommandButton()
        Me.cmdVcCCusto = New Global.VBLibrary.VB6CommandButton()
        Me.frEdicao = New Global.VBLibrary.VB6Frame()
        Me.txCodLotacaoMega = New Global.VBLibrary.VB6TextBox()
        Me.txCodLotacaoReduzido = New Global.VBLibrary.VB6TextBox()
        Me.chkVincProjeto = New Global.VBLibrary.VB6CheckBox()
        Me.chkLotGemea = New Global.VBLibrary.VB6CheckBox()
        Me.cmdPlist_001 = New Global.VBLibrary.VB6CommandButton()
        Me.cmdPlist_000 = New Global.VBLibrary.VB6CommandButton()
        Me.txLotacaoPai = New Global.VBLibrary.VB6TextBox()
        Me.Frame1 = New Global.VBLibrary.VB6Frame()
        Me.optTipo_001 = New Global.VBLibrary.VB6OptionButton()
        Me.optTipo_000 = New Global.VBLibrary.VB6OptionButton()
        Me.chkDesabilitada = New Global.VBLibrary.VB6CheckBox()
        Me.txCodLotacao = New Global.VBLibrary.VB6MaskEdBox()
        Me.txDenominacao = New Global.VBLibrary.VB6TextBox()
        Me.txCodLotacaoGemea = New Global.VBLibrary.VB6MaskEdBox()
        Me.txeDataRegistro = New Global.VBLibrary.VB6MaskEdBox()
        Me.lblMega = New Global.VBLibrary.VB6Label()
        Me.Label14 = New Global.VBLibrary.VB6Label()
        Me.Label13 = New Global.VBLibrary.VB6Label()
        Me.Label11 = New Global.VBLibrary.VB6Label()
        Me.lblChave = New Global.VBLibrary.VB6Label()
        Me.Label10 = New Global.VBLibrary.VB6Label()
        Me.Label6 = New Global.VBLibrary.VB6Label()
        Me.Label7 = New Global.VBLibrary.VB6Label()
        Me.Label15 = New Global.VBLibrary.VB6Label()
        Me.grCot = New Global.VBLibrary.VB6MSFlexGrid()
        Me.grCotAux = New Global.VBLibrary.VB6MSFlexGrid()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.PL1 = New CRPLst80.PL()
        Me.Label8 = New Global.VBLibrary.VB6Label()
        Me.lblFormato = New Global.VBLibrary.VB6Label()
        Me.grEstrut = New Global.VBLibrary.VB6MSFlexGrid()
        Me.cmdEstrutHierarq = New Global.VBLibrary.VB6CommandButton()
        Me.frEdicaoEstrut = New Global.VBLibrary.VB6Frame()
        Me.txQtdePos = New Global.VBLibrary.VB6TextBox()
        Me.txPosInic = New Global.VBLibrary.VB6TextBox()
        Me.txDenom = New Global.VBLibrary.VB6TextBox()
        Me.txNroParam = New Global.VBLibrary.VB6TextBox()
        Me.Label12 = New Global.VBLibrary.VB6Label()
        Me.Label5 = New Global.VBLibrary.VB6Label()
        Me.Label3 = New Global.VBLibrary.VB6Label()
        Me.Label2 = New Global.VBLibrary.VB6Label()
        Me.Label1 = New Global.VBLibrary.VB6Label()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grCotAux, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grEstrut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicaoEstrut.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = 1
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Margin = New System.Windows.Forms.Padding(4)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(799, 39)
        Me.CRTBAR1.TabIndex = 6
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = Global.VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Controls.Add(Me.Label9)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(799, 49)
        Me.Picture1.TabIndex = 45
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Cadastro de Lotações"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(40, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(391, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Lotações da Empresa e estrutura do código, que pode ser simples ou hierárquica."
        '
        'chkLotAtivas
        '
        Me.chkLotAtivas.BackColor = System.Drawing.SystemColors.Control
        Me.chkLotAtivas.Checked = True
        Me.chkLotAtivas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLotAtivas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLotAtivas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLotAtivas.Location = New System.Drawing.Point(7, 87)
        Me.chkLotAtivas.Name = "chkLotAtivas"
        Me.chkLotAtivas.Size = New System.Drawing.Size(201, 17)
        Me.chkLotAtivas.TabIndex = 49
        Me.chkLotAtivas.Text = "Exibe somente lotações ativas"
        Me.chkLotAtivas.UseVisualStyleBackColor = False
        '
        'chkOrdenaPeloPai
        '
        Me.chkOrdenaPeloPai.BackColor = System.Drawing.SystemColors.Control
        Me.chkOrdenaPeloPai.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOrdenaPeloPai.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOrdenaPeloPai.Location = New System.Drawing.Point(463, 87)
        Me.chkOrdenaPeloPai.Name = "chkOrdenaPeloPai"
        Me.chkOrdenaPeloPai.Size = New System.Drawing.Size(129, 17)
        Me.chkOrdenaPeloPai.TabIndex = 48
        Me.chkOrdenaPeloPai.Text = "Ordena pelo nodo pai"
        Me.chkOrdenaPeloPai.UseVisualStyleBackColor = False
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(7, 107)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(788, 461)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 47
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdVcCCustoAlt)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdCst86MetasLotacao)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdVincTime)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdVincMDO)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdVcCCusto)
        Me.SSTab1_TabPage0.Controls.Add(Me.frEdicao)
        Me.SSTab1_TabPage0.Controls.Add(Me.grCot)
        Me.SSTab1_TabPage0.Controls.Add(Me.grCotAux)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(780, 433)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Lotações"
        '
        'cmdVcCCustoAlt
        '
        Me.cmdVcCCustoAlt.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVcCCustoAlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVcCCustoAlt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVcCCustoAlt.HelpContextID = 805100
        Me.cmdVcCCustoAlt.Location = New System.Drawing.Point(8, 408)
        Me.cmdVcCCustoAlt.Name = "cmdVcCCustoAlt"
        Me.cmdVcCCustoAlt.Size = New System.Drawing.Size(213, 22)
        Me.cmdVcCCustoAlt.TabIndex = 52
        Me.cmdVcCCustoAlt.Text = "Vinculação Centros de Custo Alternativos"
        Me.cmdVcCCustoAlt.UseVisualStyleBackColor = False
        Me.cmdVcCCustoAlt.Visible = False
        '
        'cmdCst86MetasLotacao
        '
        Me.cmdCst86MetasLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCst86MetasLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCst86MetasLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCst86MetasLotacao.Location = New System.Drawing.Point(160, 409)
        Me.cmdCst86MetasLotacao.Name = "cmdCst86MetasLotacao"
        Me.cmdCst86MetasLotacao.Size = New System.Drawing.Size(121, 21)
        Me.cmdCst86MetasLotacao.TabIndex = 48
        Me.cmdCst86MetasLotacao.Text = "&Metas da Lotação"
        Me.cmdCst86MetasLotacao.UseVisualStyleBackColor = False
        Me.cmdCst86MetasLotacao.Visible = False
        '
        'cmdVincTime
        '
        Me.cmdVincTime.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVincTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVincTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVincTime.HelpContextID = 805100
        Me.cmdVincTime.Location = New System.Drawing.Point(292, 408)
        Me.cmdVincTime.Name = "cmdVincTime"
        Me.cmdVincTime.Size = New System.Drawing.Size(149, 22)
        Me.cmdVincTime.TabIndex = 47
        Me.cmdVincTime.Text = "Vinculação Time"
        Me.cmdVincTime.UseVisualStyleBackColor = False
        '
        'cmdVincMDO
        '
        Me.cmdVincMDO.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVincMDO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVincMDO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVincMDO.HelpContextID = 805100
        Me.cmdVincMDO.Location = New System.Drawing.Point(444, 408)
        Me.cmdVincMDO.Name = "cmdVincMDO"
        Me.cmdVincMDO.Size = New System.Drawing.Size(149, 22)
        Me.cmdVincMDO.TabIndex = 41
        Me.cmdVincMDO.Text = "Vinculação Mão de Obra"
        Me.cmdVincMDO.UseVisualStyleBackColor = False
        '
        'cmdVcCCusto
        '
        Me.cmdVcCCusto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVcCCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVcCCusto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVcCCusto.HelpContextID = 805100
        Me.cmdVcCCusto.Location = New System.Drawing.Point(596, 408)
        Me.cmdVcCCusto.Name = "cmdVcCCusto"
        Me.cmdVcCCusto.Size = New System.Drawing.Size(169, 22)
        Me.cmdVcCCusto.TabIndex = 38
        Me.cmdVcCCusto.Text = "Vinculação Centros de Custo"
        Me.cmdVcCCusto.UseVisualStyleBackColor = False
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txCodLotacaoMega)
        Me.frEdicao.Controls.Add(Me.txCodLotacaoReduzido)
        Me.frEdicao.Controls.Add(Me.chkVincProjeto)
        Me.frEdicao.Controls.Add(Me.chkLotGemea)
        Me.frEdicao.Controls.Add(Me.cmdPlist_001)
        Me.frEdicao.Controls.Add(Me.cmdPlist_000)
        Me.frEdicao.Controls.Add(Me.txLotacaoPai)
        Me.frEdicao.Controls.Add(Me.Frame1)
        Me.frEdicao.Controls.Add(Me.chkDesabilitada)
        Me.frEdicao.Controls.Add(Me.txCodLotacao)
        Me.frEdicao.Controls.Add(Me.txDenominacao)
        Me.frEdicao.Controls.Add(Me.txCodLotacaoGemea)
        Me.frEdicao.Controls.Add(Me.txeDataRegistro)
        Me.frEdicao.Controls.Add(Me.lblMega)
        Me.frEdicao.Controls.Add(Me.Label14)
        Me.frEdicao.Controls.Add(Me.Label13)
        Me.frEdicao.Controls.Add(Me.Label11)
        Me.frEdicao.Controls.Add(Me.lblChave)
        Me.frEdicao.Controls.Add(Me.Label10)
        Me.frEdicao.Controls.Add(Me.Label6)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Controls.Add(Me.Label15)
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(164, 96)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(469, 268)
        Me.frEdicao.TabIndex = 16
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        Me.frEdicao.Visible = False
        '
        'txCodLotacaoMega
        '
        Me.txCodLotacaoMega.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacaoMega.Location = New System.Drawing.Point(308, 137)
        Me.txCodLotacaoMega.MaxLength = 17
        Me.txCodLotacaoMega.Name = "txCodLotacaoMega"
        Me.txCodLotacaoMega.Size = New System.Drawing.Size(149, 20)
        Me.txCodLotacaoMega.TabIndex = 11
        Me.txCodLotacaoMega.Visible = False
        '
        'txCodLotacaoReduzido
        '
        Me.txCodLotacaoReduzido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacaoReduzido.Location = New System.Drawing.Point(308, 175)
        Me.txCodLotacaoReduzido.MaxLength = 12
        Me.txCodLotacaoReduzido.Name = "txCodLotacaoReduzido"
        Me.txCodLotacaoReduzido.Size = New System.Drawing.Size(149, 20)
        Me.txCodLotacaoReduzido.TabIndex = 50
        Me.txCodLotacaoReduzido.Visible = False
        '
        'chkVincProjeto
        '
        Me.chkVincProjeto.BackColor = System.Drawing.SystemColors.Control
        Me.chkVincProjeto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVincProjeto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVincProjeto.Location = New System.Drawing.Point(232, 101)
        Me.chkVincProjeto.Name = "chkVincProjeto"
        Me.chkVincProjeto.Size = New System.Drawing.Size(197, 17)
        Me.chkVincProjeto.TabIndex = 8
        Me.chkVincProjeto.Text = "Lotação Vinculada à Projeto"
        Me.ToolTip1.SetToolTip(Me.chkVincProjeto, "O assinalamento desta opção indica que a lotação é vinculada a projetos, ou seja, " &
                "todo os colaboradores desta lotação devem estar vinculados a projetos.")
        Me.chkVincProjeto.UseVisualStyleBackColor = False
        '
        'chkLotGemea
        '
        Me.chkLotGemea.BackColor = System.Drawing.SystemColors.Control
        Me.chkLotGemea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLotGemea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLotGemea.Location = New System.Drawing.Point(12, 176)
        Me.chkLotGemea.Name = "chkLotGemea"
        Me.chkLotGemea.Size = New System.Drawing.Size(284, 17)
        Me.chkLotGemea.TabIndex = 12
        Me.chkLotGemea.Text = "Habilita Lotação Gêmea (Veja Observação Abaixo)"
        Me.chkLotGemea.UseVisualStyleBackColor = False
        '
        'cmdPlist_001
        '
        Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_001.Enabled = False
        Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_001.Location = New System.Drawing.Point(346, 31)
        Me.cmdPlist_001.Name = "cmdPlist_001"
        Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_001.TabIndex = 2
        Me.cmdPlist_001.Text = "..."
        Me.cmdPlist_001.UseVisualStyleBackColor = False
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(276, 136)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_000.TabIndex = 10
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'txLotacaoPai
        '
        Me.txLotacaoPai.Enabled = False
        Me.txLotacaoPai.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotacaoPai.Location = New System.Drawing.Point(124, 137)
        Me.txLotacaoPai.Name = "txLotacaoPai"
        Me.txLotacaoPai.Size = New System.Drawing.Size(149, 20)
        Me.txLotacaoPai.TabIndex = 9
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optTipo_001)
        Me.Frame1.Controls.Add(Me.optTipo_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 96)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(101, 65)
        Me.Frame1.TabIndex = 35
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Tipo de Lotação"
        '
        'optTipo_001
        '
        Me.optTipo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optTipo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipo_001.Location = New System.Drawing.Point(12, 40)
        Me.optTipo_001.Name = "optTipo_001"
        Me.optTipo_001.Size = New System.Drawing.Size(69, 17)
        Me.optTipo_001.TabIndex = 6
        Me.optTipo_001.TabStop = True
        Me.optTipo_001.Text = "&Sintética"
        Me.optTipo_001.UseVisualStyleBackColor = False
        '
        'optTipo_000
        '
        Me.optTipo_000.BackColor = System.Drawing.SystemColors.Control
        Me.optTipo_000.Checked = True
        Me.optTipo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipo_000.Location = New System.Drawing.Point(12, 20)
        Me.optTipo_000.Name = "optTipo_000"
        Me.optTipo_000.Size = New System.Drawing.Size(69, 17)
        Me.optTipo_000.TabIndex = 5
        Me.optTipo_000.TabStop = True
        Me.optTipo_000.Text = "&Analítica"
        Me.optTipo_000.UseVisualStyleBackColor = False
        '
        'chkDesabilitada
        '
        Me.chkDesabilitada.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesabilitada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesabilitada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesabilitada.Location = New System.Drawing.Point(124, 101)
        Me.chkDesabilitada.Name = "chkDesabilitada"
        Me.chkDesabilitada.Size = New System.Drawing.Size(85, 17)
        Me.chkDesabilitada.TabIndex = 7
        Me.chkDesabilitada.Text = "Desabilitada"
        Me.chkDesabilitada.UseVisualStyleBackColor = False
        '
        'txCodLotacao
        '
        Me.txCodLotacao.ClipMode = Global.VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txCodLotacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacao.HidePromptOnLeave = True
        Me.txCodLotacao.Location = New System.Drawing.Point(12, 32)
        Me.txCodLotacao.Name = "txCodLotacao"
        Me.txCodLotacao.ResetOnPrompt = False
        Me.txCodLotacao.ResetOnSpace = False
        Me.txCodLotacao.Size = New System.Drawing.Size(149, 20)
        Me.txCodLotacao.TabIndex = 0
        Me.txCodLotacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txDenominacao
        '
        Me.txDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenominacao.Location = New System.Drawing.Point(12, 72)
        Me.txDenominacao.MaxLength = 70
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.Size = New System.Drawing.Size(445, 20)
        Me.txDenominacao.TabIndex = 4
        '
        'txCodLotacaoGemea
        '
        Me.txCodLotacaoGemea.Enabled = False
        Me.txCodLotacaoGemea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacaoGemea.HidePromptOnLeave = True
        Me.txCodLotacaoGemea.Location = New System.Drawing.Point(194, 32)
        Me.txCodLotacaoGemea.Name = "txCodLotacaoGemea"
        Me.txCodLotacaoGemea.ResetOnPrompt = False
        Me.txCodLotacaoGemea.ResetOnSpace = False
        Me.txCodLotacaoGemea.Size = New System.Drawing.Size(149, 20)
        Me.txCodLotacaoGemea.TabIndex = 1
        Me.txCodLotacaoGemea.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDataRegistro
        '
        Me.txeDataRegistro.AllowPromptAsInput = False
        Me.txeDataRegistro.Enabled = False
        Me.txeDataRegistro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataRegistro.HidePromptOnLeave = True
        Me.txeDataRegistro.Location = New System.Drawing.Point(376, 32)
        Me.txeDataRegistro.Mask = "##/##/####"
        Me.txeDataRegistro.Name = "txeDataRegistro"
        Me.txeDataRegistro.ResetOnPrompt = False
        Me.txeDataRegistro.ResetOnSpace = False
        Me.txeDataRegistro.Size = New System.Drawing.Size(81, 20)
        Me.txeDataRegistro.TabIndex = 3
        Me.txeDataRegistro.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblMega
        '
        Me.lblMega.AutoSize = True
        Me.lblMega.BackColor = System.Drawing.SystemColors.Control
        Me.lblMega.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMega.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMega.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMega.Location = New System.Drawing.Point(305, 121)
        Me.lblMega.Name = "lblMega"
        Me.lblMega.Size = New System.Drawing.Size(76, 13)
        Me.lblMega.TabIndex = 51
        Me.lblMega.Text = "Lotação Mega"
        Me.lblMega.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(373, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 45
        Me.Label14.Text = "Data Registro"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(8, 196)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(453, 69)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = resources.GetString("Label13.Text")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(191, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Lotação Gêmea"
        '
        'lblChave
        '
        Me.lblChave.BackColor = System.Drawing.SystemColors.Control
        Me.lblChave.BorderStyle = Global.VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblChave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChave.ForeColor = System.Drawing.Color.Blue
        Me.lblChave.Location = New System.Drawing.Point(12, 200)
        Me.lblChave.Name = "lblChave"
        Me.lblChave.Size = New System.Drawing.Size(445, 21)
        Me.lblChave.TabIndex = 37
        Me.lblChave.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(121, 121)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Nodo Pai"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Código"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Denominação"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(305, 159)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(145, 13)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "Código de Lotação Reduzido"
        Me.Label15.Visible = False
        '
        'grCot
        '
        Me.grCot.AllowBigSelection = False
        Me.grCot.AllowUserResizing = Global.VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grCot.Appearance = Global.VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grCot.BackColorBkg = System.Drawing.Color.Empty
        Me.grCot.BackColorFixed = System.Drawing.Color.Empty
        Me.grCot.BackColorSel = System.Drawing.Color.Empty
        Me.grCot.BorderStyle = Global.VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grCot.FixedCols = 0
        Me.grCot.FocusRect = Global.VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grCot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grCot.ForeColorFixed = System.Drawing.Color.Empty
        Me.grCot.ForeColorSel = System.Drawing.Color.Red
        Me.grCot.FormatString = Nothing
        Me.grCot.GridColor = System.Drawing.Color.Empty
        Me.grCot.GridColorFixed = System.Drawing.Color.Empty
        Me.grCot.GridLines = Global.VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCot.GridLinesFixed = Global.VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCot.GridLineWidth = CType(0, Short)
        Me.grCot.HighLight = Global.VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grCot.Location = New System.Drawing.Point(8, 4)
        Me.grCot.Name = "grCot"
        Me.grCot.Redraw = False
        Me.grCot.Size = New System.Drawing.Size(767, 397)
        Me.grCot.TabIndex = 15
        '
        'grCotAux
        '
        Me.grCotAux.AllowBigSelection = False
        Me.grCotAux.AllowUserResizing = Global.VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grCotAux.Appearance = Global.VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grCotAux.BackColorBkg = System.Drawing.Color.Empty
        Me.grCotAux.BackColorFixed = System.Drawing.Color.Empty
        Me.grCotAux.BackColorSel = System.Drawing.Color.Empty
        Me.grCotAux.BorderStyle = Global.VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grCotAux.FixedCols = 0
        Me.grCotAux.FocusRect = Global.VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grCotAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grCotAux.ForeColorFixed = System.Drawing.Color.Empty
        Me.grCotAux.ForeColorSel = System.Drawing.Color.Red
        Me.grCotAux.FormatString = Nothing
        Me.grCotAux.GridColor = System.Drawing.Color.Empty
        Me.grCotAux.GridColorFixed = System.Drawing.Color.Empty
        Me.grCotAux.GridLines = Global.VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCotAux.GridLinesFixed = Global.VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCotAux.GridLineWidth = CType(0, Short)
        Me.grCotAux.HighLight = Global.VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grCotAux.Location = New System.Drawing.Point(8, 4)
        Me.grCotAux.Name = "grCotAux"
        Me.grCotAux.Redraw = False
        Me.grCotAux.Size = New System.Drawing.Size(767, 397)
        Me.grCotAux.TabIndex = 44
        Me.grCotAux.Visible = False
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.PL1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label8)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblFormato)
        Me.SSTab1_TabPage1.Controls.Add(Me.grEstrut)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdEstrutHierarq)
        Me.SSTab1_TabPage1.Controls.Add(Me.frEdicaoEstrut)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(780, 433)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Estrutura do Código"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(375, 205)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 32
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 404)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Formato do Código"
        '
        'lblFormato
        '
        Me.lblFormato.BackColor = System.Drawing.SystemColors.Control
        Me.lblFormato.BorderStyle = Global.VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblFormato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormato.ForeColor = System.Drawing.Color.Blue
        Me.lblFormato.Location = New System.Drawing.Point(116, 404)
        Me.lblFormato.Name = "lblFormato"
        Me.lblFormato.Size = New System.Drawing.Size(165, 17)
        Me.lblFormato.TabIndex = 31
        '
        'grEstrut
        '
        Me.grEstrut.AllowBigSelection = False
        Me.grEstrut.AllowUserResizing = Global.VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grEstrut.Appearance = Global.VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grEstrut.BackColor = System.Drawing.Color.White
        Me.grEstrut.BackColorBkg = System.Drawing.Color.Empty
        Me.grEstrut.BackColorFixed = System.Drawing.Color.Empty
        Me.grEstrut.BackColorSel = System.Drawing.Color.Empty
        Me.grEstrut.BorderStyle = Global.VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grEstrut.FixedCols = 0
        Me.grEstrut.FocusRect = Global.VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grEstrut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grEstrut.ForeColorFixed = System.Drawing.Color.Empty
        Me.grEstrut.ForeColorSel = System.Drawing.Color.Red
        Me.grEstrut.FormatString = Nothing
        Me.grEstrut.GridColor = System.Drawing.Color.Empty
        Me.grEstrut.GridColorFixed = System.Drawing.Color.Empty
        Me.grEstrut.GridLines = Global.VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEstrut.GridLinesFixed = Global.VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEstrut.GridLineWidth = CType(0, Short)
        Me.grEstrut.HighLight = Global.VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grEstrut.Location = New System.Drawing.Point(12, 12)
        Me.grEstrut.Name = "grEstrut"
        Me.grEstrut.Redraw = False
        Me.grEstrut.ScrollBars = Global.VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grEstrut.SelectionMode = Global.VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grEstrut.Size = New System.Drawing.Size(761, 229)
        Me.grEstrut.TabIndex = 20
        '
        'cmdEstrutHierarq
        '
        Me.cmdEstrutHierarq.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEstrutHierarq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEstrutHierarq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEstrutHierarq.HelpContextID = 805100
        Me.cmdEstrutHierarq.Location = New System.Drawing.Point(516, 404)
        Me.cmdEstrutHierarq.Name = "cmdEstrutHierarq"
        Me.cmdEstrutHierarq.Size = New System.Drawing.Size(149, 22)
        Me.cmdEstrutHierarq.TabIndex = 19
        Me.cmdEstrutHierarq.Text = "Estruturação Hierárquica"
        Me.cmdEstrutHierarq.UseVisualStyleBackColor = False
        '
        'frEdicaoEstrut
        '
        Me.frEdicaoEstrut.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicaoEstrut.Controls.Add(Me.txQtdePos)
        Me.frEdicaoEstrut.Controls.Add(Me.txPosInic)
        Me.frEdicaoEstrut.Controls.Add(Me.txDenom)
        Me.frEdicaoEstrut.Controls.Add(Me.txNroParam)
        Me.frEdicaoEstrut.Controls.Add(Me.Label12)
        Me.frEdicaoEstrut.Controls.Add(Me.Label5)
        Me.frEdicaoEstrut.Controls.Add(Me.Label3)
        Me.frEdicaoEstrut.Controls.Add(Me.Label2)
        Me.frEdicaoEstrut.Controls.Add(Me.Label1)
        Me.frEdicaoEstrut.Enabled = False
        Me.frEdicaoEstrut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicaoEstrut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicaoEstrut.Location = New System.Drawing.Point(12, 244)
        Me.frEdicaoEstrut.Name = "frEdicaoEstrut"
        Me.frEdicaoEstrut.Size = New System.Drawing.Size(761, 145)
        Me.frEdicaoEstrut.TabIndex = 21
        Me.frEdicaoEstrut.TabStop = False
        Me.frEdicaoEstrut.Text = "<>"
        '
        'txQtdePos
        '
        Me.txQtdePos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQtdePos.Location = New System.Drawing.Point(136, 80)
        Me.txQtdePos.Name = "txQtdePos"
        Me.txQtdePos.Size = New System.Drawing.Size(73, 20)
        Me.txQtdePos.TabIndex = 25
        '
        'txPosInic
        '
        Me.txPosInic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPosInic.Location = New System.Drawing.Point(136, 52)
        Me.txPosInic.Name = "txPosInic"
        Me.txPosInic.Size = New System.Drawing.Size(73, 20)
        Me.txPosInic.TabIndex = 24
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(136, 108)
        Me.txDenom.MaxLength = 30
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(493, 20)
        Me.txDenom.TabIndex = 23
        '
        'txNroParam
        '
        Me.txNroParam.Enabled = False
        Me.txNroParam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroParam.Location = New System.Drawing.Point(136, 24)
        Me.txNroParam.MaxLength = 4
        Me.txNroParam.Name = "txNroParam"
        Me.txNroParam.Size = New System.Drawing.Size(73, 20)
        Me.txNroParam.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(216, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(207, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Número máximo de segmentos (níveis): 12"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Quantidade de Posições"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(57, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Posiçao Inicial"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(77, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Segmento"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = Global.VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(58, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Denominação"
        '
        'f77LotacaoCadastro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = Global.VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(799, 573)
        Me.Controls.Add(Me.chkLotAtivas)
        Me.Controls.Add(Me.chkOrdenaPeloPai)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.HelpContextID = 10105000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(25, 68)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77LotacaoCadastro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1105000"
        Me.Text = "Cadastros"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grCotAux, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grEstrut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicaoEstrut.ResumeLayout(False)
        Me.frEdicaoEstrut.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As Global.VBLibrary.VB6PictureBox
    Public WithEvents Label4 As Global.VBLibrary.VB6Label
    Public WithEvents Label9 As Global.VBLibrary.VB6Label
    Public WithEvents chkLotAtivas As Global.VBLibrary.VB6CheckBox
    Public WithEvents chkOrdenaPeloPai As Global.VBLibrary.VB6CheckBox
    Public WithEvents SSTab1 As Global.VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmdVcCCustoAlt As Global.VBLibrary.VB6CommandButton
    Public WithEvents cmdCst86MetasLotacao As Global.VBLibrary.VB6CommandButton
    Public WithEvents cmdVincTime As Global.VBLibrary.VB6CommandButton
    Public WithEvents cmdVincMDO As Global.VBLibrary.VB6CommandButton
    Public WithEvents cmdVcCCusto As Global.VBLibrary.VB6CommandButton
    Public WithEvents frEdicao As Global.VBLibrary.VB6Frame
    Public WithEvents txCodLotacaoMega As Global.VBLibrary.VB6TextBox
    Public WithEvents txCodLotacaoReduzido As Global.VBLibrary.VB6TextBox
    Public WithEvents chkVincProjeto As Global.VBLibrary.VB6CheckBox
    Public WithEvents chkLotGemea As Global.VBLibrary.VB6CheckBox
    Public WithEvents cmdPlist_001 As Global.VBLibrary.VB6CommandButton
    Public WithEvents cmdPlist_000 As Global.VBLibrary.VB6CommandButton
    Public WithEvents txLotacaoPai As Global.VBLibrary.VB6TextBox
    Public WithEvents Frame1 As Global.VBLibrary.VB6Frame
    Public WithEvents optTipo_001 As Global.VBLibrary.VB6OptionButton
    Public WithEvents optTipo_000 As Global.VBLibrary.VB6OptionButton
    Public WithEvents chkDesabilitada As Global.VBLibrary.VB6CheckBox
    Public WithEvents txCodLotacao As Global.VBLibrary.VB6MaskEdBox
    Public WithEvents txDenominacao As Global.VBLibrary.VB6TextBox
    Public WithEvents txCodLotacaoGemea As Global.VBLibrary.VB6MaskEdBox
    Public WithEvents txeDataRegistro As Global.VBLibrary.VB6MaskEdBox
    Public WithEvents lblMega As Global.VBLibrary.VB6Label
    Public WithEvents Label15 As Global.VBLibrary.VB6Label
    Public WithEvents Label14 As Global.VBLibrary.VB6Label
    Public WithEvents Label13 As Global.VBLibrary.VB6Label
    Public WithEvents Label11 As Global.VBLibrary.VB6Label
    Public WithEvents lblChave As Global.VBLibrary.VB6Label
    Public WithEvents Label10 As Global.VBLibrary.VB6Label
    Public WithEvents Label6 As Global.VBLibrary.VB6Label
    Public WithEvents Label7 As Global.VBLibrary.VB6Label
    Public WithEvents grCot As Global.VBLibrary.VB6MSFlexGrid
    Public WithEvents grCotAux As Global.VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label8 As Global.VBLibrary.VB6Label
    Public WithEvents lblFormato As Global.VBLibrary.VB6Label
    Public WithEvents grEstrut As Global.VBLibrary.VB6MSFlexGrid
    Public WithEvents cmdEstrutHierarq As Global.VBLibrary.VB6CommandButton
    Public WithEvents frEdicaoEstrut As Global.VBLibrary.VB6Frame
    Public WithEvents txQtdePos As Global.VBLibrary.VB6TextBox
    Public WithEvents txPosInic As Global.VBLibrary.VB6TextBox
    Public WithEvents txDenom As Global.VBLibrary.VB6TextBox
    Public WithEvents txNroParam As Global.VBLibrary.VB6TextBox
    Public WithEvents Label12 As Global.VBLibrary.VB6Label
    Public WithEvents Label5 As Global.VBLibrary.VB6Label
    Public WithEvents Label3 As Global.VBLibrary.VB6Label
    Public WithEvents Label2 As Global.VBLibrary.VB6Label
    Public WithEvents Label1 As Global.VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
#End Region
End Class
