<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportarDatos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents gbOpciones As System.Windows.Forms.GroupBox
    Friend WithEvents chkMatrizBinaria As System.Windows.Forms.CheckBox
    Friend WithEvents chkMatrizMinimo As System.Windows.Forms.CheckBox
    Friend WithEvents chkMatrizMaximo As System.Windows.Forms.CheckBox
    Friend WithEvents chkMatrizCoste As System.Windows.Forms.CheckBox
    Friend WithEvents chkMatrizEtiqueta As System.Windows.Forms.CheckBox
    Friend WithEvents chkMatrizValor As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFL As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSP As System.Windows.Forms.TextBox
    Friend WithEvents txtNV As System.Windows.Forms.TextBox
    Friend WithEvents chkSPTab As System.Windows.Forms.CheckBox
    Friend WithEvents chkMatrizEtiquetaValor As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkMatrizEtiquetaXY As System.Windows.Forms.CheckBox
    Friend WithEvents chkInfoCalvavan As System.Windows.Forms.CheckBox

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportarDatos))
        Me.btnExportar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.gbOpciones = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkMatrizEtiqueta = New System.Windows.Forms.CheckBox
        Me.chkMatrizValor = New System.Windows.Forms.CheckBox
        Me.chkMatrizEtiquetaValor = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkInfoCalvavan = New System.Windows.Forms.CheckBox
        Me.chkSPTab = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkMatrizBinaria = New System.Windows.Forms.CheckBox
        Me.chkMatrizMinimo = New System.Windows.Forms.CheckBox
        Me.chkMatrizMaximo = New System.Windows.Forms.CheckBox
        Me.chkMatrizCoste = New System.Windows.Forms.CheckBox
        Me.txtFL = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSP = New System.Windows.Forms.TextBox
        Me.txtNV = New System.Windows.Forms.TextBox
        Me.chkMatrizEtiquetaXY = New System.Windows.Forms.CheckBox
        Me.gbOpciones.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExportar
        '
        Me.btnExportar.Location = New System.Drawing.Point(176, 224)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(88, 24)
        Me.btnExportar.TabIndex = 0
        Me.btnExportar.Text = "Exportar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(272, 224)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 24)
        Me.btnCancelar.TabIndex = 0
        Me.btnCancelar.Text = "Cancelar"
        '
        'gbOpciones
        '
        Me.gbOpciones.Controls.Add(Me.GroupBox3)
        Me.gbOpciones.Controls.Add(Me.GroupBox1)
        Me.gbOpciones.Controls.Add(Me.chkSPTab)
        Me.gbOpciones.Controls.Add(Me.Label1)
        Me.gbOpciones.Controls.Add(Me.GroupBox2)
        Me.gbOpciones.Controls.Add(Me.txtFL)
        Me.gbOpciones.Controls.Add(Me.Label2)
        Me.gbOpciones.Controls.Add(Me.Label3)
        Me.gbOpciones.Controls.Add(Me.txtSP)
        Me.gbOpciones.Controls.Add(Me.txtNV)
        Me.gbOpciones.Location = New System.Drawing.Point(8, 0)
        Me.gbOpciones.Name = "gbOpciones"
        Me.gbOpciones.Size = New System.Drawing.Size(352, 216)
        Me.gbOpciones.TabIndex = 1
        Me.gbOpciones.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkMatrizEtiquetaXY)
        Me.GroupBox3.Controls.Add(Me.chkMatrizEtiqueta)
        Me.GroupBox3.Controls.Add(Me.chkMatrizValor)
        Me.GroupBox3.Controls.Add(Me.chkMatrizEtiquetaValor)
        Me.GroupBox3.Location = New System.Drawing.Point(176, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(168, 118)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Nodos: "
        '
        'chkMatrizEtiqueta
        '
        Me.chkMatrizEtiqueta.Checked = True
        Me.chkMatrizEtiqueta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMatrizEtiqueta.Location = New System.Drawing.Point(8, 16)
        Me.chkMatrizEtiqueta.Name = "chkMatrizEtiqueta"
        Me.chkMatrizEtiqueta.Size = New System.Drawing.Size(144, 16)
        Me.chkMatrizEtiqueta.TabIndex = 3
        Me.chkMatrizEtiqueta.Text = "Matriz etiqueta"
        '
        'chkMatrizValor
        '
        Me.chkMatrizValor.Checked = True
        Me.chkMatrizValor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMatrizValor.Location = New System.Drawing.Point(8, 40)
        Me.chkMatrizValor.Name = "chkMatrizValor"
        Me.chkMatrizValor.Size = New System.Drawing.Size(144, 16)
        Me.chkMatrizValor.TabIndex = 3
        Me.chkMatrizValor.Text = "Matriz valor"
        '
        'chkMatrizEtiquetaValor
        '
        Me.chkMatrizEtiquetaValor.Checked = True
        Me.chkMatrizEtiquetaValor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMatrizEtiquetaValor.Location = New System.Drawing.Point(8, 64)
        Me.chkMatrizEtiquetaValor.Name = "chkMatrizEtiquetaValor"
        Me.chkMatrizEtiquetaValor.Size = New System.Drawing.Size(144, 16)
        Me.chkMatrizEtiquetaValor.TabIndex = 3
        Me.chkMatrizEtiquetaValor.Text = "Matriz etiqueta y valor"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkInfoCalvavan)
        Me.GroupBox1.Location = New System.Drawing.Point(176, 124)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 40)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'chkInfoCalvavan
        '
        Me.chkInfoCalvavan.Location = New System.Drawing.Point(8, 16)
        Me.chkInfoCalvavan.Name = "chkInfoCalvavan"
        Me.chkInfoCalvavan.Size = New System.Drawing.Size(152, 16)
        Me.chkInfoCalvavan.TabIndex = 0
        Me.chkInfoCalvavan.Text = "Fichero de info. Calvavan"
        '
        'chkSPTab
        '
        Me.chkSPTab.Checked = True
        Me.chkSPTab.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSPTab.Location = New System.Drawing.Point(176, 168)
        Me.chkSPTab.Name = "chkSPTab"
        Me.chkSPTab.Size = New System.Drawing.Size(80, 16)
        Me.chkSPTab.TabIndex = 5
        Me.chkSPTab.Text = "Tabulador"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Carácter para fín de línea:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkMatrizBinaria)
        Me.GroupBox2.Controls.Add(Me.chkMatrizMinimo)
        Me.GroupBox2.Controls.Add(Me.chkMatrizMaximo)
        Me.GroupBox2.Controls.Add(Me.chkMatrizCoste)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(160, 120)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Arcos: "
        '
        'chkMatrizBinaria
        '
        Me.chkMatrizBinaria.Checked = True
        Me.chkMatrizBinaria.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMatrizBinaria.Location = New System.Drawing.Point(8, 16)
        Me.chkMatrizBinaria.Name = "chkMatrizBinaria"
        Me.chkMatrizBinaria.Size = New System.Drawing.Size(96, 16)
        Me.chkMatrizBinaria.TabIndex = 3
        Me.chkMatrizBinaria.Text = "Matriz binaria"
        '
        'chkMatrizMinimo
        '
        Me.chkMatrizMinimo.Checked = True
        Me.chkMatrizMinimo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMatrizMinimo.Location = New System.Drawing.Point(8, 40)
        Me.chkMatrizMinimo.Name = "chkMatrizMinimo"
        Me.chkMatrizMinimo.Size = New System.Drawing.Size(96, 16)
        Me.chkMatrizMinimo.TabIndex = 3
        Me.chkMatrizMinimo.Text = "Matriz mínimo"
        '
        'chkMatrizMaximo
        '
        Me.chkMatrizMaximo.Checked = True
        Me.chkMatrizMaximo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMatrizMaximo.Location = New System.Drawing.Point(8, 64)
        Me.chkMatrizMaximo.Name = "chkMatrizMaximo"
        Me.chkMatrizMaximo.Size = New System.Drawing.Size(104, 16)
        Me.chkMatrizMaximo.TabIndex = 3
        Me.chkMatrizMaximo.Text = "Matriz máximo"
        '
        'chkMatrizCoste
        '
        Me.chkMatrizCoste.Checked = True
        Me.chkMatrizCoste.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMatrizCoste.Location = New System.Drawing.Point(8, 88)
        Me.chkMatrizCoste.Name = "chkMatrizCoste"
        Me.chkMatrizCoste.Size = New System.Drawing.Size(96, 16)
        Me.chkMatrizCoste.TabIndex = 3
        Me.chkMatrizCoste.Text = "Matriz coste"
        '
        'txtFL
        '
        Me.txtFL.Location = New System.Drawing.Point(144, 144)
        Me.txtFL.MaxLength = 1
        Me.txtFL.Name = "txtFL"
        Me.txtFL.Size = New System.Drawing.Size(24, 20)
        Me.txtFL.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Carácter para separador:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Carácter para 'no valor':"
        '
        'txtSP
        '
        Me.txtSP.Location = New System.Drawing.Point(144, 168)
        Me.txtSP.MaxLength = 1
        Me.txtSP.Name = "txtSP"
        Me.txtSP.Size = New System.Drawing.Size(24, 20)
        Me.txtSP.TabIndex = 1
        '
        'txtNV
        '
        Me.txtNV.Location = New System.Drawing.Point(144, 192)
        Me.txtNV.MaxLength = 1
        Me.txtNV.Name = "txtNV"
        Me.txtNV.Size = New System.Drawing.Size(24, 20)
        Me.txtNV.TabIndex = 1
        Me.txtNV.Text = "#"
        '
        'chkMatrizEtiquetaXY
        '
        Me.chkMatrizEtiquetaXY.AutoSize = True
        Me.chkMatrizEtiquetaXY.Checked = True
        Me.chkMatrizEtiquetaXY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMatrizEtiquetaXY.Location = New System.Drawing.Point(8, 89)
        Me.chkMatrizEtiquetaXY.Name = "chkMatrizEtiquetaXY"
        Me.chkMatrizEtiquetaXY.Size = New System.Drawing.Size(153, 17)
        Me.chkMatrizEtiquetaXY.TabIndex = 4
        Me.chkMatrizEtiquetaXY.Text = "Matriz etiqueta y coord. XY"
        Me.chkMatrizEtiquetaXY.UseVisualStyleBackColor = True
        '
        'frmExportarDatos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(370, 255)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbOpciones)
        Me.Controls.Add(Me.btnExportar)
        Me.Controls.Add(Me.btnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExportarDatos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calvavan - Opciones para Exportar datos..."
        Me.TopMost = True
        Me.gbOpciones.ResumeLayout(False)
        Me.gbOpciones.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
