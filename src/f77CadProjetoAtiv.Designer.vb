<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadProjetoAtiv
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadProjetoAtiv))
        Me.cmdPLst = New VBLibrary.VB6CommandButton
        Me.txProjeto = New VBLibrary.VB6TextBox
        Me.CommonDialog1_old = New VBLibrary.VB6CommonDialog
        Me.frImportacao = New VBLibrary.VB6Frame
        Me.ChkSubstitui = New VBLibrary.VB6CheckBox
        Me.TxCaminho = New VBLibrary.VB6TextBox
        Me.CmdImporta = New VBLibrary.VB6CommandButton
        Me.CmdBusca = New VBLibrary.VB6CommandButton
        Me.Label6 = New VBLibrary.VB6Label
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.TWAtividade = New VBLibrary.VB6TreeView
        Me.PL1 = New CRPLst80.PL
        Me.frUnidade = New VBLibrary.VB6Frame
        Me.chkDesabilitada = New VBLibrary.VB6CheckBox
        Me.TxDenominacaoAtv = New VBLibrary.VB6TextBox
        Me.TxCodAtividade = New VBLibrary.VB6TextBox
        Me.txDenominacao = New VBLibrary.VB6TextBox
        Me.txCodProjeto = New VBLibrary.VB6TextBox
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.lblProjeto = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.frImportacao.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frUnidade.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPLst
        '
        Me.cmdPLst.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst.Location = New System.Drawing.Point(188, 106)
        Me.cmdPLst.Name = "cmdPLst"
        Me.cmdPLst.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst.TabIndex = 24
        Me.cmdPLst.Text = "..."
        Me.cmdPLst.UseVisualStyleBackColor = False
        '
        'txProjeto
        '
        Me.txProjeto.Enabled = False
        Me.txProjeto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txProjeto.Location = New System.Drawing.Point(8, 107)
        Me.txProjeto.Name = "txProjeto"
        Me.txProjeto.ReadOnly = True
        Me.txProjeto.Size = New System.Drawing.Size(177, 20)
        Me.txProjeto.TabIndex = 22
        '
        'CommonDialog1_old
        '
        Me.CommonDialog1_old.ColorDialog = Nothing
        Me.CommonDialog1_old.FontDialog = Nothing
        Me.CommonDialog1_old.FontSize = 8.0!
        Me.CommonDialog1_old.Name = "CommonDialog1"
        Me.CommonDialog1_old.Name6 = "CommonDialog1"
        Me.CommonDialog1_old.OpenFileDialog = Nothing
        Me.CommonDialog1_old.ParentForm = Me
        Me.CommonDialog1_old.PrintDialog = Nothing
        Me.CommonDialog1_old.SaveFileDialog = Nothing
        '
        'frImportacao
        '
        Me.frImportacao.BackColor = System.Drawing.SystemColors.Control
        Me.frImportacao.Controls.Add(Me.ChkSubstitui)
        Me.frImportacao.Controls.Add(Me.TxCaminho)
        Me.frImportacao.Controls.Add(Me.CmdImporta)
        Me.frImportacao.Controls.Add(Me.CmdBusca)
        Me.frImportacao.Controls.Add(Me.Label6)
        Me.frImportacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frImportacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frImportacao.Location = New System.Drawing.Point(480, 400)
        Me.frImportacao.Name = "frImportacao"
        Me.frImportacao.Size = New System.Drawing.Size(401, 97)
        Me.frImportacao.TabIndex = 16
        Me.frImportacao.TabStop = False
        Me.frImportacao.Text = "Importação de Atividades dos Projetos"
        '
        'ChkSubstitui
        '
        Me.ChkSubstitui.BackColor = System.Drawing.SystemColors.Control
        Me.ChkSubstitui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSubstitui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkSubstitui.Location = New System.Drawing.Point(16, 24)
        Me.ChkSubstitui.Name = "ChkSubstitui"
        Me.ChkSubstitui.Size = New System.Drawing.Size(297, 18)
        Me.ChkSubstitui.TabIndex = 20
        Me.ChkSubstitui.Text = "Pergunta antes de substituir, Ativ. de Projetos já existentes"
        Me.ChkSubstitui.UseVisualStyleBackColor = False
        '
        'TxCaminho
        '
        Me.TxCaminho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxCaminho.Location = New System.Drawing.Point(16, 64)
        Me.TxCaminho.Name = "TxCaminho"
        Me.TxCaminho.Size = New System.Drawing.Size(353, 20)
        Me.TxCaminho.TabIndex = 19
        '
        'CmdImporta
        '
        Me.CmdImporta.BackColor = System.Drawing.SystemColors.Control
        Me.CmdImporta.DialogResult = System.Windows.Forms.DialogResult.None
        Me.CmdImporta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdImporta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdImporta.Location = New System.Drawing.Point(320, 19)
        Me.CmdImporta.Name = "CmdImporta"
        Me.CmdImporta.Size = New System.Drawing.Size(73, 22)
        Me.CmdImporta.TabIndex = 18
        Me.CmdImporta.Text = "&Importa"
        Me.CmdImporta.UseVisualStyleBackColor = False
        '
        'CmdBusca
        '
        Me.CmdBusca.BackColor = System.Drawing.SystemColors.Control
        Me.CmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdBusca.Location = New System.Drawing.Point(372, 63)
        Me.CmdBusca.Name = "CmdBusca"
        Me.CmdBusca.Size = New System.Drawing.Size(24, 22)
        Me.CmdBusca.Style = VBLibrary.VBRUN.ButtonConstants.vbButtonGraphical
        Me.CmdBusca.TabIndex = 17
        Me.CmdBusca.Text = "..."
        Me.CmdBusca.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(354, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Caminho onde se encontra o arquivo TXT com os dados de Ativ. Projetos"
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label10)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(887, 49)
        Me.Picture1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(212, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Cadastro de Atividades dos Projetos"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(24, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(293, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Cadastro de Atividades dos Projetos utilizados pela Empresa."
        '
        'TWAtividade
        '
        Me.TWAtividade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWAtividade.Indent = 38
        Me.TWAtividade.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWAtividade.Location = New System.Drawing.Point(8, 136)
        Me.TWAtividade.Name = "TWAtividade"
        Me.TWAtividade.ShowRootLines = False
        Me.TWAtividade.Size = New System.Drawing.Size(465, 361)
        Me.TWAtividade.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(840, 100)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 25
        '
        'frUnidade
        '
        Me.frUnidade.BackColor = System.Drawing.SystemColors.Control
        Me.frUnidade.Controls.Add(Me.chkDesabilitada)
        Me.frUnidade.Controls.Add(Me.TxDenominacaoAtv)
        Me.frUnidade.Controls.Add(Me.TxCodAtividade)
        Me.frUnidade.Controls.Add(Me.txDenominacao)
        Me.frUnidade.Controls.Add(Me.txCodProjeto)
        Me.frUnidade.Controls.Add(Me.Label4)
        Me.frUnidade.Controls.Add(Me.Label2)
        Me.frUnidade.Controls.Add(Me.Label1)
        Me.frUnidade.Controls.Add(Me.Label8)
        Me.frUnidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frUnidade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frUnidade.Location = New System.Drawing.Point(480, 136)
        Me.frUnidade.Name = "frUnidade"
        Me.frUnidade.Size = New System.Drawing.Size(401, 253)
        Me.frUnidade.TabIndex = 1
        Me.frUnidade.TabStop = False
        Me.frUnidade.Text = "Atividade"
        '
        'chkDesabilitada
        '
        Me.chkDesabilitada.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesabilitada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesabilitada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesabilitada.Location = New System.Drawing.Point(264, 160)
        Me.chkDesabilitada.Name = "chkDesabilitada"
        Me.chkDesabilitada.Size = New System.Drawing.Size(93, 16)
        Me.chkDesabilitada.TabIndex = 15
        Me.chkDesabilitada.Text = "Desabilitado"
        Me.chkDesabilitada.UseVisualStyleBackColor = False
        '
        'TxDenominacaoAtv
        '
        Me.TxDenominacaoAtv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxDenominacaoAtv.Location = New System.Drawing.Point(16, 208)
        Me.TxDenominacaoAtv.Name = "TxDenominacaoAtv"
        Me.TxDenominacaoAtv.Size = New System.Drawing.Size(329, 20)
        Me.TxDenominacaoAtv.TabIndex = 14
        '
        'TxCodAtividade
        '
        Me.TxCodAtividade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxCodAtividade.Location = New System.Drawing.Point(16, 160)
        Me.TxCodAtividade.Name = "TxCodAtividade"
        Me.TxCodAtividade.Size = New System.Drawing.Size(177, 20)
        Me.TxCodAtividade.TabIndex = 11
        '
        'txDenominacao
        '
        Me.txDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenominacao.Location = New System.Drawing.Point(16, 80)
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.ReadOnly = True
        Me.txDenominacao.Size = New System.Drawing.Size(329, 20)
        Me.txDenominacao.TabIndex = 9
        '
        'txCodProjeto
        '
        Me.txCodProjeto.Enabled = False
        Me.txCodProjeto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodProjeto.Location = New System.Drawing.Point(16, 35)
        Me.txCodProjeto.Name = "txCodProjeto"
        Me.txCodProjeto.ReadOnly = True
        Me.txCodProjeto.Size = New System.Drawing.Size(177, 20)
        Me.txCodProjeto.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Denominação do Projeto"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(13, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Denominação da Atividade"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Código da Atividade"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(14, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Código do Projeto"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(887, 39)
        Me.CRTBAR1.TabIndex = 8
        '
        'lblProjeto
        '
        Me.lblProjeto.BackColor = System.Drawing.SystemColors.Control
        Me.lblProjeto.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblProjeto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjeto.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblProjeto.Location = New System.Drawing.Point(220, 112)
        Me.lblProjeto.Name = "lblProjeto"
        Me.lblProjeto.Size = New System.Drawing.Size(545, 13)
        Me.lblProjeto.TabIndex = 25
        Me.lblProjeto.Text = "lblProjeto"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Código do Projeto"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(296, 404)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(5, 1)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Label5"
        '
        'f77CadProjetoAtiv
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.CancelButton = Nothing
        Me.ClientSize = New System.Drawing.Size(887, 510)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdPLst)
        Me.Controls.Add(Me.txProjeto)
        Me.Controls.Add(Me.frImportacao)
        Me.Controls.Add(Me.TWAtividade)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.frUnidade)
        Me.Controls.Add(Me.lblProjeto)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.HelpContextID = 10115000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77CadProjetoAtiv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Cadastros"
        Me.frImportacao.ResumeLayout(False)
        Me.frImportacao.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frUnidade.ResumeLayout(False)
        Me.frUnidade.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdPLst As VBLibrary.VB6CommandButton
    Public WithEvents txProjeto As VBLibrary.VB6TextBox
    Public WithEvents CommonDialog1_old As VBLibrary.VB6CommonDialog
    Public WithEvents frImportacao As VBLibrary.VB6Frame
    Public WithEvents ChkSubstitui As VBLibrary.VB6CheckBox
    Public WithEvents TxCaminho As VBLibrary.VB6TextBox
    Public WithEvents CmdImporta As VBLibrary.VB6CommandButton
    Public WithEvents CmdBusca As VBLibrary.VB6CommandButton
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents TWAtividade As VBLibrary.VB6TreeView
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents frUnidade As VBLibrary.VB6Frame
    Public WithEvents chkDesabilitada As VBLibrary.VB6CheckBox
    Public WithEvents TxDenominacaoAtv As VBLibrary.VB6TextBox
    Public WithEvents TxCodAtividade As VBLibrary.VB6TextBox
    Public WithEvents txDenominacao As VBLibrary.VB6TextBox
    Public WithEvents txCodProjeto As VBLibrary.VB6TextBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblProjeto As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
End Class
