<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77VincAgenciaxGrupo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77VincAgenciaxGrupo))
        Me.cmdGrupo = New VBLibrary.VB6CommandButton
        Me.cmdTodDes = New VBLibrary.VB6CommandButton
        Me.cmdTodSel = New VBLibrary.VB6CommandButton
        Me.lstGrupo = New VBLibrary.VB6CheckedListBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdGrupo
        '
        Me.cmdGrupo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGrupo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGrupo.Location = New System.Drawing.Point(3, 312)
        Me.cmdGrupo.Name = "cmdGrupo"
        Me.cmdGrupo.Size = New System.Drawing.Size(100, 21)
        Me.cmdGrupo.TabIndex = 4
        Me.cmdGrupo.Text = "Grupo Bancário"
        Me.cmdGrupo.UseVisualStyleBackColor = False
        '
        'cmdTodDes
        '
        Me.cmdTodDes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes.Location = New System.Drawing.Point(136, 312)
        Me.cmdTodDes.Name = "cmdTodDes"
        Me.cmdTodDes.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes.TabIndex = 3
        Me.cmdTodDes.Text = "&Desmarca Todos"
        Me.cmdTodDes.UseVisualStyleBackColor = False
        '
        'cmdTodSel
        '
        Me.cmdTodSel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel.Location = New System.Drawing.Point(237, 312)
        Me.cmdTodSel.Name = "cmdTodSel"
        Me.cmdTodSel.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel.TabIndex = 2
        Me.cmdTodSel.Text = "&Seleciona Todos"
        Me.cmdTodSel.UseVisualStyleBackColor = False
        '
        'lstGrupo
        '
        Me.lstGrupo.CheckOnClick = True
        Me.lstGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGrupo.Location = New System.Drawing.Point(3, 48)
        Me.lstGrupo.Name = "lstGrupo"
        Me.lstGrupo.Size = New System.Drawing.Size(333, 259)
        Me.lstGrupo.Sorted = True
        Me.lstGrupo.TabIndex = 1
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 0)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(341, 39)
        Me.CRTBAR1.TabIndex = 0
        '
        'f77VincAgenciaxGrupo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(341, 339)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.cmdGrupo)
        Me.Controls.Add(Me.cmdTodDes)
        Me.Controls.Add(Me.cmdTodSel)
        Me.Controls.Add(Me.lstGrupo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77VincAgenciaxGrupo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Grupos de Bancos vinculados a Agência - "
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdGrupo As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodDes As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodSel As VBLibrary.VB6CommandButton
    Public WithEvents lstGrupo As VBLibrary.VB6CheckedListBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
