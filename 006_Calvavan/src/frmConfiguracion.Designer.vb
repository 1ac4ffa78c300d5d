<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracion
    Inherits System.Windows.Forms.Form

#Region "Código generado por el Diseñador de Windows Forms "
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Leer el fichero INI de configuración
        LeeFicheroINIConfiguracion()

        CreaPaletaColoresRutas()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAplicar As System.Windows.Forms.Button
    Friend WithEvents btnRestaurar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents udTrazoCamino As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblColorCamino As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents udTrazoArboles As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblColorArboles As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblColorRuta00 As System.Windows.Forms.Label
    Friend WithEvents gPaleta As System.Windows.Forms.GroupBox
    Friend WithEvents udTrazoRutas As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents udTrazoFlujos As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblColorFlujos As System.Windows.Forms.Label
    Friend WithEvents lblColorFlujosNoSat As System.Windows.Forms.Label
    Friend WithEvents udTrazoFlujosNoSat As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents udlpsolve_timeout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracion))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.udTrazoCamino = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblColorCamino = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.udTrazoArboles = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblColorArboles = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.udTrazoFlujos = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblColorFlujos = New System.Windows.Forms.Label()
        Me.lblColorFlujosNoSat = New System.Windows.Forms.Label()
        Me.udTrazoFlujosNoSat = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblColorRuta00 = New System.Windows.Forms.Label()
        Me.gPaleta = New System.Windows.Forms.GroupBox()
        Me.udTrazoRutas = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAplicar = New System.Windows.Forms.Button()
        Me.btnRestaurar = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.udlpsolve_timeout = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.udTrazoCamino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.udTrazoArboles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.udTrazoFlujos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTrazoFlujosNoSat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.udTrazoRutas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.udlpsolve_timeout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(320, 352)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(312, 326)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Resultados"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.udTrazoCamino)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.lblColorCamino)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(280, 48)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Caminos: "
        '
        'udTrazoCamino
        '
        Me.udTrazoCamino.Location = New System.Drawing.Point(56, 18)
        Me.udTrazoCamino.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.udTrazoCamino.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udTrazoCamino.Name = "udTrazoCamino"
        Me.udTrazoCamino.Size = New System.Drawing.Size(48, 20)
        Me.udTrazoCamino.TabIndex = 22
        Me.udTrazoCamino.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Trazo: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblColorCamino
        '
        Me.lblColorCamino.BackColor = System.Drawing.Color.Green
        Me.lblColorCamino.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorCamino.Location = New System.Drawing.Point(112, 16)
        Me.lblColorCamino.Name = "lblColorCamino"
        Me.lblColorCamino.Size = New System.Drawing.Size(24, 24)
        Me.lblColorCamino.TabIndex = 21
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.udTrazoArboles)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.lblColorArboles)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 57)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(280, 48)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Árboles"
        '
        'udTrazoArboles
        '
        Me.udTrazoArboles.Location = New System.Drawing.Point(56, 18)
        Me.udTrazoArboles.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.udTrazoArboles.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udTrazoArboles.Name = "udTrazoArboles"
        Me.udTrazoArboles.Size = New System.Drawing.Size(48, 20)
        Me.udTrazoArboles.TabIndex = 22
        Me.udTrazoArboles.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Trazo: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblColorArboles
        '
        Me.lblColorArboles.BackColor = System.Drawing.Color.Green
        Me.lblColorArboles.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorArboles.Location = New System.Drawing.Point(112, 16)
        Me.lblColorArboles.Name = "lblColorArboles"
        Me.lblColorArboles.Size = New System.Drawing.Size(24, 24)
        Me.lblColorArboles.TabIndex = 21
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.udTrazoFlujos)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.lblColorFlujos)
        Me.GroupBox4.Controls.Add(Me.lblColorFlujosNoSat)
        Me.GroupBox4.Controls.Add(Me.udTrazoFlujosNoSat)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 111)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(280, 82)
        Me.GroupBox4.TabIndex = 23
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Flujos: "
        '
        'udTrazoFlujos
        '
        Me.udTrazoFlujos.Location = New System.Drawing.Point(56, 50)
        Me.udTrazoFlujos.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.udTrazoFlujos.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udTrazoFlujos.Name = "udTrazoFlujos"
        Me.udTrazoFlujos.Size = New System.Drawing.Size(48, 20)
        Me.udTrazoFlujos.TabIndex = 22
        Me.udTrazoFlujos.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Trazo: "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblColorFlujos
        '
        Me.lblColorFlujos.BackColor = System.Drawing.Color.Green
        Me.lblColorFlujos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorFlujos.Location = New System.Drawing.Point(112, 48)
        Me.lblColorFlujos.Name = "lblColorFlujos"
        Me.lblColorFlujos.Size = New System.Drawing.Size(24, 24)
        Me.lblColorFlujos.TabIndex = 21
        '
        'lblColorFlujosNoSat
        '
        Me.lblColorFlujosNoSat.BackColor = System.Drawing.Color.Green
        Me.lblColorFlujosNoSat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorFlujosNoSat.Location = New System.Drawing.Point(112, 16)
        Me.lblColorFlujosNoSat.Name = "lblColorFlujosNoSat"
        Me.lblColorFlujosNoSat.Size = New System.Drawing.Size(24, 24)
        Me.lblColorFlujosNoSat.TabIndex = 21
        '
        'udTrazoFlujosNoSat
        '
        Me.udTrazoFlujosNoSat.Location = New System.Drawing.Point(56, 18)
        Me.udTrazoFlujosNoSat.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.udTrazoFlujosNoSat.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udTrazoFlujosNoSat.Name = "udTrazoFlujosNoSat"
        Me.udTrazoFlujosNoSat.Size = New System.Drawing.Size(48, 20)
        Me.udTrazoFlujosNoSat.TabIndex = 22
        Me.udTrazoFlujosNoSat.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Trazo: "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(144, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Arco saturado"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(144, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Arco no saturado"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.lblColorRuta00)
        Me.GroupBox5.Controls.Add(Me.gPaleta)
        Me.GroupBox5.Controls.Add(Me.udTrazoRutas)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 199)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(280, 200)
        Me.GroupBox5.TabIndex = 24
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Rutas: "
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(112, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(144, 16)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "paleta de colores para rutas"
        '
        'lblColorRuta00
        '
        Me.lblColorRuta00.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblColorRuta00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorRuta00.Location = New System.Drawing.Point(8, 40)
        Me.lblColorRuta00.Name = "lblColorRuta00"
        Me.lblColorRuta00.Size = New System.Drawing.Size(24, 24)
        Me.lblColorRuta00.TabIndex = 39
        '
        'gPaleta
        '
        Me.gPaleta.Location = New System.Drawing.Point(112, 24)
        Me.gPaleta.Name = "gPaleta"
        Me.gPaleta.Size = New System.Drawing.Size(160, 168)
        Me.gPaleta.TabIndex = 24
        Me.gPaleta.TabStop = False
        '
        'udTrazoRutas
        '
        Me.udTrazoRutas.Location = New System.Drawing.Point(56, 24)
        Me.udTrazoRutas.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.udTrazoRutas.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udTrazoRutas.Name = "udTrazoRutas"
        Me.udTrazoRutas.Size = New System.Drawing.Size(48, 20)
        Me.udTrazoRutas.TabIndex = 22
        Me.udTrazoRutas.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 16)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Trazo: "
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(312, 326)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Solver MILP"
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(247, 360)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.TabIndex = 6
        Me.btnCancelar.Text = "Cancelar"
        '
        'btnAplicar
        '
        Me.btnAplicar.Location = New System.Drawing.Point(152, 360)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(88, 24)
        Me.btnAplicar.TabIndex = 4
        Me.btnAplicar.Text = "Aplicar"
        '
        'btnRestaurar
        '
        Me.btnRestaurar.Location = New System.Drawing.Point(8, 360)
        Me.btnRestaurar.Name = "btnRestaurar"
        Me.btnRestaurar.Size = New System.Drawing.Size(80, 24)
        Me.btnRestaurar.TabIndex = 5
        Me.btnRestaurar.Text = "Restaurar "
        Me.btnRestaurar.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RadioButton1)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(296, 45)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Solver"
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(88, 16)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "lp_solve 5.5.2.0"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.udlpsolve_timeout)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 54)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(296, 55)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Optimización"
        '
        'udlpsolve_timeout
        '
        Me.udlpsolve_timeout.Location = New System.Drawing.Point(143, 19)
        Me.udlpsolve_timeout.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.udlpsolve_timeout.Name = "udlpsolve_timeout"
        Me.udlpsolve_timeout.Size = New System.Drawing.Size(80, 20)
        Me.udlpsolve_timeout.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Tiempo límite (seg.)  0=no:"
        '
        'frmConfiguracion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(335, 391)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAplicar)
        Me.Controls.Add(Me.btnRestaurar)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConfiguracion"
        Me.Text = "Calvavan - Configuración de los análisis"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.udTrazoCamino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.udTrazoArboles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.udTrazoFlujos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTrazoFlujosNoSat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.udTrazoRutas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.udlpsolve_timeout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
