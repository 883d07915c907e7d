Imports VBLibrary
Imports CR77Glb
Imports CR77Lib
Imports CR77LibView
Imports CR77LibLogin

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77ChefiasEstrutHierarquicaNew
    Inherits VB6Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ChefiasEstrutHierarquicaNew))
        Me.cmdHistorico = New VBLibrary.VB6CommandButton()
        Me.frEstrHierarquica = New VBLibrary.VB6Frame()
        Me.cmdEstrutHierarq = New VBLibrary.VB6CommandButton()
        Me.chkEstrutBase = New VBLibrary.VB6CheckBox()
        Me.chkExpandirNodos = New VBLibrary.VB6CheckBox()
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblSubtitulo = New VBLibrary.VB6Label()
        Me.frMatric = New VBLibrary.VB6Frame()
        Me.txLotacao = New VBLibrary.VB6TextBox()
        Me.txTipoPessoa = New VBLibrary.VB6TextBox()
        Me.txNroFilial = New VBLibrary.VB6TextBox()
        Me.txEmpresa = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.TVChefias = New VBLibrary.VB6TreeView()
        Me.frEstrHierarquica.SuspendLayout
        CType(Me.picTitulo,System.ComponentModel.ISupportInitialize).BeginInit
        Me.picTitulo.SuspendLayout
        Me.frMatric.SuspendLayout
        CType(Me.PL1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'cmdHistorico
        '
        Me.cmdHistorico.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdHistorico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHistorico.HelpContextID = 805100
        Me.cmdHistorico.Location = New System.Drawing.Point(492, 472)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(133, 22)
        Me.cmdHistorico.TabIndex = 18
        Me.cmdHistorico.Text = "Visualizar Histórico"
        Me.ToolTip1.SetToolTip(Me.cmdHistorico, "Esta função cria estruturas de navegação utilizadas pelo portal.")
        Me.cmdHistorico.UseVisualStyleBackColor = false
        '
        'frEstrHierarquica
        '
        Me.frEstrHierarquica.BackColor = System.Drawing.SystemColors.Control
        Me.frEstrHierarquica.Controls.Add(Me.cmdEstrutHierarq)
        Me.frEstrHierarquica.Controls.Add(Me.chkEstrutBase)
        Me.frEstrHierarquica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.frEstrHierarquica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEstrHierarquica.Location = New System.Drawing.Point(464, 496)
        Me.frEstrHierarquica.Name = "frEstrHierarquica"
        Me.frEstrHierarquica.Size = New System.Drawing.Size(161, 61)
        Me.frEstrHierarquica.TabIndex = 15
        Me.frEstrHierarquica.TabStop = false
        '
        'cmdEstrutHierarq
        '
        Me.cmdEstrutHierarq.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEstrutHierarq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdEstrutHierarq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEstrutHierarq.HelpContextID = 805100
        Me.cmdEstrutHierarq.Location = New System.Drawing.Point(7, 32)
        Me.cmdEstrutHierarq.Name = "cmdEstrutHierarq"
        Me.cmdEstrutHierarq.Size = New System.Drawing.Size(147, 22)
        Me.cmdEstrutHierarq.TabIndex = 17
        Me.cmdEstrutHierarq.Text = "Estruturação Hierárquica"
        Me.ToolTip1.SetToolTip(Me.cmdEstrutHierarq, "Esta função cria estruturas de navegação utilizadas pelo portal.")
        Me.cmdEstrutHierarq.UseVisualStyleBackColor = false
        '
        'chkEstrutBase
        '
        Me.chkEstrutBase.AutoSize = true
        Me.chkEstrutBase.BackColor = System.Drawing.SystemColors.Control
        Me.chkEstrutBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkEstrutBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEstrutBase.Location = New System.Drawing.Point(8, 15)
        Me.chkEstrutBase.Name = "chkEstrutBase"
        Me.chkEstrutBase.Size = New System.Drawing.Size(150, 17)
        Me.chkEstrutBase.TabIndex = 16
        Me.chkEstrutBase.Text = "Estrutura Todas Empresas"
        Me.ToolTip1.SetToolTip(Me.chkEstrutBase, "A estruturação hierárquica abrangerá todas as empresas da base de dados.")
        Me.chkEstrutBase.UseVisualStyleBackColor = false
        '
        'chkExpandirNodos
        '
        Me.chkExpandirNodos.BackColor = System.Drawing.SystemColors.Control
        Me.chkExpandirNodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkExpandirNodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExpandirNodos.Location = New System.Drawing.Point(9, 88)
        Me.chkExpandirNodos.Name = "chkExpandirNodos"
        Me.chkExpandirNodos.Size = New System.Drawing.Size(97, 16)
        Me.chkExpandirNodos.TabIndex = 8
        Me.chkExpandirNodos.Text = "Expandir tudo"
        Me.chkExpandirNodos.UseVisualStyleBackColor = false
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblSubtitulo)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(632, 49)
        Me.picTitulo.TabIndex = 3
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = true
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(49, 13)
        Me.lblTitulo.TabIndex = 4
        Me.lblTitulo.Text = "Chefias"
        '
        'lblSubtitulo
        '
        Me.lblSubtitulo.AutoSize = true
        Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubtitulo.Location = New System.Drawing.Point(28, 28)
        Me.lblSubtitulo.Name = "lblSubtitulo"
        Me.lblSubtitulo.Size = New System.Drawing.Size(214, 13)
        Me.lblSubtitulo.TabIndex = 5
        Me.lblSubtitulo.Text = "Cadastro de Chefias das diversas Lotações."
        '
        'frMatric
        '
        Me.frMatric.BackColor = System.Drawing.SystemColors.Control
        Me.frMatric.Controls.Add(Me.txLotacao)
        Me.frMatric.Controls.Add(Me.txTipoPessoa)
        Me.frMatric.Controls.Add(Me.txNroFilial)
        Me.frMatric.Controls.Add(Me.txEmpresa)
        Me.frMatric.Controls.Add(Me.Label1)
        Me.frMatric.Controls.Add(Me.Label6)
        Me.frMatric.Controls.Add(Me.Label7)
        Me.frMatric.Controls.Add(Me.Label5)
        Me.frMatric.Enabled = false
        Me.frMatric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.frMatric.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frMatric.Location = New System.Drawing.Point(8, 464)
        Me.frMatric.Name = "frMatric"
        Me.frMatric.Size = New System.Drawing.Size(453, 93)
        Me.frMatric.TabIndex = 1
        Me.frMatric.TabStop = false
        Me.frMatric.Text = "Detalhes do colaborador selecionado"
        '
        'txLotacao
        '
        Me.txLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txLotacao.Location = New System.Drawing.Point(56, 64)
        Me.txLotacao.Name = "txLotacao"
        Me.txLotacao.Size = New System.Drawing.Size(385, 20)
        Me.txLotacao.TabIndex = 14
        '
        'txTipoPessoa
        '
        Me.txTipoPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txTipoPessoa.Location = New System.Drawing.Point(392, 40)
        Me.txTipoPessoa.Name = "txTipoPessoa"
        Me.txTipoPessoa.Size = New System.Drawing.Size(49, 20)
        Me.txTipoPessoa.TabIndex = 12
        '
        'txNroFilial
        '
        Me.txNroFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNroFilial.Location = New System.Drawing.Point(56, 40)
        Me.txNroFilial.Name = "txNroFilial"
        Me.txNroFilial.Size = New System.Drawing.Size(265, 20)
        Me.txNroFilial.TabIndex = 10
        '
        'txEmpresa
        '
        Me.txEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txEmpresa.Location = New System.Drawing.Point(56, 16)
        Me.txEmpresa.Name = "txEmpresa"
        Me.txEmpresa.Size = New System.Drawing.Size(385, 20)
        Me.txEmpresa.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Lotação"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(325, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Tipo Pessoa"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Empresa"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(27, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Filial"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.PL1.InvisibleAtRuntime = true
        Me.PL1.KeyPreview = true
        Me.PL1.Location = New System.Drawing.Point(584, 92)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 19
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(632, 39)
        Me.CRTBAR1.TabIndex = 6
        '
        'TVChefias
        '
        Me.TVChefias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TVChefias.Indent = 38
        Me.TVChefias.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TVChefias.Location = New System.Drawing.Point(8, 104)
        Me.TVChefias.Name = "TVChefias"
        Me.TVChefias.ShowRootLines = false
        Me.TVChefias.Size = New System.Drawing.Size(617, 357)
        Me.TVChefias.TabIndex = 0
        '
        'f77ChefiasEstrutHierarquicaNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(632, 564)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.cmdHistorico)
        Me.Controls.Add(Me.frEstrHierarquica)
        Me.Controls.Add(Me.chkExpandirNodos)
        Me.Controls.Add(Me.frMatric)
        Me.Controls.Add(Me.TVChefias)
        Me.Controls.Add(Me.PL1)
        Me.HelpContextID = 10106000
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MDIChild = true
        Me.Name = "f77ChefiasEstrutHierarquicaNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        Me.frEstrHierarquica.ResumeLayout(false)
        Me.frEstrHierarquica.PerformLayout
        CType(Me.picTitulo,System.ComponentModel.ISupportInitialize).EndInit
        Me.picTitulo.ResumeLayout(false)
        Me.picTitulo.PerformLayout
        Me.frMatric.ResumeLayout(false)
        Me.frMatric.PerformLayout
        CType(Me.PL1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Public WithEvents cmdHistorico As VBLibrary.VB6CommandButton
    Public WithEvents frEstrHierarquica As VBLibrary.VB6Frame
    Public WithEvents cmdEstrutHierarq As VBLibrary.VB6CommandButton
    Public WithEvents chkEstrutBase As VBLibrary.VB6CheckBox
    Public WithEvents chkExpandirNodos As VBLibrary.VB6CheckBox
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents frMatric As VBLibrary.VB6Frame
    Public WithEvents txLotacao As VBLibrary.VB6TextBox
    Public WithEvents txTipoPessoa As VBLibrary.VB6TextBox
    Public WithEvents txNroFilial As VBLibrary.VB6TextBox
    Public WithEvents txEmpresa As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents TVChefias As VBLibrary.VB6TreeView
End Class
