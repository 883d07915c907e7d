<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F77CadLOT_SDT_MO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F77CadLOT_SDT_MO))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label20 = New VBLibrary.VB6Label
        Me.Label17 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.msfDados = New VBLibrary.VB6MSFlexGrid
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.Label1_000 = New VBLibrary.VB6Label
        Me.lblDen_000 = New VBLibrary.VB6Label
        Me.Label1_001 = New VBLibrary.VB6Label
        Me.lblDen_001 = New VBLibrary.VB6Label
        Me.Label1_002 = New VBLibrary.VB6Label
        Me.lblDen_002 = New VBLibrary.VB6Label
        Me.txtCod_000 = New VBLibrary.VB6TextBox
        Me.PL1 = New CRPLst80.PL
        Me.cmdPL1_000 = New VBLibrary.VB6CommandButton
        Me.txtCod_001 = New VBLibrary.VB6TextBox
        Me.cmdPL1_001 = New VBLibrary.VB6CommandButton
        Me.txtCod_002 = New VBLibrary.VB6TextBox
        Me.cmdPL1_002 = New VBLibrary.VB6CommandButton
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.msfDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.Picture1.Size = New System.Drawing.Size(966, 49)
        Me.Picture1.TabIndex = 5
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
        Me.Label20.Size = New System.Drawing.Size(306, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Cadastro de Centro Custo x Sindicato x Mão de Obra"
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
        Me.Label17.Size = New System.Drawing.Size(389, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Cadastra as vinculações entre os Centros de Custo x Sindicatos x Mãos de Obra."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(966, 39)
        Me.CRTBAR1.TabIndex = 4
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(4, 105)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(959, 461)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 0
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.msfDados)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(951, 433)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Cadastro"
        '
        'msfDados
        '
        Me.msfDados.AllowBigSelection = False
        Me.msfDados.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.msfDados.BackColorBkg = System.Drawing.Color.Empty
        Me.msfDados.BackColorFixed = System.Drawing.Color.Empty
        Me.msfDados.BackColorSel = System.Drawing.Color.Empty
        Me.msfDados.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.msfDados.FixedCols = 0
        Me.msfDados.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.msfDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msfDados.ForeColorFixed = System.Drawing.Color.Empty
        Me.msfDados.ForeColorSel = System.Drawing.Color.Empty
        Me.msfDados.FormatString = Nothing
        Me.msfDados.GridColor = System.Drawing.Color.Empty
        Me.msfDados.GridColorFixed = System.Drawing.Color.Empty
        Me.msfDados.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfDados.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfDados.GridLineWidth = CType(0, Short)
        Me.msfDados.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.msfDados.Location = New System.Drawing.Point(12, 20)
        Me.msfDados.Name = "msfDados"
        Me.msfDados.Redraw = False
        Me.msfDados.Size = New System.Drawing.Size(935, 408)
        Me.msfDados.TabIndex = 2
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblDen_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblDen_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1_002)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblDen_002)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtCod_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.PL1)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPL1_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtCod_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPL1_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtCod_002)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPL1_002)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(951, 433)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'Label1_000
        '
        Me.Label1_000.AutoSize = True
        Me.Label1_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_000.Location = New System.Drawing.Point(35, 23)
        Me.Label1_000.Name = "Label1_000"
        Me.Label1_000.Size = New System.Drawing.Size(46, 13)
        Me.Label1_000.TabIndex = 1
        Me.Label1_000.Text = "Lotação"
        Me.Label1_000.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDen_000
        '
        Me.lblDen_000.BackColor = System.Drawing.SystemColors.Control
        Me.lblDen_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDen_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDen_000.ForeColor = System.Drawing.Color.Blue
        Me.lblDen_000.Location = New System.Drawing.Point(248, 24)
        Me.lblDen_000.Name = "lblDen_000"
        Me.lblDen_000.Size = New System.Drawing.Size(536, 13)
        Me.lblDen_000.TabIndex = 9
        Me.lblDen_000.Text = "lblDen"
        '
        'Label1_001
        '
        Me.Label1_001.AutoSize = True
        Me.Label1_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_001.Location = New System.Drawing.Point(30, 57)
        Me.Label1_001.Name = "Label1_001"
        Me.Label1_001.Size = New System.Drawing.Size(51, 13)
        Me.Label1_001.TabIndex = 10
        Me.Label1_001.Text = "Sindicato"
        Me.Label1_001.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDen_001
        '
        Me.lblDen_001.BackColor = System.Drawing.SystemColors.Control
        Me.lblDen_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDen_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDen_001.ForeColor = System.Drawing.Color.Blue
        Me.lblDen_001.Location = New System.Drawing.Point(248, 58)
        Me.lblDen_001.Name = "lblDen_001"
        Me.lblDen_001.Size = New System.Drawing.Size(536, 13)
        Me.lblDen_001.TabIndex = 13
        Me.lblDen_001.Text = "lblDen"
        '
        'Label1_002
        '
        Me.Label1_002.AutoSize = True
        Me.Label1_002.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_002.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_002.Location = New System.Drawing.Point(13, 91)
        Me.Label1_002.Name = "Label1_002"
        Me.Label1_002.Size = New System.Drawing.Size(69, 13)
        Me.Label1_002.TabIndex = 14
        Me.Label1_002.Text = "Mão de Obra"
        Me.Label1_002.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDen_002
        '
        Me.lblDen_002.BackColor = System.Drawing.SystemColors.Control
        Me.lblDen_002.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDen_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDen_002.ForeColor = System.Drawing.Color.Blue
        Me.lblDen_002.Location = New System.Drawing.Point(248, 92)
        Me.lblDen_002.Name = "lblDen_002"
        Me.lblDen_002.Size = New System.Drawing.Size(536, 13)
        Me.lblDen_002.TabIndex = 17
        Me.lblDen_002.Text = "lblDen"
        '
        'txtCod_000
        '
        Me.txtCod_000.Enabled = False
        Me.txtCod_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCod_000.Location = New System.Drawing.Point(84, 20)
        Me.txtCod_000.MaxLength = 17
        Me.txtCod_000.Name = "txtCod_000"
        Me.txtCod_000.ReadOnly = True
        Me.txtCod_000.Size = New System.Drawing.Size(133, 20)
        Me.txtCod_000.TabIndex = 3
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(8, 4)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 18
        '
        'cmdPL1_000
        '
        Me.cmdPL1_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPL1_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL1_000.Location = New System.Drawing.Point(219, 19)
        Me.cmdPL1_000.Name = "cmdPL1_000"
        Me.cmdPL1_000.Size = New System.Drawing.Size(26, 22)
        Me.cmdPL1_000.TabIndex = 8
        Me.cmdPL1_000.Text = "..."
        Me.cmdPL1_000.UseVisualStyleBackColor = False
        '
        'txtCod_001
        '
        Me.txtCod_001.Enabled = False
        Me.txtCod_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCod_001.Location = New System.Drawing.Point(84, 54)
        Me.txtCod_001.MaxLength = 17
        Me.txtCod_001.Name = "txtCod_001"
        Me.txtCod_001.ReadOnly = True
        Me.txtCod_001.Size = New System.Drawing.Size(133, 20)
        Me.txtCod_001.TabIndex = 11
        '
        'cmdPL1_001
        '
        Me.cmdPL1_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPL1_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL1_001.Location = New System.Drawing.Point(219, 53)
        Me.cmdPL1_001.Name = "cmdPL1_001"
        Me.cmdPL1_001.Size = New System.Drawing.Size(26, 22)
        Me.cmdPL1_001.TabIndex = 12
        Me.cmdPL1_001.Text = "..."
        Me.cmdPL1_001.UseVisualStyleBackColor = False
        '
        'txtCod_002
        '
        Me.txtCod_002.Enabled = False
        Me.txtCod_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCod_002.Location = New System.Drawing.Point(84, 88)
        Me.txtCod_002.MaxLength = 17
        Me.txtCod_002.Name = "txtCod_002"
        Me.txtCod_002.ReadOnly = True
        Me.txtCod_002.Size = New System.Drawing.Size(133, 20)
        Me.txtCod_002.TabIndex = 15
        '
        'cmdPL1_002
        '
        Me.cmdPL1_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL1_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPL1_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL1_002.Location = New System.Drawing.Point(219, 87)
        Me.cmdPL1_002.Name = "cmdPL1_002"
        Me.cmdPL1_002.Size = New System.Drawing.Size(26, 22)
        Me.cmdPL1_002.TabIndex = 16
        Me.cmdPL1_002.Text = "..."
        Me.cmdPL1_002.UseVisualStyleBackColor = False
        '
        'F77CadLOT_SDT_MO
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(966, 575)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(149, 137)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "F77CadLOT_SDT_MO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.msfDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public cmdPL1 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public txtCod As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public lblDen As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public Label1 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label20 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents msfDados As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label1_000 As VBLibrary.VB6Label
    Public WithEvents lblDen_000 As VBLibrary.VB6Label
    Public WithEvents Label1_001 As VBLibrary.VB6Label
    Public WithEvents lblDen_001 As VBLibrary.VB6Label
    Public WithEvents Label1_002 As VBLibrary.VB6Label
    Public WithEvents lblDen_002 As VBLibrary.VB6Label
    Public WithEvents txtCod_000 As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents cmdPL1_000 As VBLibrary.VB6CommandButton
    Public WithEvents txtCod_001 As VBLibrary.VB6TextBox
    Public WithEvents cmdPL1_001 As VBLibrary.VB6CommandButton
    Public WithEvents txtCod_002 As VBLibrary.VB6TextBox
    Public WithEvents cmdPL1_002 As VBLibrary.VB6CommandButton
End Class
