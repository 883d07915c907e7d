<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadServidor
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadServidor))
    Me.CRTBAR1 = New CRToolBar80.CRTBAR
    Me.picTitulo = New VBLibrary.VB6PictureBox
    Me.lblTitulo = New VBLibrary.VB6Label
    Me.lblSubtitulo = New VBLibrary.VB6Label
    Me.SSTab1 = New VBLibrary.VB6SSTab
    Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
    Me.grGrid = New VBLibrary.VB6MSFlexGrid
    Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
    Me.chkSSL = New VBLibrary.VB6CheckBox
    Me.txPorta = New VBLibrary.VB6TextBox
    Me.chkHabilitado = New VBLibrary.VB6CheckBox
    Me.fraAbrangencia = New VBLibrary.VB6Frame
    Me.optAbrangencia_001 = New VBLibrary.VB6OptionButton
    Me.optAbrangencia_000 = New VBLibrary.VB6OptionButton
    Me.txSMTP = New VBLibrary.VB6TextBox
    Me.txDescricao = New VBLibrary.VB6TextBox
    Me.txCodServidor = New VBLibrary.VB6TextBox
    Me.Label7 = New VBLibrary.VB6Label
    Me.Label6 = New VBLibrary.VB6Label
    Me.Label1 = New VBLibrary.VB6Label
    Me.Label0 = New VBLibrary.VB6Label
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.picTitulo.SuspendLayout()
    CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SSTab1.SuspendLayout()
    Me.SSTab1_TabPage0.SuspendLayout()
    CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SSTab1_TabPage1.SuspendLayout()
    Me.fraAbrangencia.SuspendLayout()
    Me.SuspendLayout()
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
    Me.CRTBAR1.Size = New System.Drawing.Size(589, 39)
    Me.CRTBAR1.TabIndex = 8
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
    Me.picTitulo.Size = New System.Drawing.Size(589, 49)
    Me.picTitulo.TabIndex = 9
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
    Me.lblTitulo.Size = New System.Drawing.Size(67, 13)
    Me.lblTitulo.TabIndex = 11
    Me.lblTitulo.Text = "Servidores"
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
    Me.lblSubtitulo.Size = New System.Drawing.Size(117, 13)
    Me.lblSubtitulo.TabIndex = 10
    Me.lblSubtitulo.Text = "Cadastro de Servidores"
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
    Me.SSTab1.Size = New System.Drawing.Size(573, 225)
    Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
    Me.SSTab1.Tab = 1
    Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
    Me.SSTab1.TabIndex = 12
    Me.SSTab1.TabMaxWidth = 0.0!
    '
    'SSTab1_TabPage0
    '
    Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
    Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
    Me.SSTab1_TabPage0.Size = New System.Drawing.Size(565, 197)
    Me.SSTab1_TabPage0.TabIndex = 0
    Me.SSTab1_TabPage0.Text = "Cadastro"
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
    Me.grGrid.Cols = 4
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
    Me.grGrid.GridLineWidth = CType(0, Short)
    Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
    Me.grGrid.Location = New System.Drawing.Point(8, 12)
    Me.grGrid.Name = "grGrid"
    Me.grGrid.Redraw = False
    Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
    Me.grGrid.Size = New System.Drawing.Size(557, 181)
    Me.grGrid.TabIndex = 0
    '
    'SSTab1_TabPage1
    '
    Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage1.Controls.Add(Me.chkSSL)
    Me.SSTab1_TabPage1.Controls.Add(Me.txPorta)
    Me.SSTab1_TabPage1.Controls.Add(Me.chkHabilitado)
    Me.SSTab1_TabPage1.Controls.Add(Me.fraAbrangencia)
    Me.SSTab1_TabPage1.Controls.Add(Me.txSMTP)
    Me.SSTab1_TabPage1.Controls.Add(Me.txDescricao)
    Me.SSTab1_TabPage1.Controls.Add(Me.txCodServidor)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label7)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label6)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label0)
    Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
    Me.SSTab1_TabPage1.Size = New System.Drawing.Size(565, 197)
    Me.SSTab1_TabPage1.TabIndex = 1
    Me.SSTab1_TabPage1.Text = "..."
    '
    'chkSSL
    '
    Me.chkSSL.BackColor = System.Drawing.SystemColors.Control
    Me.chkSSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkSSL.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkSSL.Location = New System.Drawing.Point(215, 100)
    Me.chkSSL.Name = "chkSSL"
    Me.chkSSL.Size = New System.Drawing.Size(331, 17)
    Me.chkSSL.TabIndex = 18
    Me.chkSSL.Text = "Este servidor requer uma conexão segura (SSL)."
    Me.chkSSL.UseVisualStyleBackColor = False
    '
    'txPorta
    '
    Me.txPorta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txPorta.Location = New System.Drawing.Point(527, 76)
    Me.txPorta.MaxLength = 4
    Me.txPorta.Name = "txPorta"
    Me.txPorta.Size = New System.Drawing.Size(32, 20)
    Me.txPorta.TabIndex = 6
    '
    'chkHabilitado
    '
    Me.chkHabilitado.BackColor = System.Drawing.SystemColors.Control
    Me.chkHabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkHabilitado.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkHabilitado.Location = New System.Drawing.Point(470, 20)
    Me.chkHabilitado.Name = "chkHabilitado"
    Me.chkHabilitado.Size = New System.Drawing.Size(87, 15)
    Me.chkHabilitado.TabIndex = 7
    Me.chkHabilitado.Text = "Desabilitado"
    Me.chkHabilitado.UseVisualStyleBackColor = False
    '
    'fraAbrangencia
    '
    Me.fraAbrangencia.BackColor = System.Drawing.SystemColors.Control
    Me.fraAbrangencia.Controls.Add(Me.optAbrangencia_001)
    Me.fraAbrangencia.Controls.Add(Me.optAbrangencia_000)
    Me.fraAbrangencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.fraAbrangencia.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fraAbrangencia.Location = New System.Drawing.Point(16, 68)
    Me.fraAbrangencia.Name = "fraAbrangencia"
    Me.fraAbrangencia.Size = New System.Drawing.Size(153, 47)
    Me.fraAbrangencia.TabIndex = 16
    Me.fraAbrangencia.TabStop = False
    Me.fraAbrangencia.Text = "Abrangência:"
    '
    'optAbrangencia_001
    '
    Me.optAbrangencia_001.BackColor = System.Drawing.SystemColors.Control
    Me.optAbrangencia_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optAbrangencia_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optAbrangencia_001.Location = New System.Drawing.Point(72, 20)
    Me.optAbrangencia_001.Name = "optAbrangencia_001"
    Me.optAbrangencia_001.Size = New System.Drawing.Size(70, 17)
    Me.optAbrangencia_001.TabIndex = 4
    Me.optAbrangencia_001.TabStop = True
    Me.optAbrangencia_001.Text = "Empresa"
    Me.optAbrangencia_001.UseVisualStyleBackColor = False
    '
    'optAbrangencia_000
    '
    Me.optAbrangencia_000.BackColor = System.Drawing.SystemColors.Control
    Me.optAbrangencia_000.Checked = True
    Me.optAbrangencia_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optAbrangencia_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optAbrangencia_000.Location = New System.Drawing.Point(9, 20)
    Me.optAbrangencia_000.Name = "optAbrangencia_000"
    Me.optAbrangencia_000.Size = New System.Drawing.Size(59, 17)
    Me.optAbrangencia_000.TabIndex = 3
    Me.optAbrangencia_000.TabStop = True
    Me.optAbrangencia_000.Text = "Global"
    Me.optAbrangencia_000.UseVisualStyleBackColor = False
    '
    'txSMTP
    '
    Me.txSMTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txSMTP.Location = New System.Drawing.Point(215, 76)
    Me.txSMTP.MaxLength = 70
    Me.txSMTP.Name = "txSMTP"
    Me.txSMTP.Size = New System.Drawing.Size(272, 20)
    Me.txSMTP.TabIndex = 5
    '
    'txDescricao
    '
    Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txDescricao.Location = New System.Drawing.Point(176, 44)
    Me.txDescricao.MaxLength = 70
    Me.txDescricao.Name = "txDescricao"
    Me.txDescricao.Size = New System.Drawing.Size(383, 20)
    Me.txDescricao.TabIndex = 2
    '
    'txCodServidor
    '
    Me.txCodServidor.Enabled = False
    Me.txCodServidor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCodServidor.Location = New System.Drawing.Point(16, 44)
    Me.txCodServidor.MaxLength = 20
    Me.txCodServidor.Name = "txCodServidor"
    Me.txCodServidor.Size = New System.Drawing.Size(153, 20)
    Me.txCodServidor.TabIndex = 1
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.BackColor = System.Drawing.SystemColors.Control
    Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label7.Location = New System.Drawing.Point(496, 79)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(32, 13)
    Me.Label7.TabIndex = 17
    Me.Label7.Text = "Porta"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.BackColor = System.Drawing.SystemColors.Control
    Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(176, 79)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(37, 13)
    Me.Label6.TabIndex = 15
    Me.Label6.Text = "SMTP"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(173, 28)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(55, 13)
    Me.Label1.TabIndex = 14
    Me.Label1.Text = "Descrição"
    '
    'Label0
    '
    Me.Label0.AutoSize = True
    Me.Label0.BackColor = System.Drawing.SystemColors.Control
    Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label0.Location = New System.Drawing.Point(14, 28)
    Me.Label0.Name = "Label0"
    Me.Label0.Size = New System.Drawing.Size(82, 13)
    Me.Label0.TabIndex = 13
    Me.Label0.Text = "Código Servidor"
    '
    'f77CadServidor
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
    Me.ClientSize = New System.Drawing.Size(589, 330)
    Me.Controls.Add(Me.CRTBAR1)
    Me.Controls.Add(Me.picTitulo)
    Me.Controls.Add(Me.SSTab1)
    Me.HelpContextID = 10140000
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(0, 4)
    Me.MaxButton = False
    Me.MDIChild = True
    Me.MinButton = False
    Me.MinimizeBox = False
    Me.Name = "f77CadServidor"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Cadastros"
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
    Me.picTitulo.ResumeLayout(False)
    Me.picTitulo.PerformLayout()
    CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SSTab1.ResumeLayout(False)
    Me.SSTab1_TabPage0.ResumeLayout(False)
    CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SSTab1_TabPage1.ResumeLayout(False)
    Me.SSTab1_TabPage1.PerformLayout()
    Me.fraAbrangencia.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Public optAbrangencia As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
  Public WithEvents picTitulo As VBLibrary.VB6PictureBox
  Public WithEvents lblTitulo As VBLibrary.VB6Label
  Public WithEvents lblSubtitulo As VBLibrary.VB6Label
  Public WithEvents SSTab1 As VBLibrary.VB6SSTab
  Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
  Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
  Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
  Public WithEvents chkSSL As VBLibrary.VB6CheckBox
  Public WithEvents txPorta As VBLibrary.VB6TextBox
  Public WithEvents chkHabilitado As VBLibrary.VB6CheckBox
  Public WithEvents fraAbrangencia As VBLibrary.VB6Frame
  Public WithEvents optAbrangencia_001 As VBLibrary.VB6OptionButton
  Public WithEvents optAbrangencia_000 As VBLibrary.VB6OptionButton
  Public WithEvents txSMTP As VBLibrary.VB6TextBox
  Public WithEvents txDescricao As VBLibrary.VB6TextBox
  Public WithEvents txCodServidor As VBLibrary.VB6TextBox
  Public WithEvents Label7 As VBLibrary.VB6Label
  Public WithEvents Label6 As VBLibrary.VB6Label
  Public WithEvents Label1 As VBLibrary.VB6Label
  Public WithEvents Label0 As VBLibrary.VB6Label
End Class
