Partial Class frmCVRP

    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbMinDistancia As System.Windows.Forms.RadioButton
    Friend WithEvents rbNumVehiculos As System.Windows.Forms.RadioButton
    Friend WithEvents rbMinCosteFlota As System.Windows.Forms.RadioButton
    Friend WithEvents rbMinCosteTotal As System.Windows.Forms.RadioButton
    Friend WithEvents rbTodaFlota As System.Windows.Forms.RadioButton
    Friend WithEvents rbSoloNecesarios As System.Windows.Forms.RadioButton
    Friend WithEvents rbVehiculosActivos As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCVRP))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbMinDistancia = New System.Windows.Forms.RadioButton
        Me.rbNumVehiculos = New System.Windows.Forms.RadioButton
        Me.rbMinCosteFlota = New System.Windows.Forms.RadioButton
        Me.rbMinCosteTotal = New System.Windows.Forms.RadioButton
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbTodaFlota = New System.Windows.Forms.RadioButton
        Me.rbSoloNecesarios = New System.Windows.Forms.RadioButton
        Me.rbVehiculosActivos = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbMinDistancia)
        Me.GroupBox1.Controls.Add(Me.rbNumVehiculos)
        Me.GroupBox1.Controls.Add(Me.rbMinCosteFlota)
        Me.GroupBox1.Controls.Add(Me.rbMinCosteTotal)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(240, 88)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Función objetivo: "
        '
        'rbMinDistancia
        '
        Me.rbMinDistancia.Checked = True
        Me.rbMinDistancia.Location = New System.Drawing.Point(8, 16)
        Me.rbMinDistancia.Name = "rbMinDistancia"
        Me.rbMinDistancia.Size = New System.Drawing.Size(228, 16)
        Me.rbMinDistancia.TabIndex = 0
        Me.rbMinDistancia.TabStop = True
        Me.rbMinDistancia.Text = "min: distancia (coste o tiempo) de la ruta"
        '
        'rbNumVehiculos
        '
        Me.rbNumVehiculos.Location = New System.Drawing.Point(8, 32)
        Me.rbNumVehiculos.Name = "rbNumVehiculos"
        Me.rbNumVehiculos.Size = New System.Drawing.Size(224, 16)
        Me.rbNumVehiculos.TabIndex = 0
        Me.rbNumVehiculos.Text = "min: número de vehículos"
        '
        'rbMinCosteFlota
        '
        Me.rbMinCosteFlota.Location = New System.Drawing.Point(8, 64)
        Me.rbMinCosteFlota.Name = "rbMinCosteFlota"
        Me.rbMinCosteFlota.Size = New System.Drawing.Size(224, 16)
        Me.rbMinCosteFlota.TabIndex = 0
        Me.rbMinCosteFlota.Text = "min: coste total (CF + CV * distancia)"
        '
        'rbMinCosteTotal
        '
        Me.rbMinCosteTotal.Location = New System.Drawing.Point(8, 48)
        Me.rbMinCosteTotal.Name = "rbMinCosteTotal"
        Me.rbMinCosteTotal.Size = New System.Drawing.Size(224, 16)
        Me.rbMinCosteTotal.TabIndex = 0
        Me.rbMinCosteTotal.Text = "min: coste total (CF flota + coste ruta)"
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(8, 184)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(80, 24)
        Me.btnAceptar.TabIndex = 0
        Me.btnAceptar.Text = "Aceptar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(168, 184)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "Cancelar"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbTodaFlota)
        Me.GroupBox2.Controls.Add(Me.rbSoloNecesarios)
        Me.GroupBox2.Controls.Add(Me.rbVehiculosActivos)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 72)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Utilizar: "
        '
        'rbTodaFlota
        '
        Me.rbTodaFlota.Location = New System.Drawing.Point(8, 16)
        Me.rbTodaFlota.Name = "rbTodaFlota"
        Me.rbTodaFlota.Size = New System.Drawing.Size(224, 16)
        Me.rbTodaFlota.TabIndex = 0
        Me.rbTodaFlota.Text = "Toda la flota"
        '
        'rbSoloNecesarios
        '
        Me.rbSoloNecesarios.Checked = True
        Me.rbSoloNecesarios.Location = New System.Drawing.Point(8, 32)
        Me.rbSoloNecesarios.Name = "rbSoloNecesarios"
        Me.rbSoloNecesarios.Size = New System.Drawing.Size(224, 16)
        Me.rbSoloNecesarios.TabIndex = 0
        Me.rbSoloNecesarios.TabStop = True
        Me.rbSoloNecesarios.Text = "Sólo los vehículos necesarios"
        '
        'rbVehiculosActivos
        '
        Me.rbVehiculosActivos.Enabled = False
        Me.rbVehiculosActivos.Location = New System.Drawing.Point(8, 48)
        Me.rbVehiculosActivos.Name = "rbVehiculosActivos"
        Me.rbVehiculosActivos.Size = New System.Drawing.Size(224, 16)
        Me.rbVehiculosActivos.TabIndex = 0
        Me.rbVehiculosActivos.Text = "Vehículos en activo"
        '
        'frmCVRP
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(258, 216)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCVRP"
        Me.Text = "Calvavan - Opciones para CVRP"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
