<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDistanciaArcos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDistanciaArcos))
        Me.btnAplicar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.gbOpciones = New System.Windows.Forms.GroupBox
        Me.udDecimales = New System.Windows.Forms.NumericUpDown
        Me.chkNodosSel = New System.Windows.Forms.CheckBox
        Me.groupEscala = New System.Windows.Forms.GroupBox
        Me.txtCosteEscala = New System.Windows.Forms.TextBox
        Me.txtPXEscala = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkEscala = New System.Windows.Forms.CheckBox
        Me.groupCosteFijo = New System.Windows.Forms.GroupBox
        Me.txtCosteFijo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.gbOpciones.SuspendLayout()
        CType(Me.udDecimales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupEscala.SuspendLayout()
        Me.groupCosteFijo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAplicar
        '
        Me.btnAplicar.Location = New System.Drawing.Point(176, 224)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(88, 24)
        Me.btnAplicar.TabIndex = 2
        Me.btnAplicar.Text = "Aplicar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(272, 224)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 24)
        Me.btnCancelar.TabIndex = 1
        Me.btnCancelar.Text = "Cancelar"
        '
        'gbOpciones
        '
        Me.gbOpciones.Controls.Add(Me.udDecimales)
        Me.gbOpciones.Controls.Add(Me.chkNodosSel)
        Me.gbOpciones.Controls.Add(Me.groupEscala)
        Me.gbOpciones.Controls.Add(Me.chkEscala)
        Me.gbOpciones.Controls.Add(Me.groupCosteFijo)
        Me.gbOpciones.Controls.Add(Me.Label1)
        Me.gbOpciones.Controls.Add(Me.Label3)
        Me.gbOpciones.Location = New System.Drawing.Point(8, 0)
        Me.gbOpciones.Name = "gbOpciones"
        Me.gbOpciones.Size = New System.Drawing.Size(352, 216)
        Me.gbOpciones.TabIndex = 3
        Me.gbOpciones.TabStop = False
        '
        'udDecimales
        '
        Me.udDecimales.Location = New System.Drawing.Point(80, 166)
        Me.udDecimales.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.udDecimales.Name = "udDecimales"
        Me.udDecimales.ReadOnly = True
        Me.udDecimales.Size = New System.Drawing.Size(32, 20)
        Me.udDecimales.TabIndex = 6
        Me.udDecimales.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'chkNodosSel
        '
        Me.chkNodosSel.Location = New System.Drawing.Point(8, 192)
        Me.chkNodosSel.Name = "chkNodosSel"
        Me.chkNodosSel.Size = New System.Drawing.Size(232, 16)
        Me.chkNodosSel.TabIndex = 5
        Me.chkNodosSel.Text = "Aplicar sólo a arcos con nodos seleccionados"
        '
        'groupEscala
        '
        Me.groupEscala.Controls.Add(Me.txtCosteEscala)
        Me.groupEscala.Controls.Add(Me.txtPXEscala)
        Me.groupEscala.Controls.Add(Me.Label4)
        Me.groupEscala.Controls.Add(Me.Label5)
        Me.groupEscala.Location = New System.Drawing.Point(8, 40)
        Me.groupEscala.Name = "groupEscala"
        Me.groupEscala.Size = New System.Drawing.Size(336, 56)
        Me.groupEscala.TabIndex = 3
        Me.groupEscala.TabStop = False
        Me.groupEscala.Text = "Relación de equivalencia según distancia:"
        '
        'txtCosteEscala
        '
        Me.txtCosteEscala.Location = New System.Drawing.Point(16, 24)
        Me.txtCosteEscala.MaxLength = 6
        Me.txtCosteEscala.Name = "txtCosteEscala"
        Me.txtCosteEscala.Size = New System.Drawing.Size(64, 20)
        Me.txtCosteEscala.TabIndex = 6
        Me.txtCosteEscala.Text = "1"
        '
        'txtPXEscala
        '
        Me.txtPXEscala.Location = New System.Drawing.Point(224, 24)
        Me.txtPXEscala.MaxLength = 6
        Me.txtPXEscala.Name = "txtPXEscala"
        Me.txtPXEscala.Size = New System.Drawing.Size(64, 20)
        Me.txtPXEscala.TabIndex = 5
        Me.txtPXEscala.Text = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(288, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "px "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(80, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(139, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "unidades de coste por cada"
        '
        'chkEscala
        '
        Me.chkEscala.Checked = True
        Me.chkEscala.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEscala.Location = New System.Drawing.Point(8, 16)
        Me.chkEscala.Name = "chkEscala"
        Me.chkEscala.Size = New System.Drawing.Size(232, 16)
        Me.chkEscala.TabIndex = 5
        Me.chkEscala.Text = "Cálculo según relación o según coste fijo"
        '
        'groupCosteFijo
        '
        Me.groupCosteFijo.Controls.Add(Me.txtCosteFijo)
        Me.groupCosteFijo.Controls.Add(Me.Label2)
        Me.groupCosteFijo.Enabled = False
        Me.groupCosteFijo.Location = New System.Drawing.Point(8, 104)
        Me.groupCosteFijo.Name = "groupCosteFijo"
        Me.groupCosteFijo.Size = New System.Drawing.Size(336, 56)
        Me.groupCosteFijo.TabIndex = 3
        Me.groupCosteFijo.TabStop = False
        Me.groupCosteFijo.Text = "Coste igual para todos:"
        '
        'txtCosteFijo
        '
        Me.txtCosteFijo.Location = New System.Drawing.Point(16, 24)
        Me.txtCosteFijo.MaxLength = 6
        Me.txtCosteFijo.Name = "txtCosteFijo"
        Me.txtCosteFijo.Size = New System.Drawing.Size(64, 20)
        Me.txtCosteFijo.TabIndex = 6
        Me.txtCosteFijo.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(80, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "unidades de coste"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(112, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "decimales"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Redondear a "
        '
        'frmDistanciaArcos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(368, 253)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbOpciones)
        Me.Controls.Add(Me.btnAplicar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDistanciaArcos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calvavan - Cálculo de distancias"
        Me.TopMost = True
        Me.gbOpciones.ResumeLayout(False)
        Me.gbOpciones.PerformLayout()
        CType(Me.udDecimales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupEscala.ResumeLayout(False)
        Me.groupEscala.PerformLayout()
        Me.groupCosteFijo.ResumeLayout(False)
        Me.groupCosteFijo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbOpciones As System.Windows.Forms.GroupBox
    Friend WithEvents chkNodosSel As System.Windows.Forms.CheckBox
    Friend WithEvents groupEscala As System.Windows.Forms.GroupBox
    Friend WithEvents chkEscala As System.Windows.Forms.CheckBox
    Friend WithEvents txtCosteEscala As System.Windows.Forms.TextBox
    Friend WithEvents txtPXEscala As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents groupCosteFijo As System.Windows.Forms.GroupBox
    Friend WithEvents txtCosteFijo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAplicar As System.Windows.Forms.Button
    Friend WithEvents udDecimales As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
