<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPropArco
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

    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtminArco As System.Windows.Forms.TextBox
    Friend WithEvents txtmaxArco As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcostArco As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents udTrazoArco As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkBArco As System.Windows.Forms.CheckBox
    Friend WithEvents lblArco As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEstiloPF3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbEstiloPF2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbEstiloPF1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbEstiloPF0 As System.Windows.Forms.RadioButton
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents lblColorArco As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPropArco))
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.udTrazoArco = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkBArco = New System.Windows.Forms.CheckBox
        Me.lblColorArco = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtminArco = New System.Windows.Forms.TextBox
        Me.txtmaxArco = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtcostArco = New System.Windows.Forms.TextBox
        Me.lblArco = New System.Windows.Forms.Label
        Me.rbEstiloPF0 = New System.Windows.Forms.RadioButton
        Me.rbEstiloPF1 = New System.Windows.Forms.RadioButton
        Me.rbEstiloPF2 = New System.Windows.Forms.RadioButton
        Me.rbEstiloPF3 = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.udTrazoArco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.Location = New System.Drawing.Point(128, 189)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "Cancelar"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.lblArco)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(238, 179)
        Me.Panel1.TabIndex = 15
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.udTrazoArco)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkBArco)
        Me.GroupBox1.Controls.Add(Me.lblColorArco)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 182)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(191, 214)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Formato"
        '
        'udTrazoArco
        '
        Me.udTrazoArco.Location = New System.Drawing.Point(59, 18)
        Me.udTrazoArco.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.udTrazoArco.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udTrazoArco.Name = "udTrazoArco"
        Me.udTrazoArco.Size = New System.Drawing.Size(48, 20)
        Me.udTrazoArco.TabIndex = 15
        Me.udTrazoArco.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 24)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Trazo: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkBArco
        '
        Me.chkBArco.Location = New System.Drawing.Point(17, 44)
        Me.chkBArco.Name = "chkBArco"
        Me.chkBArco.Size = New System.Drawing.Size(122, 20)
        Me.chkBArco.TabIndex = 17
        Me.chkBArco.Text = "Simétrico"
        Me.chkBArco.Visible = False
        '
        'lblColorArco
        '
        Me.lblColorArco.BackColor = System.Drawing.Color.Black
        Me.lblColorArco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorArco.Location = New System.Drawing.Point(115, 16)
        Me.lblColorArco.Name = "lblColorArco"
        Me.lblColorArco.Size = New System.Drawing.Size(24, 24)
        Me.lblColorArco.TabIndex = 16
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtminArco)
        Me.GroupBox2.Controls.Add(Me.txtmaxArco)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtcostArco)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 72)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(191, 104)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Valores"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Mínimo:"
        '
        'txtminArco
        '
        Me.txtminArco.Location = New System.Drawing.Point(98, 16)
        Me.txtminArco.Name = "txtminArco"
        Me.txtminArco.Size = New System.Drawing.Size(72, 20)
        Me.txtminArco.TabIndex = 21
        '
        'txtmaxArco
        '
        Me.txtmaxArco.Location = New System.Drawing.Point(98, 40)
        Me.txtmaxArco.Name = "txtmaxArco"
        Me.txtmaxArco.Size = New System.Drawing.Size(72, 20)
        Me.txtmaxArco.TabIndex = 22
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Máximo:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Coste:"
        '
        'txtcostArco
        '
        Me.txtcostArco.Location = New System.Drawing.Point(98, 64)
        Me.txtcostArco.Name = "txtcostArco"
        Me.txtcostArco.Size = New System.Drawing.Size(72, 20)
        Me.txtcostArco.TabIndex = 23
        '
        'lblArco
        '
        Me.lblArco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblArco.Location = New System.Drawing.Point(15, 11)
        Me.lblArco.Name = "lblArco"
        Me.lblArco.Size = New System.Drawing.Size(191, 56)
        Me.lblArco.TabIndex = 7
        Me.lblArco.Text = "..."
        '
        'rbEstiloPF0
        '
        Me.rbEstiloPF0.Image = CType(resources.GetObject("rbEstiloPF0.Image"), System.Drawing.Image)
        Me.rbEstiloPF0.Location = New System.Drawing.Point(27, 10)
        Me.rbEstiloPF0.Name = "rbEstiloPF0"
        Me.rbEstiloPF0.Size = New System.Drawing.Size(72, 37)
        Me.rbEstiloPF0.TabIndex = 0
        Me.rbEstiloPF0.TabStop = True
        Me.rbEstiloPF0.UseVisualStyleBackColor = True
        '
        'rbEstiloPF1
        '
        Me.rbEstiloPF1.Image = CType(resources.GetObject("rbEstiloPF1.Image"), System.Drawing.Image)
        Me.rbEstiloPF1.Location = New System.Drawing.Point(27, 41)
        Me.rbEstiloPF1.Name = "rbEstiloPF1"
        Me.rbEstiloPF1.Size = New System.Drawing.Size(72, 35)
        Me.rbEstiloPF1.TabIndex = 0
        Me.rbEstiloPF1.TabStop = True
        Me.rbEstiloPF1.UseVisualStyleBackColor = True
        '
        'rbEstiloPF2
        '
        Me.rbEstiloPF2.Image = CType(resources.GetObject("rbEstiloPF2.Image"), System.Drawing.Image)
        Me.rbEstiloPF2.Location = New System.Drawing.Point(27, 72)
        Me.rbEstiloPF2.Name = "rbEstiloPF2"
        Me.rbEstiloPF2.Size = New System.Drawing.Size(72, 29)
        Me.rbEstiloPF2.TabIndex = 0
        Me.rbEstiloPF2.TabStop = True
        Me.rbEstiloPF2.UseVisualStyleBackColor = True
        '
        'rbEstiloPF3
        '
        Me.rbEstiloPF3.Image = CType(resources.GetObject("rbEstiloPF3.Image"), System.Drawing.Image)
        Me.rbEstiloPF3.Location = New System.Drawing.Point(28, 97)
        Me.rbEstiloPF3.Name = "rbEstiloPF3"
        Me.rbEstiloPF3.Size = New System.Drawing.Size(72, 34)
        Me.rbEstiloPF3.TabIndex = 0
        Me.rbEstiloPF3.TabStop = True
        Me.rbEstiloPF3.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbEstiloPF3)
        Me.GroupBox5.Controls.Add(Me.rbEstiloPF2)
        Me.GroupBox5.Controls.Add(Me.rbEstiloPF1)
        Me.GroupBox5.Controls.Add(Me.rbEstiloPF0)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox5.Location = New System.Drawing.Point(14, 70)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(125, 135)
        Me.GroupBox5.TabIndex = 19
        Me.GroupBox5.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Location = New System.Drawing.Point(9, 187)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(80, 24)
        Me.btnAceptar.TabIndex = 16
        Me.btnAceptar.Text = "Aceptar"
        '
        'frmPropArco
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(237, 219)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPropArco"
        Me.Text = "Calvavan - Editar Arco"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.udTrazoArco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
