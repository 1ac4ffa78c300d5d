<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarDatos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnImportar As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarDatos))
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnImportar = New System.Windows.Forms.Button
        Me.gbOpciones = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.opMatrizBinaria = New System.Windows.Forms.RadioButton
        Me.opMatrizMinimo = New System.Windows.Forms.RadioButton
        Me.opMatrizMaximo = New System.Windows.Forms.RadioButton
        Me.opMatrizCoste = New System.Windows.Forms.RadioButton
        Me.opMatrizEtiqueta = New System.Windows.Forms.RadioButton
        Me.opMatrizValor = New System.Windows.Forms.RadioButton
        Me.opMatrizEtiquetaValor = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.opActualizar = New System.Windows.Forms.RadioButton
        Me.opSustituir = New System.Windows.Forms.RadioButton
        Me.chkSPTab = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFL = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSP = New System.Windows.Forms.TextBox
        Me.txtNV = New System.Windows.Forms.TextBox
        Me.opMatrizEtiquetaCoordXY = New System.Windows.Forms.RadioButton
        Me.gbOpciones.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(296, 224)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 24)
        Me.btnCancelar.TabIndex = 1
        Me.btnCancelar.Text = "Cancelar"
        '
        'btnImportar
        '
        Me.btnImportar.Location = New System.Drawing.Point(202, 224)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(88, 24)
        Me.btnImportar.TabIndex = 3
        Me.btnImportar.Text = "Importar"
        '
        'gbOpciones
        '
        Me.gbOpciones.Controls.Add(Me.GroupBox2)
        Me.gbOpciones.Controls.Add(Me.GroupBox3)
        Me.gbOpciones.Controls.Add(Me.chkSPTab)
        Me.gbOpciones.Controls.Add(Me.Label1)
        Me.gbOpciones.Controls.Add(Me.txtFL)
        Me.gbOpciones.Controls.Add(Me.Label2)
        Me.gbOpciones.Controls.Add(Me.Label3)
        Me.gbOpciones.Controls.Add(Me.txtSP)
        Me.gbOpciones.Controls.Add(Me.txtNV)
        Me.gbOpciones.Location = New System.Drawing.Point(8, 0)
        Me.gbOpciones.Name = "gbOpciones"
        Me.gbOpciones.Size = New System.Drawing.Size(376, 216)
        Me.gbOpciones.TabIndex = 5
        Me.gbOpciones.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.opMatrizBinaria)
        Me.GroupBox2.Controls.Add(Me.opMatrizMinimo)
        Me.GroupBox2.Controls.Add(Me.opMatrizMaximo)
        Me.GroupBox2.Controls.Add(Me.opMatrizCoste)
        Me.GroupBox2.Controls.Add(Me.opMatrizEtiqueta)
        Me.GroupBox2.Controls.Add(Me.opMatrizValor)
        Me.GroupBox2.Controls.Add(Me.opMatrizEtiquetaCoordXY)
        Me.GroupBox2.Controls.Add(Me.opMatrizEtiquetaValor)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(362, 120)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo de datos: "
        '
        'opMatrizBinaria
        '
        Me.opMatrizBinaria.Location = New System.Drawing.Point(8, 16)
        Me.opMatrizBinaria.Name = "opMatrizBinaria"
        Me.opMatrizBinaria.Size = New System.Drawing.Size(144, 16)
        Me.opMatrizBinaria.TabIndex = 0
        Me.opMatrizBinaria.Text = "Matriz binaria (arcos)"
        '
        'opMatrizMinimo
        '
        Me.opMatrizMinimo.Checked = True
        Me.opMatrizMinimo.Location = New System.Drawing.Point(8, 40)
        Me.opMatrizMinimo.Name = "opMatrizMinimo"
        Me.opMatrizMinimo.Size = New System.Drawing.Size(144, 16)
        Me.opMatrizMinimo.TabIndex = 0
        Me.opMatrizMinimo.TabStop = True
        Me.opMatrizMinimo.Text = "Matriz mínimo (arcos)"
        '
        'opMatrizMaximo
        '
        Me.opMatrizMaximo.Location = New System.Drawing.Point(8, 64)
        Me.opMatrizMaximo.Name = "opMatrizMaximo"
        Me.opMatrizMaximo.Size = New System.Drawing.Size(144, 16)
        Me.opMatrizMaximo.TabIndex = 0
        Me.opMatrizMaximo.Text = "Matriz máximo (arcos)"
        '
        'opMatrizCoste
        '
        Me.opMatrizCoste.Location = New System.Drawing.Point(8, 88)
        Me.opMatrizCoste.Name = "opMatrizCoste"
        Me.opMatrizCoste.Size = New System.Drawing.Size(144, 16)
        Me.opMatrizCoste.TabIndex = 0
        Me.opMatrizCoste.Text = "Matriz coste (arcos)"
        '
        'opMatrizEtiqueta
        '
        Me.opMatrizEtiqueta.Location = New System.Drawing.Point(152, 16)
        Me.opMatrizEtiqueta.Name = "opMatrizEtiqueta"
        Me.opMatrizEtiqueta.Size = New System.Drawing.Size(144, 16)
        Me.opMatrizEtiqueta.TabIndex = 0
        Me.opMatrizEtiqueta.Text = "Matriz etiqueta (nodos)"
        '
        'opMatrizValor
        '
        Me.opMatrizValor.Location = New System.Drawing.Point(152, 40)
        Me.opMatrizValor.Name = "opMatrizValor"
        Me.opMatrizValor.Size = New System.Drawing.Size(144, 16)
        Me.opMatrizValor.TabIndex = 0
        Me.opMatrizValor.Text = "Matriz valor (nodos)"
        '
        'opMatrizEtiquetaValor
        '
        Me.opMatrizEtiquetaValor.Location = New System.Drawing.Point(152, 64)
        Me.opMatrizEtiquetaValor.Name = "opMatrizEtiquetaValor"
        Me.opMatrizEtiquetaValor.Size = New System.Drawing.Size(176, 16)
        Me.opMatrizEtiquetaValor.TabIndex = 0
        Me.opMatrizEtiquetaValor.Text = "Matriz etiqueta y valor (nodos)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.opActualizar)
        Me.GroupBox3.Controls.Add(Me.opSustituir)
        Me.GroupBox3.Location = New System.Drawing.Point(282, 138)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(88, 72)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'opActualizar
        '
        Me.opActualizar.Location = New System.Drawing.Point(8, 40)
        Me.opActualizar.Name = "opActualizar"
        Me.opActualizar.Size = New System.Drawing.Size(72, 16)
        Me.opActualizar.TabIndex = 0
        Me.opActualizar.Text = "Actualizar"
        '
        'opSustituir
        '
        Me.opSustituir.Checked = True
        Me.opSustituir.Location = New System.Drawing.Point(8, 16)
        Me.opSustituir.Name = "opSustituir"
        Me.opSustituir.Size = New System.Drawing.Size(72, 16)
        Me.opSustituir.TabIndex = 0
        Me.opSustituir.TabStop = True
        Me.opSustituir.Text = "Sustituir"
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
        'opMatrizEtiquetaCoordXY
        '
        Me.opMatrizEtiquetaCoordXY.Location = New System.Drawing.Point(152, 87)
        Me.opMatrizEtiquetaCoordXY.Name = "opMatrizEtiquetaCoordXY"
        Me.opMatrizEtiquetaCoordXY.Size = New System.Drawing.Size(204, 18)
        Me.opMatrizEtiquetaCoordXY.TabIndex = 0
        Me.opMatrizEtiquetaCoordXY.Text = "Matriz etiqueta y coord XY (nodos)"
        '
        'frmImportarDatos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(388, 253)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbOpciones)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.btnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportarDatos"
        Me.Text = "Calvavan - Opciones para Importar datos..."
        Me.TopMost = True
        Me.gbOpciones.ResumeLayout(False)
        Me.gbOpciones.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbOpciones As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSPTab As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFL As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSP As System.Windows.Forms.TextBox
    Friend WithEvents txtNV As System.Windows.Forms.TextBox
    Friend WithEvents opMatrizBinaria As System.Windows.Forms.RadioButton
    Friend WithEvents opSustituir As System.Windows.Forms.RadioButton
    Friend WithEvents opMatrizMinimo As System.Windows.Forms.RadioButton
    Friend WithEvents opMatrizMaximo As System.Windows.Forms.RadioButton
    Friend WithEvents opMatrizCoste As System.Windows.Forms.RadioButton
    Friend WithEvents opMatrizEtiqueta As System.Windows.Forms.RadioButton
    Friend WithEvents opMatrizValor As System.Windows.Forms.RadioButton
    Friend WithEvents opMatrizEtiquetaValor As System.Windows.Forms.RadioButton
    Friend WithEvents opMatrizEtiquetaCoordXY As System.Windows.Forms.RadioButton
    Friend WithEvents opActualizar As System.Windows.Forms.RadioButton
End Class
