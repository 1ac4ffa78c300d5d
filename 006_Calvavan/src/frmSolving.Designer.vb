<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSolving
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSolving))
        Me.BH_Solving = New System.Windows.Forms.ToolStrip
        Me.btnSolving = New System.Windows.Forms.ToolStripButton
        Me.btnStopSolving = New System.Windows.Forms.ToolStripButton
        Me.tbPrioridadHiloSolver = New System.Windows.Forms.TrackBar
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip
        Me.PanelSolver = New System.Windows.Forms.ToolStripStatusLabel
        Me.PanelStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.txtLogSolving = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblTiempoLimite = New System.Windows.Forms.Label
        Me.lblTiempo = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblNodos = New System.Windows.Forms.Label
        Me.lblIteraciones = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblFOlim = New System.Windows.Forms.Label
        Me.lblFO = New System.Windows.Forms.Label
        Me.pgbTiempo = New System.Windows.Forms.ProgressBar
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn1aFactible = New System.Windows.Forms.ToolStripButton
        Me.BH_Solving.SuspendLayout()
        CType(Me.tbPrioridadHiloSolver, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusBar1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'BH_Solving
        '
        resources.ApplyResources(Me.BH_Solving, "BH_Solving")
        Me.BH_Solving.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BH_Solving.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.BH_Solving.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSolving, Me.btnStopSolving, Me.ToolStripButton1, Me.btn1aFactible})
        Me.BH_Solving.Name = "BH_Solving"
        '
        'btnSolving
        '
        Me.btnSolving.Checked = True
        Me.btnSolving.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnSolving.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnSolving, "btnSolving")
        Me.btnSolving.Name = "btnSolving"
        '
        'btnStopSolving
        '
        Me.btnStopSolving.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnStopSolving, "btnStopSolving")
        Me.btnStopSolving.Name = "btnStopSolving"
        '
        'tbPrioridadHiloSolver
        '
        resources.ApplyResources(Me.tbPrioridadHiloSolver, "tbPrioridadHiloSolver")
        Me.tbPrioridadHiloSolver.Maximum = 4
        Me.tbPrioridadHiloSolver.Name = "tbPrioridadHiloSolver"
        Me.tbPrioridadHiloSolver.Value = 2
        '
        'StatusBar1
        '
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PanelSolver, Me.PanelStatus})
        resources.ApplyResources(Me.StatusBar1, "StatusBar1")
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.ShowItemToolTips = True
        Me.StatusBar1.SizingGrip = False
        '
        'PanelSolver
        '
        Me.PanelSolver.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.PanelSolver.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        resources.ApplyResources(Me.PanelSolver, "PanelSolver")
        Me.PanelSolver.Name = "PanelSolver"
        '
        'PanelStatus
        '
        Me.PanelStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.PanelStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        resources.ApplyResources(Me.PanelStatus, "PanelStatus")
        Me.PanelStatus.Name = "PanelStatus"
        Me.PanelStatus.Spring = True
        '
        'txtLogSolving
        '
        Me.txtLogSolving.AcceptsReturn = True
        Me.txtLogSolving.AcceptsTab = True
        Me.txtLogSolving.BackColor = System.Drawing.Color.White
        Me.txtLogSolving.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtLogSolving, "txtLogSolving")
        Me.txtLogSolving.ForeColor = System.Drawing.Color.Maroon
        Me.txtLogSolving.Name = "txtLogSolving"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblTiempoLimite)
        Me.GroupBox1.Controls.Add(Me.lblTiempo)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblTiempoLimite
        '
        Me.lblTiempoLimite.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblTiempoLimite, "lblTiempoLimite")
        Me.lblTiempoLimite.Name = "lblTiempoLimite"
        '
        'lblTiempo
        '
        Me.lblTiempo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblTiempo, "lblTiempo")
        Me.lblTiempo.Name = "lblTiempo"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblNodos)
        Me.GroupBox2.Controls.Add(Me.lblIteraciones)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'lblNodos
        '
        Me.lblNodos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblNodos, "lblNodos")
        Me.lblNodos.Name = "lblNodos"
        '
        'lblIteraciones
        '
        Me.lblIteraciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblIteraciones, "lblIteraciones")
        Me.lblIteraciones.Name = "lblIteraciones"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblFOlim)
        Me.GroupBox3.Controls.Add(Me.lblFO)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'lblFOlim
        '
        Me.lblFOlim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblFOlim, "lblFOlim")
        Me.lblFOlim.Name = "lblFOlim"
        '
        'lblFO
        '
        Me.lblFO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblFO, "lblFO")
        Me.lblFO.Name = "lblFO"
        '
        'pgbTiempo
        '
        resources.ApplyResources(Me.pgbTiempo, "pgbTiempo")
        Me.pgbTiempo.Name = "pgbTiempo"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BH_Solving)
        Me.GroupBox4.Controls.Add(Me.tbPrioridadHiloSolver)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        '
        'btn1aFactible
        '
        Me.btn1aFactible.Checked = True
        Me.btn1aFactible.CheckOnClick = True
        Me.btn1aFactible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btn1aFactible.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn1aFactible, "btn1aFactible")
        Me.btn1aFactible.Name = "btn1aFactible"
        '
        'frmSolving
        '
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.pgbTiempo)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtLogSolving)
        Me.Controls.Add(Me.StatusBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSolving"
        Me.TopMost = True
        Me.BH_Solving.ResumeLayout(False)
        Me.BH_Solving.PerformLayout()
        CType(Me.tbPrioridadHiloSolver, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents BH_Solving As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSolving As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnStopSolving As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Friend WithEvents PanelSolver As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtLogSolving As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTiempoLimite As System.Windows.Forms.Label
    Friend WithEvents lblTiempo As System.Windows.Forms.Label
    Friend WithEvents PanelStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNodos As System.Windows.Forms.Label
    Friend WithEvents lblIteraciones As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFOlim As System.Windows.Forms.Label
    Friend WithEvents lblFO As System.Windows.Forms.Label
    Friend WithEvents pgbTiempo As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn1aFactible As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbPrioridadHiloSolver As System.Windows.Forms.TrackBar
End Class
