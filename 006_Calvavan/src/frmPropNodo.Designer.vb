<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPropNodo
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

    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblXYNodo As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEtiquetaNodo As System.Windows.Forms.TextBox
    Friend WithEvents txtCosteNodo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents udRadioNodo As System.Windows.Forms.NumericUpDown
    Friend WithEvents udTrazoNodo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblColorNodo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rbEstiloNodoCuadrado As System.Windows.Forms.RadioButton
    Friend WithEvents rbEstiloNodoCirculo As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancelar As System.Windows.Forms.Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPropNodo))
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblXYNodo = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEtiquetaNodo = New System.Windows.Forms.TextBox
        Me.txtCosteNodo = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.udRadioNodo = New System.Windows.Forms.NumericUpDown
        Me.udTrazoNodo = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblColorNodo = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.rbEstiloNodoCirculo = New System.Windows.Forms.RadioButton
        Me.rbEstiloNodoCuadrado = New System.Windows.Forms.RadioButton
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.udRadioNodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTrazoNodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAceptar.Location = New System.Drawing.Point(12, 311)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(80, 24)
        Me.btnAceptar.TabIndex = 0
        Me.btnAceptar.Text = "Aceptar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancelar.Location = New System.Drawing.Point(115, 311)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "Cancelar"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.lblXYNodo)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(207, 305)
        Me.Panel1.TabIndex = 19
        '
        'lblXYNodo
        '
        Me.lblXYNodo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblXYNodo.Location = New System.Drawing.Point(14, 9)
        Me.lblXYNodo.Name = "lblXYNodo"
        Me.lblXYNodo.Size = New System.Drawing.Size(181, 56)
        Me.lblXYNodo.TabIndex = 20
        Me.lblXYNodo.Text = "..."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtEtiquetaNodo)
        Me.GroupBox1.Controls.Add(Me.txtCosteNodo)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(181, 81)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Valores"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Etiqueta:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Valor:"
        '
        'txtEtiquetaNodo
        '
        Me.txtEtiquetaNodo.Location = New System.Drawing.Point(87, 21)
        Me.txtEtiquetaNodo.Name = "txtEtiquetaNodo"
        Me.txtEtiquetaNodo.Size = New System.Drawing.Size(88, 20)
        Me.txtEtiquetaNodo.TabIndex = 6
        '
        'txtCosteNodo
        '
        Me.txtCosteNodo.Location = New System.Drawing.Point(103, 45)
        Me.txtCosteNodo.Name = "txtCosteNodo"
        Me.txtCosteNodo.Size = New System.Drawing.Size(72, 20)
        Me.txtCosteNodo.TabIndex = 7
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbEstiloNodoCuadrado)
        Me.GroupBox4.Controls.Add(Me.rbEstiloNodoCirculo)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.udRadioNodo)
        Me.GroupBox4.Controls.Add(Me.udTrazoNodo)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.lblColorNodo)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 155)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(183, 136)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Formato"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Radio: "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'udRadioNodo
        '
        Me.udRadioNodo.Location = New System.Drawing.Point(56, 46)
        Me.udRadioNodo.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.udRadioNodo.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udRadioNodo.Name = "udRadioNodo"
        Me.udRadioNodo.Size = New System.Drawing.Size(48, 20)
        Me.udRadioNodo.TabIndex = 9
        Me.udRadioNodo.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'udTrazoNodo
        '
        Me.udTrazoNodo.Location = New System.Drawing.Point(56, 18)
        Me.udTrazoNodo.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udTrazoNodo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udTrazoNodo.Name = "udTrazoNodo"
        Me.udTrazoNodo.Size = New System.Drawing.Size(48, 20)
        Me.udTrazoNodo.TabIndex = 3
        Me.udTrazoNodo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 24)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Trazo: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorNodo
        '
        Me.lblColorNodo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblColorNodo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorNodo.Location = New System.Drawing.Point(112, 16)
        Me.lblColorNodo.Name = "lblColorNodo"
        Me.lblColorNodo.Size = New System.Drawing.Size(24, 24)
        Me.lblColorNodo.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(112, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "px"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbEstiloNodoCirculo
        '
        Me.rbEstiloNodoCirculo.AutoSize = True
        Me.rbEstiloNodoCirculo.Checked = True
        Me.rbEstiloNodoCirculo.Location = New System.Drawing.Point(56, 79)
        Me.rbEstiloNodoCirculo.Name = "rbEstiloNodoCirculo"
        Me.rbEstiloNodoCirculo.Size = New System.Drawing.Size(58, 17)
        Me.rbEstiloNodoCirculo.TabIndex = 18
        Me.rbEstiloNodoCirculo.TabStop = True
        Me.rbEstiloNodoCirculo.Text = "círculo"
        Me.rbEstiloNodoCirculo.UseVisualStyleBackColor = True
        '
        'rbEstiloNodoCuadrado
        '
        Me.rbEstiloNodoCuadrado.AutoSize = True
        Me.rbEstiloNodoCuadrado.Location = New System.Drawing.Point(56, 102)
        Me.rbEstiloNodoCuadrado.Name = "rbEstiloNodoCuadrado"
        Me.rbEstiloNodoCuadrado.Size = New System.Drawing.Size(70, 17)
        Me.rbEstiloNodoCuadrado.TabIndex = 19
        Me.rbEstiloNodoCuadrado.Text = "cuadrado"
        Me.rbEstiloNodoCuadrado.UseVisualStyleBackColor = True
        '
        'frmPropNodo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(207, 341)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPropNodo"
        Me.Text = "Calvavan - Editar Nodo"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.udRadioNodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTrazoNodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
