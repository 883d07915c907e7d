<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77Subordinados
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Subordinados))
        Me.cmdDesmarcaTodos = New VBLibrary.VB6CommandButton()
        Me.cmdSelecionaTodos = New VBLibrary.VB6CommandButton()
        Me.frAtivos = New VBLibrary.VB6Frame()
        Me.opAtiv_002 = New VBLibrary.VB6OptionButton()
        Me.opAtiv_001 = New VBLibrary.VB6OptionButton()
        Me.opAtiv_000 = New VBLibrary.VB6OptionButton()
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblSubtitulo = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.frSubst = New VBLibrary.VB6Frame()
        Me.cmdSubstitui = New VBLibrary.VB6CommandButton()
        Me.cmdPlist = New VBLibrary.VB6CommandButton()
        Me.txMatric = New VBLibrary.VB6TextBox()
        Me.lblNome = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.cmdAtualiza = New VBLibrary.VB6CommandButton()
        Me.List1 = New VBLibrary.VB6CheckedListBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.lblModo = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.lblFilial = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.lblLotac = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.lblSuperv = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.frAtivos.SuspendLayout()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frSubst.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdDesmarcaTodos
        '
        Me.cmdDesmarcaTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos.Location = New System.Drawing.Point(176, 472)
        Me.cmdDesmarcaTodos.Name = "cmdDesmarcaTodos"
        Me.cmdDesmarcaTodos.Size = New System.Drawing.Size(160, 22)
        Me.cmdDesmarcaTodos.TabIndex = 25
        Me.cmdDesmarcaTodos.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos.UseVisualStyleBackColor = False
        '
        'cmdSelecionaTodos
        '
        Me.cmdSelecionaTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelecionaTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelecionaTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelecionaTodos.Location = New System.Drawing.Point(8, 472)
        Me.cmdSelecionaTodos.Name = "cmdSelecionaTodos"
        Me.cmdSelecionaTodos.Size = New System.Drawing.Size(157, 22)
        Me.cmdSelecionaTodos.TabIndex = 24
        Me.cmdSelecionaTodos.Text = "&Seleciona Todos"
        Me.cmdSelecionaTodos.UseVisualStyleBackColor = False
        '
        'frAtivos
        '
        Me.frAtivos.BackColor = System.Drawing.SystemColors.Control
        Me.frAtivos.Controls.Add(Me.opAtiv_002)
        Me.frAtivos.Controls.Add(Me.opAtiv_001)
        Me.frAtivos.Controls.Add(Me.opAtiv_000)
        Me.frAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtivos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtivos.Location = New System.Drawing.Point(8, 140)
        Me.frAtivos.Name = "frAtivos"
        Me.frAtivos.Size = New System.Drawing.Size(329, 32)
        Me.frAtivos.TabIndex = 20
        Me.frAtivos.TabStop = False
        '
        'opAtiv_002
        '
        Me.opAtiv_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAtiv_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtiv_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtiv_002.Location = New System.Drawing.Point(240, 12)
        Me.opAtiv_002.Name = "opAtiv_002"
        Me.opAtiv_002.Size = New System.Drawing.Size(57, 16)
        Me.opAtiv_002.TabIndex = 23
        Me.opAtiv_002.TabStop = True
        Me.opAtiv_002.Text = "Todos"
        Me.opAtiv_002.UseVisualStyleBackColor = False
        '
        'opAtiv_001
        '
        Me.opAtiv_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAtiv_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtiv_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtiv_001.Location = New System.Drawing.Point(116, 12)
        Me.opAtiv_001.Name = "opAtiv_001"
        Me.opAtiv_001.Size = New System.Drawing.Size(81, 16)
        Me.opAtiv_001.TabIndex = 22
        Me.opAtiv_001.TabStop = True
        Me.opAtiv_001.Text = "Demitidos"
        Me.opAtiv_001.UseVisualStyleBackColor = False
        '
        'opAtiv_000
        '
        Me.opAtiv_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAtiv_000.Checked = True
        Me.opAtiv_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtiv_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtiv_000.Location = New System.Drawing.Point(20, 12)
        Me.opAtiv_000.Name = "opAtiv_000"
        Me.opAtiv_000.Size = New System.Drawing.Size(57, 16)
        Me.opAtiv_000.TabIndex = 21
        Me.opAtiv_000.TabStop = True
        Me.opAtiv_000.Text = "Ativos"
        Me.opAtiv_000.UseVisualStyleBackColor = False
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
        Me.picTitulo.TabIndex = 16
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
        Me.lblTitulo.Size = New System.Drawing.Size(84, 13)
        Me.lblTitulo.TabIndex = 18
        Me.lblTitulo.Text = "Subordinados"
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
        Me.lblSubtitulo.Size = New System.Drawing.Size(239, 13)
        Me.lblSubtitulo.TabIndex = 17
        Me.lblSubtitulo.Text = "Relação de subordinados da Chefia selecionada."
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(360, 424)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 26
        '
        'frSubst
        '
        Me.frSubst.BackColor = System.Drawing.SystemColors.Control
        Me.frSubst.Controls.Add(Me.cmdSubstitui)
        Me.frSubst.Controls.Add(Me.cmdPlist)
        Me.frSubst.Controls.Add(Me.txMatric)
        Me.frSubst.Controls.Add(Me.lblNome)
        Me.frSubst.Controls.Add(Me.Label5)
        Me.frSubst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSubst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frSubst.Location = New System.Drawing.Point(344, 224)
        Me.frSubst.Name = "frSubst"
        Me.frSubst.Size = New System.Drawing.Size(265, 117)
        Me.frSubst.TabIndex = 9
        Me.frSubst.TabStop = False
        Me.frSubst.Text = "Substituição de Chefia"
        '
        'cmdSubstitui
        '
        Me.cmdSubstitui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSubstitui.Enabled = False
        Me.cmdSubstitui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSubstitui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSubstitui.Location = New System.Drawing.Point(164, 88)
        Me.cmdSubstitui.Name = "cmdSubstitui"
        Me.cmdSubstitui.Size = New System.Drawing.Size(93, 22)
        Me.cmdSubstitui.TabIndex = 14
        Me.cmdSubstitui.Text = "&Substitui"
        Me.cmdSubstitui.UseVisualStyleBackColor = False
        '
        'cmdPlist
        '
        Me.cmdPlist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist.Location = New System.Drawing.Point(104, 39)
        Me.cmdPlist.Name = "cmdPlist"
        Me.cmdPlist.Picture = CType(resources.GetObject("cmdPlist.Picture"), System.Drawing.Image)
        Me.cmdPlist.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist.TabIndex = 12
        Me.cmdPlist.Text = "..."
        Me.cmdPlist.UseVisualStyleBackColor = False
        '
        'txMatric
        '
        Me.txMatric.Enabled = False
        Me.txMatric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMatric.Location = New System.Drawing.Point(12, 40)
        Me.txMatric.Name = "txMatric"
        Me.txMatric.Size = New System.Drawing.Size(89, 20)
        Me.txMatric.TabIndex = 11
        '
        'lblNome
        '
        Me.lblNome.BackColor = System.Drawing.SystemColors.Control
        Me.lblNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.ForeColor = System.Drawing.Color.Blue
        Me.lblNome.Location = New System.Drawing.Point(12, 64)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(241, 17)
        Me.lblNome.TabIndex = 13
        Me.lblNome.Text = "Nome"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Selecione a nova Chefia"
        '
        'cmdAtualiza
        '
        Me.cmdAtualiza.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAtualiza.Enabled = False
        Me.cmdAtualiza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAtualiza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAtualiza.Location = New System.Drawing.Point(536, 184)
        Me.cmdAtualiza.Name = "cmdAtualiza"
        Me.cmdAtualiza.Size = New System.Drawing.Size(73, 22)
        Me.cmdAtualiza.TabIndex = 7
        Me.cmdAtualiza.Text = "&Atualiza"
        Me.cmdAtualiza.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.CheckOnClick = True
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 176)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(329, 289)
        Me.List1.TabIndex = 4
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
        Me.CRTBAR1.TabIndex = 19
        '
        'lblModo
        '
        Me.lblModo.BackColor = System.Drawing.SystemColors.Control
        Me.lblModo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblModo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModo.ForeColor = System.Drawing.Color.Blue
        Me.lblModo.Location = New System.Drawing.Point(456, 92)
        Me.lblModo.Name = "lblModo"
        Me.lblModo.Size = New System.Drawing.Size(125, 17)
        Me.lblModo.TabIndex = 15
        Me.lblModo.Text = "Modo"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(348, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(261, 33)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Os nomes assinalados são subordinados da Chefia acima, nesta Filial e Lotação."
        '
        'lblFilial
        '
        Me.lblFilial.BackColor = System.Drawing.SystemColors.Control
        Me.lblFilial.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilial.ForeColor = System.Drawing.Color.Blue
        Me.lblFilial.Location = New System.Drawing.Point(44, 116)
        Me.lblFilial.Name = "lblFilial"
        Me.lblFilial.Size = New System.Drawing.Size(65, 17)
        Me.lblFilial.TabIndex = 6
        Me.lblFilial.Text = "Filial"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Filial"
        '
        'lblLotac
        '
        Me.lblLotac.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotac.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotac.ForeColor = System.Drawing.Color.Blue
        Me.lblLotac.Location = New System.Drawing.Point(180, 116)
        Me.lblLotac.Name = "lblLotac"
        Me.lblLotac.Size = New System.Drawing.Size(337, 17)
        Me.lblLotac.TabIndex = 3
        Me.lblLotac.Text = "Lotação"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(132, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Lotação"
        '
        'lblSuperv
        '
        Me.lblSuperv.BackColor = System.Drawing.SystemColors.Control
        Me.lblSuperv.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblSuperv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuperv.ForeColor = System.Drawing.Color.Blue
        Me.lblSuperv.Location = New System.Drawing.Point(44, 92)
        Me.lblSuperv.Name = "lblSuperv"
        Me.lblSuperv.Size = New System.Drawing.Size(401, 17)
        Me.lblSuperv.TabIndex = 1
        Me.lblSuperv.Text = "Supervisor"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Chefia"
        '
        'f77Subordinados
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(615, 503)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.cmdDesmarcaTodos)
        Me.Controls.Add(Me.cmdSelecionaTodos)
        Me.Controls.Add(Me.frAtivos)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.frSubst)
        Me.Controls.Add(Me.cmdAtualiza)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.lblModo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblFilial)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblLotac)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblSuperv)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 10106100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77Subordinados"
        Me.Text = "Chefias"
        Me.frAtivos.ResumeLayout(False)
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frSubst.ResumeLayout(False)
        Me.frSubst.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdDesmarcaTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelecionaTodos As VBLibrary.VB6CommandButton
    Public WithEvents frAtivos As VBLibrary.VB6Frame
    Public WithEvents opAtiv_002 As VBLibrary.VB6OptionButton
    Public WithEvents opAtiv_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtiv_000 As VBLibrary.VB6OptionButton
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents frSubst As VBLibrary.VB6Frame
    Public WithEvents cmdSubstitui As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlist As VBLibrary.VB6CommandButton
    Public WithEvents txMatric As VBLibrary.VB6TextBox
    Public WithEvents lblNome As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents cmdAtualiza As VBLibrary.VB6CommandButton
    Public WithEvents List1 As VBLibrary.VB6CheckedListBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblModo As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblFilial As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents lblLotac As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents lblSuperv As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
End Class
