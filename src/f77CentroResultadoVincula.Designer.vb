<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CentroResultadoVincula
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CentroResultadoVincula))
		Me.StatusBar1 = New VBLibrary.VB6StatusBar
		Me.StatusBar1_Control = New System.Windows.Forms.StatusStrip
		Me.StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.StatusBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label4 = New VBLibrary.VB6Label
		Me.Label9 = New VBLibrary.VB6Label
		Me.grCot = New VBLibrary.VB6MSFlexGrid
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		CType(Me.StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StatusBar1_Control.SuspendLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.grCot, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'StatusBar1
		'
		Me.StatusBar1.Location = New System.Drawing.Point(0, 88)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Size = New System.Drawing.Size(2, 2)
		Me.StatusBar1.StatusStrip = Me.StatusBar1_Control
		'
		'StatusBar1_Control
		'
		Me.StatusBar1_Control.BackColor = System.Drawing.SystemColors.Control
		Me.StatusBar1_Control.Dock = System.Windows.Forms.DockStyle.None
		Me.StatusBar1_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StatusBar1_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBar1_Panel1, Me.StatusBar1_Panel2})
		Me.StatusBar1_Control.Location = New System.Drawing.Point(0, 88)
		Me.StatusBar1_Control.Name = "StatusBar1_Control"
		Me.StatusBar1_Control.ShowItemToolTips = True
		Me.StatusBar1_Control.Size = New System.Drawing.Size(213, 22)
		Me.StatusBar1_Control.TabIndex = 5
		'
		'StatusBar1_Panel1
		'
		Me.StatusBar1_Panel1.AutoSize = False
		Me.StatusBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusBar1_Panel1.DoubleClickEnabled = True
		Me.StatusBar1_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StatusBar1_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StatusBar1_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusBar1_Panel1.Name = "StatusBar1_Panel1"
		Me.StatusBar1_Panel1.Size = New System.Drawing.Size(98, 17)
		Me.StatusBar1_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2000" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusBar1_Panel1.ToolTipText = "Código do Centro de Resultado"
		'
		'StatusBar1_Panel2
		'
		Me.StatusBar1_Panel2.AutoSize = False
		Me.StatusBar1_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusBar1_Panel2.DoubleClickEnabled = True
		Me.StatusBar1_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StatusBar1_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StatusBar1_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusBar1_Panel2.Name = "StatusBar1_Panel2"
		Me.StatusBar1_Panel2.Size = New System.Drawing.Size(98, 17)
		Me.StatusBar1_Panel2.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.StatusBar1_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusBar1_Panel2.ToolTipText = "Denominação do Centro de Resultado"
		'
		'Picture1
		'
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label4)
		Me.Picture1.Controls.Add(Me.Label9)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(474, 49)
		Me.Picture1.TabIndex = 1
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(12, 4)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(220, 13)
		Me.Label4.TabIndex = 3
		Me.Label4.Text = "Vinculação de Centros de Resultados"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(32, 24)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(278, 13)
		Me.Label9.TabIndex = 2
		Me.Label9.Text = "Vincula os Centros de Resultados aos Centros de Custos."
		'
		'grCot
		'
		Me.grCot.AllowBigSelection = False
		Me.grCot.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
		Me.grCot.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.grCot.BackColorBkg = System.Drawing.Color.Empty
		Me.grCot.BackColorFixed = System.Drawing.Color.Empty
		Me.grCot.BackColorSel = System.Drawing.Color.Empty
		Me.grCot.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.grCot.FixedCols = 0
		Me.grCot.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
		Me.grCot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grCot.ForeColorFixed = System.Drawing.Color.Empty
		Me.grCot.ForeColorSel = System.Drawing.Color.Empty
		Me.grCot.FormatString = Nothing
		Me.grCot.GridColor = System.Drawing.Color.Empty
		Me.grCot.GridColorFixed = System.Drawing.Color.Empty
		Me.grCot.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grCot.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grCot.GridLineWidth = CType(0, Short)
		Me.grCot.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
		Me.grCot.Location = New System.Drawing.Point(4, 112)
		Me.grCot.Name = "grCot"
		Me.grCot.Redraw = False
		Me.grCot.Size = New System.Drawing.Size(467, 313)
		Me.grCot.TabIndex = 0
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(474, 39)
		Me.CRTBAR1.TabIndex = 4
		'
		'f77CentroResultadoVincula
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(474, 429)
		Me.Controls.Add(Me.StatusBar1)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.grCot)
		Me.Controls.Add(Me.StatusBar1_Control)
		Me.HelpContextID = 10108100
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(70, 68)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f77CentroResultadoVincula"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Centros de Resultado"
		CType(Me.StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.StatusBar1_Control.ResumeLayout(False)
		Me.StatusBar1_Control.PerformLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.grCot, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents StatusBar1 As VBLibrary.VB6StatusBar
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents grCot As VBLibrary.VB6MSFlexGrid
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents StatusBar1_Control As System.Windows.Forms.StatusStrip
    Public WithEvents StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents StatusBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
#End Region 
End Class
