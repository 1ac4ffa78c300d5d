<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNuevoAleatorio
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents udTNodos As System.Windows.Forms.NumericUpDown
    Friend WithEvents udTArcos As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCrear As System.Windows.Forms.Button
    Friend WithEvents chkArcosMismoNodo As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNuevoAleatorio))
        Me.btnCrear = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkArcosMismoNodo = New System.Windows.Forms.CheckBox
        Me.udTNodos = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.udTArcos = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.udTNodos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTArcos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCrear
        '
        Me.btnCrear.Location = New System.Drawing.Point(176, 112)
        Me.btnCrear.Name = "btnCrear"
        Me.btnCrear.Size = New System.Drawing.Size(88, 24)
        Me.btnCrear.TabIndex = 5
        Me.btnCrear.Text = "Crear"
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(272, 112)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 24)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "Cancelar"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkArcosMismoNodo)
        Me.GroupBox1.Controls.Add(Me.udTNodos)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.udTArcos)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 96)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'chkArcosMismoNodo
        '
        Me.chkArcosMismoNodo.Location = New System.Drawing.Point(16, 56)
        Me.chkArcosMismoNodo.Name = "chkArcosMismoNodo"
        Me.chkArcosMismoNodo.Size = New System.Drawing.Size(232, 24)
        Me.chkArcosMismoNodo.TabIndex = 12
        Me.chkArcosMismoNodo.Text = "Arcos sobre un mismo nodo"
        '
        'udTNodos
        '
        Me.udTNodos.Location = New System.Drawing.Point(88, 24)
        Me.udTNodos.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.udTNodos.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udTNodos.Name = "udTNodos"
        Me.udTNodos.Size = New System.Drawing.Size(56, 20)
        Me.udTNodos.TabIndex = 11
        Me.udTNodos.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Total Nodos:"
        '
        'udTArcos
        '
        Me.udTArcos.Location = New System.Drawing.Point(280, 24)
        Me.udTArcos.Name = "udTArcos"
        Me.udTArcos.Size = New System.Drawing.Size(56, 20)
        Me.udTArcos.TabIndex = 11
        Me.udTArcos.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(160, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Densidad de Arcos (%):"
        '
        'frmNuevoAleatorio
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(368, 143)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCrear)
        Me.Controls.Add(Me.btnCancelar)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNuevoAleatorio"
        Me.Text = "Calvavan - Opciones de generación de grafo aleatorio"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.udTNodos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTArcos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
