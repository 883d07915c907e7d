<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class f77Empresas
    Inherits VBLibrary.VB6Form
#Region "Código gerado pelo Windows Form Designer"

    'O Form substitui o método Dispose da classe base para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents cmdFiliais As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture2 As VBLibrary.VB6PictureBox
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmdAlteraChave As VBLibrary.VB6CommandButton
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents chkSuprimir As VBLibrary.VB6CheckBox
    Public WithEvents chkHolding As VBLibrary.VB6CheckBox
    Public WithEvents frHolding As VBLibrary.VB6Frame
    Public WithEvents txtHolding As VBLibrary.VB6TextBox
    Public WithEvents txtNomeHolding As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_000 As VBLibrary.VB6CommandButton
    Public WithEvents cbTpEmp As VBLibrary.VB6ComboBox
    Public WithEvents txtNmFant As VBLibrary.VB6TextBox
    Public WithEvents txtRzSoc As VBLibrary.VB6TextBox
    Public WithEvents txtCodEmp As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents lblExibir As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents txChaveAtivacao As VBLibrary.VB6TextBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdIncluiLogo As VBLibrary.VB6CommandButton
    Public WithEvents picLogo As VBLibrary.VB6PictureBox
    Public WithEvents CD1_old As VBLibrary.VB6CommonDialog
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents frTransporte As VBLibrary.VB6Frame
    Public WithEvents cmdTransporte As VBLibrary.VB6CommandButton
    Public WithEvents txEmpresaOrigem As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_003 As VBLibrary.VB6CommandButton
    Public WithEvents Label22 As VBLibrary.VB6Label
    Public WithEvents Label24 As VBLibrary.VB6Label
    Public WithEvents lblEmpresaOrigem As VBLibrary.VB6Label
    Public WithEvents grEmp As VBLibrary.VB6MSFlexGrid
    Public WithEvents frmChave As VBLibrary.VB6Frame
    Public WithEvents txtChaveCript As VBLibrary.VB6TextBox
    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado com o uso do Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Empresas))
        Me.cmdFiliais = New VBLibrary.VB6CommandButton()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture2 = New VBLibrary.VB6PictureBox()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.frmChave = New VBLibrary.VB6Frame()
        Me.txtChaveCript = New VBLibrary.VB6TextBox()
        Me.cmdAlteraChave = New VBLibrary.VB6CommandButton()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.chkSuprimir = New VBLibrary.VB6CheckBox()
        Me.chkHolding = New VBLibrary.VB6CheckBox()
        Me.frHolding = New VBLibrary.VB6Frame()
        Me.txtHolding = New VBLibrary.VB6TextBox()
        Me.txtNomeHolding = New VBLibrary.VB6TextBox()
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton()
        Me.cbTpEmp = New VBLibrary.VB6ComboBox()
        Me.txtNmFant = New VBLibrary.VB6TextBox()
        Me.txtRzSoc = New VBLibrary.VB6TextBox()
        Me.txtCodEmp = New VBLibrary.VB6TextBox()
        Me.PL1 = New CRPLst80.PL()
        Me.lblExibir = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.txChaveAtivacao = New VBLibrary.VB6TextBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdIncluiLogo = New VBLibrary.VB6CommandButton()
        Me.picLogo = New VBLibrary.VB6PictureBox()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.frTransporte = New VBLibrary.VB6Frame()
        Me.cmdTransporte = New VBLibrary.VB6CommandButton()
        Me.txEmpresaOrigem = New VBLibrary.VB6TextBox()
        Me.cmdPList_003 = New VBLibrary.VB6CommandButton()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.lblEmpresaOrigem = New VBLibrary.VB6Label()
        Me.CD1_old = New VBLibrary.VB6CommonDialog()
        Me.grEmp = New VBLibrary.VB6MSFlexGrid()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture2.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frmChave.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.frHolding.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.frTransporte.SuspendLayout()
        CType(Me.grEmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdFiliais
        '
        Me.cmdFiliais.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFiliais.Enabled = False
        Me.cmdFiliais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFiliais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFiliais.Location = New System.Drawing.Point(368, 605)
        Me.cmdFiliais.Name = "cmdFiliais"
        Me.cmdFiliais.Size = New System.Drawing.Size(73, 21)
        Me.cmdFiliais.TabIndex = 9
        Me.cmdFiliais.Text = "&Filiais"
        Me.cmdFiliais.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(451, 39)
        Me.CRTBAR1.TabIndex = 4
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Window
        Me.Picture2.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture2.Controls.Add(Me.Label11)
        Me.Picture2.Controls.Add(Me.Label12)
        Me.Picture2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(0, 0)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(451, 49)
        Me.Picture2.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Cadastro de Empresas"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(28, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(363, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Cadastro das Empresas gerenciadas pelo sistema. Uma deve ser a Holding."
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Enabled = False
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 307)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(437, 292)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 1
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.frmChave)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdAlteraChave)
        Me.SSTab1_TabPage0.Controls.Add(Me.frEdicao)
        Me.SSTab1_TabPage0.Controls.Add(Me.txChaveAtivacao)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label5)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(429, 264)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'frmChave
        '
        Me.frmChave.BackColor = System.Drawing.SystemColors.Control
        Me.frmChave.Controls.Add(Me.txtChaveCript)
        Me.frmChave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmChave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmChave.Location = New System.Drawing.Point(5, 209)
        Me.frmChave.Name = "frmChave"
        Me.frmChave.Size = New System.Drawing.Size(421, 49)
        Me.frmChave.TabIndex = 35
        Me.frmChave.TabStop = False
        Me.frmChave.Text = "Chave"
        '
        'txtChaveCript
        '
        Me.txtChaveCript.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChaveCript.Location = New System.Drawing.Point(8, 20)
        Me.txtChaveCript.MaxLength = 250
        Me.txtChaveCript.Name = "txtChaveCript"
        Me.txtChaveCript.Size = New System.Drawing.Size(405, 20)
        Me.txtChaveCript.TabIndex = 35
        '
        'cmdAlteraChave
        '
        Me.cmdAlteraChave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAlteraChave.Enabled = False
        Me.cmdAlteraChave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAlteraChave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAlteraChave.Location = New System.Drawing.Point(217, 181)
        Me.cmdAlteraChave.Name = "cmdAlteraChave"
        Me.cmdAlteraChave.Size = New System.Drawing.Size(77, 22)
        Me.cmdAlteraChave.TabIndex = 24
        Me.cmdAlteraChave.Text = "Altera"
        Me.cmdAlteraChave.UseVisualStyleBackColor = False
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.chkSuprimir)
        Me.frEdicao.Controls.Add(Me.chkHolding)
        Me.frEdicao.Controls.Add(Me.frHolding)
        Me.frEdicao.Controls.Add(Me.cbTpEmp)
        Me.frEdicao.Controls.Add(Me.txtNmFant)
        Me.frEdicao.Controls.Add(Me.txtRzSoc)
        Me.frEdicao.Controls.Add(Me.txtCodEmp)
        Me.frEdicao.Controls.Add(Me.PL1)
        Me.frEdicao.Controls.Add(Me.lblExibir)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(6, 2)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(421, 174)
        Me.frEdicao.TabIndex = 10
        Me.frEdicao.TabStop = False
        '
        'chkSuprimir
        '
        Me.chkSuprimir.BackColor = System.Drawing.SystemColors.Control
        Me.chkSuprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSuprimir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuprimir.Location = New System.Drawing.Point(12, 150)
        Me.chkSuprimir.Name = "chkSuprimir"
        Me.chkSuprimir.Size = New System.Drawing.Size(245, 16)
        Me.chkSuprimir.TabIndex = 33
        Me.chkSuprimir.Text = "Suprimir Exibição da  Empresa nas Seleções"
        Me.chkSuprimir.UseVisualStyleBackColor = False
        '
        'chkHolding
        '
        Me.chkHolding.BackColor = System.Drawing.SystemColors.Control
        Me.chkHolding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHolding.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHolding.Location = New System.Drawing.Point(28, 88)
        Me.chkHolding.Name = "chkHolding"
        Me.chkHolding.Size = New System.Drawing.Size(65, 17)
        Me.chkHolding.TabIndex = 11
        Me.chkHolding.Text = "&Holding"
        Me.chkHolding.UseVisualStyleBackColor = False
        '
        'frHolding
        '
        Me.frHolding.BackColor = System.Drawing.SystemColors.Control
        Me.frHolding.Controls.Add(Me.txtHolding)
        Me.frHolding.Controls.Add(Me.txtNomeHolding)
        Me.frHolding.Controls.Add(Me.cmdPList_000)
        Me.frHolding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frHolding.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frHolding.Location = New System.Drawing.Point(12, 88)
        Me.frHolding.Name = "frHolding"
        Me.frHolding.Size = New System.Drawing.Size(401, 53)
        Me.frHolding.TabIndex = 16
        Me.frHolding.TabStop = False
        '
        'txtHolding
        '
        Me.txtHolding.Enabled = False
        Me.txtHolding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHolding.HelpContextID = 1350
        Me.txtHolding.Location = New System.Drawing.Point(8, 24)
        Me.txtHolding.MaxLength = 3
        Me.txtHolding.Name = "txtHolding"
        Me.txtHolding.Size = New System.Drawing.Size(41, 20)
        Me.txtHolding.TabIndex = 19
        '
        'txtNomeHolding
        '
        Me.txtNomeHolding.BackColor = System.Drawing.Color.White
        Me.txtNomeHolding.Enabled = False
        Me.txtNomeHolding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeHolding.ForeColor = System.Drawing.Color.Black
        Me.txtNomeHolding.Location = New System.Drawing.Point(84, 24)
        Me.txtNomeHolding.Name = "txtNomeHolding"
        Me.txtNomeHolding.Size = New System.Drawing.Size(309, 20)
        Me.txtNomeHolding.TabIndex = 18
        Me.txtNomeHolding.TabStop = False
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.DisabledPicture = CType(resources.GetObject("cmdPList_000.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(52, 23)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Picture = CType(resources.GetObject("cmdPList_000.Picture"), System.Drawing.Image)
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 17
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'cbTpEmp
        '
        Me.cbTpEmp.BackColor = System.Drawing.Color.White
        Me.cbTpEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbTpEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpEmp.ForeColor = System.Drawing.Color.Black
        Me.cbTpEmp.HelpContextID = 1320
        Me.cbTpEmp.Location = New System.Drawing.Point(316, 16)
        Me.cbTpEmp.Name = "cbTpEmp"
        Me.cbTpEmp.Size = New System.Drawing.Size(73, 21)
        Me.cbTpEmp.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpEmp.TabIndex = 15
        '
        'txtNmFant
        '
        Me.txtNmFant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNmFant.HelpContextID = 1340
        Me.txtNmFant.Location = New System.Drawing.Point(104, 64)
        Me.txtNmFant.MaxLength = 40
        Me.txtNmFant.Name = "txtNmFant"
        Me.txtNmFant.Size = New System.Drawing.Size(285, 20)
        Me.txtNmFant.TabIndex = 14
        '
        'txtRzSoc
        '
        Me.txtRzSoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRzSoc.HelpContextID = 1330
        Me.txtRzSoc.Location = New System.Drawing.Point(104, 40)
        Me.txtRzSoc.MaxLength = 70
        Me.txtRzSoc.Name = "txtRzSoc"
        Me.txtRzSoc.Size = New System.Drawing.Size(285, 20)
        Me.txtRzSoc.TabIndex = 13
        '
        'txtCodEmp
        '
        Me.txtCodEmp.Enabled = False
        Me.txtCodEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodEmp.HelpContextID = 1310
        Me.txtCodEmp.Location = New System.Drawing.Point(104, 16)
        Me.txtCodEmp.MaxLength = 3
        Me.txtCodEmp.Name = "txtCodEmp"
        Me.txtCodEmp.Size = New System.Drawing.Size(41, 20)
        Me.txtCodEmp.TabIndex = 12
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(172, 12)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 34
        '
        'lblExibir
        '
        Me.lblExibir.BackColor = System.Drawing.SystemColors.Control
        Me.lblExibir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExibir.ForeColor = System.Drawing.Color.Blue
        Me.lblExibir.Location = New System.Drawing.Point(248, 150)
        Me.lblExibir.Name = "lblExibir"
        Me.lblExibir.Size = New System.Drawing.Size(171, 17)
        Me.lblExibir.TabIndex = 34
        Me.lblExibir.Text = "Exibição Habilitada"
        Me.lblExibir.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(227, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Tipo de empresa"
        '
        'Label3
        '
        Me.Label3.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(24, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Nome Fantasia"
        '
        'Label2
        '
        Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(32, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Razão Social"
        '
        'Label1
        '
        Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(4, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Código da Empresa"
        '
        'txChaveAtivacao
        '
        Me.txChaveAtivacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txChaveAtivacao.Location = New System.Drawing.Point(113, 182)
        Me.txChaveAtivacao.MaxLength = 9
        Me.txChaveAtivacao.Name = "txChaveAtivacao"
        Me.txChaveAtivacao.Size = New System.Drawing.Size(101, 20)
        Me.txChaveAtivacao.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 185)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Chave de Ativação"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdIncluiLogo)
        Me.SSTab1_TabPage1.Controls.Add(Me.picLogo)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(429, 264)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Logotipo"
        '
        'cmdIncluiLogo
        '
        Me.cmdIncluiLogo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncluiLogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncluiLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncluiLogo.Location = New System.Drawing.Point(97, 111)
        Me.cmdIncluiLogo.Name = "cmdIncluiLogo"
        Me.cmdIncluiLogo.Size = New System.Drawing.Size(100, 21)
        Me.cmdIncluiLogo.TabIndex = 25
        Me.cmdIncluiLogo.Text = "Inclui Logotipo"
        Me.cmdIncluiLogo.UseVisualStyleBackColor = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.SystemColors.Control
        Me.picLogo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.picLogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picLogo.Location = New System.Drawing.Point(8, 8)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(189, 97)
        Me.picLogo.TabIndex = 6
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.frTransporte)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(429, 264)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Transporte de Parâmetros"
        '
        'frTransporte
        '
        Me.frTransporte.BackColor = System.Drawing.SystemColors.Control
        Me.frTransporte.Controls.Add(Me.cmdTransporte)
        Me.frTransporte.Controls.Add(Me.txEmpresaOrigem)
        Me.frTransporte.Controls.Add(Me.cmdPList_003)
        Me.frTransporte.Controls.Add(Me.Label22)
        Me.frTransporte.Controls.Add(Me.Label24)
        Me.frTransporte.Controls.Add(Me.lblEmpresaOrigem)
        Me.frTransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTransporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTransporte.Location = New System.Drawing.Point(8, 16)
        Me.frTransporte.Name = "frTransporte"
        Me.frTransporte.Size = New System.Drawing.Size(417, 141)
        Me.frTransporte.TabIndex = 26
        Me.frTransporte.TabStop = False
        Me.frTransporte.Text = "Transporte de Parâmetros (Informe a empresa origem dos parâmetros de empresa.)"
        '
        'cmdTransporte
        '
        Me.cmdTransporte.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTransporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTransporte.Location = New System.Drawing.Point(254, 108)
        Me.cmdTransporte.Name = "cmdTransporte"
        Me.cmdTransporte.Size = New System.Drawing.Size(148, 22)
        Me.cmdTransporte.TabIndex = 29
        Me.cmdTransporte.Text = "Transporte de Parâmetros"
        Me.cmdTransporte.UseVisualStyleBackColor = False
        '
        'txEmpresaOrigem
        '
        Me.txEmpresaOrigem.Enabled = False
        Me.txEmpresaOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEmpresaOrigem.Location = New System.Drawing.Point(101, 24)
        Me.txEmpresaOrigem.Name = "txEmpresaOrigem"
        Me.txEmpresaOrigem.Size = New System.Drawing.Size(53, 20)
        Me.txEmpresaOrigem.TabIndex = 28
        Me.txEmpresaOrigem.Text = " "
        '
        'cmdPList_003
        '
        Me.cmdPList_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_003.DisabledPicture = CType(resources.GetObject("cmdPList_003.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_003.Location = New System.Drawing.Point(157, 23)
        Me.cmdPList_003.Name = "cmdPList_003"
        Me.cmdPList_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_003.TabIndex = 27
        Me.cmdPList_003.Text = "..."
        Me.cmdPList_003.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(8, 56)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(393, 41)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = resources.GetString("Label22.Text")
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(13, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 13)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "Empresa Origem"
        '
        'lblEmpresaOrigem
        '
        Me.lblEmpresaOrigem.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmpresaOrigem.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblEmpresaOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresaOrigem.ForeColor = System.Drawing.Color.Blue
        Me.lblEmpresaOrigem.Location = New System.Drawing.Point(185, 28)
        Me.lblEmpresaOrigem.Name = "lblEmpresaOrigem"
        Me.lblEmpresaOrigem.Size = New System.Drawing.Size(225, 13)
        Me.lblEmpresaOrigem.TabIndex = 30
        Me.lblEmpresaOrigem.Text = "lblEmpresaOrigem"
        '
        'CD1_old
        '
        Me.CD1_old.CancelError = True
        Me.CD1_old.ColorDialog = Nothing
        Me.CD1_old.FontDialog = Nothing
        Me.CD1_old.FontSize = 8.0!
        Me.CD1_old.Name = "CD1"
        Me.CD1_old.Name6 = "CD1"
        Me.CD1_old.OpenFileDialog = Nothing
        Me.CD1_old.ParentForm = Me
        Me.CD1_old.PrintDialog = Nothing
        Me.CD1_old.SaveFileDialog = Nothing
        '
        'grEmp
        '
        Me.grEmp.AllowBigSelection = False
        Me.grEmp.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grEmp.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grEmp.BackColor = System.Drawing.Color.White
        Me.grEmp.BackColorBkg = System.Drawing.Color.Empty
        Me.grEmp.BackColorFixed = System.Drawing.Color.Empty
        Me.grEmp.BackColorSel = System.Drawing.Color.Empty
        Me.grEmp.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grEmp.FixedCols = 0
        Me.grEmp.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grEmp.ForeColorFixed = System.Drawing.Color.Empty
        Me.grEmp.ForeColorSel = System.Drawing.Color.Red
        Me.grEmp.FormatString = Nothing
        Me.grEmp.GridColor = System.Drawing.Color.Empty
        Me.grEmp.GridColorFixed = System.Drawing.Color.Empty
        Me.grEmp.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEmp.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEmp.GridLineWidth = CType(0, Short)
        Me.grEmp.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grEmp.Location = New System.Drawing.Point(8, 92)
        Me.grEmp.Name = "grEmp"
        Me.grEmp.Redraw = False
        Me.grEmp.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grEmp.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grEmp.Size = New System.Drawing.Size(437, 206)
        Me.grEmp.TabIndex = 8
        '
        'f77Empresas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(451, 633)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.cmdFiliais)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.grEmp)
        Me.FillColor = System.Drawing.Color.Red
        Me.HelpContextID = 10104000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(452, 116)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinimumSize = New System.Drawing.Size(467, 672)
        Me.Name = "f77Empresas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.frmChave.ResumeLayout(False)
        Me.frmChave.PerformLayout()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.frHolding.ResumeLayout(False)
        Me.frHolding.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.frTransporte.ResumeLayout(False)
        Me.frTransporte.PerformLayout()
        CType(Me.grEmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
