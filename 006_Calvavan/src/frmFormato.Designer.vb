<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormato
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

    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents btnAplicar As System.Windows.Forms.Button
    Friend WithEvents btnAplicarNuevos As System.Windows.Forms.Button
    Friend WithEvents btnRestaurar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chktxtNodo As System.Windows.Forms.CheckBox
    Friend WithEvents chkcostNodo As System.Windows.Forms.CheckBox
    Friend WithEvents pbNodo As System.Windows.Forms.PictureBox
    Friend WithEvents udRadioNodo As System.Windows.Forms.NumericUpDown
    Friend WithEvents udTrazoNodo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblColorNodo As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pbArco As System.Windows.Forms.PictureBox
    Friend WithEvents udTrazoArco As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkBArco As System.Windows.Forms.CheckBox
    Friend WithEvents lblColorArco As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEstiloPF3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbEstiloPF2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbEstiloPF1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbEstiloPF0 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkminArco As System.Windows.Forms.CheckBox
    Friend WithEvents chkmaxArco As System.Windows.Forms.CheckBox
    Friend WithEvents chkcostArco As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTapizImagen As System.Windows.Forms.CheckBox
    Friend WithEvents lblColorTapiz As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udZoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents udTapizX As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnColorTapiz As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents udTapizY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIman As System.Windows.Forms.CheckBox
    Friend WithEvents chkMostrarRejilla As System.Windows.Forms.CheckBox
    Friend WithEvents udRejilla As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblColorRejilla As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFuente As System.Windows.Forms.Label
    Friend WithEvents btnFuente As System.Windows.Forms.Button
    Friend WithEvents rbEstiloNodoCuadrado As System.Windows.Forms.RadioButton
    Friend WithEvents rbEstiloNodoCirculo As System.Windows.Forms.RadioButton
    Friend WithEvents btnImagenTapiz As System.Windows.Forms.Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormato))
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.btnAplicar = New System.Windows.Forms.Button()
        Me.btnAplicarNuevos = New System.Windows.Forms.Button()
        Me.btnRestaurar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.chkIman = New System.Windows.Forms.CheckBox()
        Me.chkMostrarRejilla = New System.Windows.Forms.CheckBox()
        Me.udRejilla = New System.Windows.Forms.NumericUpDown()
        Me.lblColorRejilla = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblFuente = New System.Windows.Forms.Label()
        Me.btnFuente = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chktxtNodo = New System.Windows.Forms.CheckBox()
        Me.chkcostNodo = New System.Windows.Forms.CheckBox()
        Me.pbNodo = New System.Windows.Forms.PictureBox()
        Me.udRadioNodo = New System.Windows.Forms.NumericUpDown()
        Me.udTrazoNodo = New System.Windows.Forms.NumericUpDown()
        Me.lblColorNodo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pbArco = New System.Windows.Forms.PictureBox()
        Me.udTrazoArco = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkBArco = New System.Windows.Forms.CheckBox()
        Me.lblColorArco = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbEstiloPF3 = New System.Windows.Forms.RadioButton()
        Me.rbEstiloPF2 = New System.Windows.Forms.RadioButton()
        Me.rbEstiloPF1 = New System.Windows.Forms.RadioButton()
        Me.rbEstiloPF0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkminArco = New System.Windows.Forms.CheckBox()
        Me.chkmaxArco = New System.Windows.Forms.CheckBox()
        Me.chkcostArco = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkTapizImagen = New System.Windows.Forms.CheckBox()
        Me.lblColorTapiz = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udZoom = New System.Windows.Forms.NumericUpDown()
        Me.udTapizX = New System.Windows.Forms.NumericUpDown()
        Me.btnColorTapiz = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.udTapizY = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnImagenTapiz = New System.Windows.Forms.Button()
        Me.rbEstiloNodoCuadrado = New System.Windows.Forms.RadioButton()
        Me.rbEstiloNodoCirculo = New System.Windows.Forms.RadioButton()
        Me.Panel1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.udRejilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.pbNodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udRadioNodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTrazoNodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbArco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTrazoArco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.lblColorTapiz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTapizX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTapizY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAplicar
        '
        Me.btnAplicar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAplicar.Location = New System.Drawing.Point(200, 416)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(80, 24)
        Me.btnAplicar.TabIndex = 1
        Me.btnAplicar.Text = "Aplicar"
        '
        'btnAplicarNuevos
        '
        Me.btnAplicarNuevos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAplicarNuevos.Location = New System.Drawing.Point(112, 416)
        Me.btnAplicarNuevos.Name = "btnAplicarNuevos"
        Me.btnAplicarNuevos.Size = New System.Drawing.Size(80, 24)
        Me.btnAplicarNuevos.TabIndex = 3
        Me.btnAplicarNuevos.Text = "Establecer"
        '
        'btnRestaurar
        '
        Me.btnRestaurar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRestaurar.Location = New System.Drawing.Point(8, 416)
        Me.btnRestaurar.Name = "btnRestaurar"
        Me.btnRestaurar.Size = New System.Drawing.Size(80, 24)
        Me.btnRestaurar.TabIndex = 4
        Me.btnRestaurar.Text = "Restaurar "
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.Location = New System.Drawing.Point(288, 416)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "Cancelar"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.GroupBox8)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(383, 402)
        Me.Panel1.TabIndex = 5
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkIman)
        Me.GroupBox8.Controls.Add(Me.chkMostrarRejilla)
        Me.GroupBox8.Controls.Add(Me.udRejilla)
        Me.GroupBox8.Controls.Add(Me.lblColorRejilla)
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Controls.Add(Me.Label6)
        Me.GroupBox8.Location = New System.Drawing.Point(12, 540)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(344, 72)
        Me.GroupBox8.TabIndex = 24
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Rejilla"
        '
        'chkIman
        '
        Me.chkIman.Location = New System.Drawing.Point(8, 40)
        Me.chkIman.Name = "chkIman"
        Me.chkIman.Size = New System.Drawing.Size(104, 24)
        Me.chkIman.TabIndex = 21
        Me.chkIman.Text = "Imán"
        '
        'chkMostrarRejilla
        '
        Me.chkMostrarRejilla.Location = New System.Drawing.Point(8, 16)
        Me.chkMostrarRejilla.Name = "chkMostrarRejilla"
        Me.chkMostrarRejilla.Size = New System.Drawing.Size(104, 24)
        Me.chkMostrarRejilla.TabIndex = 20
        Me.chkMostrarRejilla.Text = "Mostrar rejilla"
        '
        'udRejilla
        '
        Me.udRejilla.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udRejilla.Location = New System.Drawing.Point(256, 18)
        Me.udRejilla.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udRejilla.Name = "udRejilla"
        Me.udRejilla.Size = New System.Drawing.Size(48, 20)
        Me.udRejilla.TabIndex = 6
        Me.udRejilla.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblColorRejilla
        '
        Me.lblColorRejilla.BackColor = System.Drawing.Color.Silver
        Me.lblColorRejilla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorRejilla.Location = New System.Drawing.Point(312, 40)
        Me.lblColorRejilla.Name = "lblColorRejilla"
        Me.lblColorRejilla.Size = New System.Drawing.Size(24, 24)
        Me.lblColorRejilla.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(200, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 24)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Espacio:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(312, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 24)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "px"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblFuente)
        Me.GroupBox6.Controls.Add(Me.btnFuente)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 618)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(341, 100)
        Me.GroupBox6.TabIndex = 23
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Fuente"
        '
        'lblFuente
        '
        Me.lblFuente.AutoSize = True
        Me.lblFuente.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuente.Location = New System.Drawing.Point(12, 40)
        Me.lblFuente.Name = "lblFuente"
        Me.lblFuente.Size = New System.Drawing.Size(121, 18)
        Me.lblFuente.TabIndex = 23
        Me.lblFuente.Text = "ABC abc 0123"
        Me.lblFuente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFuente
        '
        Me.btnFuente.Location = New System.Drawing.Point(253, 19)
        Me.btnFuente.Name = "btnFuente"
        Me.btnFuente.Size = New System.Drawing.Size(80, 24)
        Me.btnFuente.TabIndex = 22
        Me.btnFuente.Text = "Fuente..."
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbEstiloNodoCuadrado)
        Me.GroupBox4.Controls.Add(Me.rbEstiloNodoCirculo)
        Me.GroupBox4.Controls.Add(Me.GroupBox3)
        Me.GroupBox4.Controls.Add(Me.pbNodo)
        Me.GroupBox4.Controls.Add(Me.udRadioNodo)
        Me.GroupBox4.Controls.Add(Me.udTrazoNodo)
        Me.GroupBox4.Controls.Add(Me.lblColorNodo)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 382)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(344, 152)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Nodos"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chktxtNodo)
        Me.GroupBox3.Controls.Add(Me.chkcostNodo)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(80, 72)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        '
        'chktxtNodo
        '
        Me.chktxtNodo.Checked = True
        Me.chktxtNodo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chktxtNodo.Location = New System.Drawing.Point(8, 16)
        Me.chktxtNodo.Name = "chktxtNodo"
        Me.chktxtNodo.Size = New System.Drawing.Size(64, 24)
        Me.chktxtNodo.TabIndex = 1
        Me.chktxtNodo.Text = "etiqueta"
        '
        'chkcostNodo
        '
        Me.chkcostNodo.Checked = True
        Me.chkcostNodo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcostNodo.Location = New System.Drawing.Point(8, 40)
        Me.chkcostNodo.Name = "chkcostNodo"
        Me.chkcostNodo.Size = New System.Drawing.Size(56, 16)
        Me.chkcostNodo.TabIndex = 2
        Me.chkcostNodo.Text = "valor"
        '
        'pbNodo
        '
        Me.pbNodo.BackColor = System.Drawing.Color.White
        Me.pbNodo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbNodo.Location = New System.Drawing.Point(88, 16)
        Me.pbNodo.Name = "pbNodo"
        Me.pbNodo.Size = New System.Drawing.Size(120, 120)
        Me.pbNodo.TabIndex = 18
        Me.pbNodo.TabStop = False
        '
        'udRadioNodo
        '
        Me.udRadioNodo.Location = New System.Drawing.Point(256, 88)
        Me.udRadioNodo.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.udRadioNodo.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udRadioNodo.Name = "udRadioNodo"
        Me.udRadioNodo.Size = New System.Drawing.Size(48, 20)
        Me.udRadioNodo.TabIndex = 9
        Me.udRadioNodo.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'udTrazoNodo
        '
        Me.udTrazoNodo.Location = New System.Drawing.Point(256, 112)
        Me.udTrazoNodo.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udTrazoNodo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udTrazoNodo.Name = "udTrazoNodo"
        Me.udTrazoNodo.Size = New System.Drawing.Size(48, 20)
        Me.udTrazoNodo.TabIndex = 3
        Me.udTrazoNodo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblColorNodo
        '
        Me.lblColorNodo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblColorNodo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorNodo.Location = New System.Drawing.Point(312, 110)
        Me.lblColorNodo.Name = "lblColorNodo"
        Me.lblColorNodo.Size = New System.Drawing.Size(24, 24)
        Me.lblColorNodo.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(312, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 16)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "px"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(216, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Radio: "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(216, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Trazo: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pbArco)
        Me.GroupBox2.Controls.Add(Me.udTrazoArco)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.chkBArco)
        Me.GroupBox2.Controls.Add(Me.lblColorArco)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 187)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(344, 189)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Arcos"
        '
        'pbArco
        '
        Me.pbArco.BackColor = System.Drawing.Color.White
        Me.pbArco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbArco.Location = New System.Drawing.Point(92, 56)
        Me.pbArco.Name = "pbArco"
        Me.pbArco.Size = New System.Drawing.Size(244, 96)
        Me.pbArco.TabIndex = 12
        Me.pbArco.TabStop = False
        '
        'udTrazoArco
        '
        Me.udTrazoArco.Location = New System.Drawing.Point(256, 161)
        Me.udTrazoArco.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.udTrazoArco.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udTrazoArco.Name = "udTrazoArco"
        Me.udTrazoArco.Size = New System.Drawing.Size(48, 20)
        Me.udTrazoArco.TabIndex = 3
        Me.udTrazoArco.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Trazo: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBArco
        '
        Me.chkBArco.Location = New System.Drawing.Point(100, 163)
        Me.chkBArco.Name = "chkBArco"
        Me.chkBArco.Size = New System.Drawing.Size(96, 18)
        Me.chkBArco.TabIndex = 5
        Me.chkBArco.Text = "Simétrico"
        '
        'lblColorArco
        '
        Me.lblColorArco.BackColor = System.Drawing.Color.Black
        Me.lblColorArco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorArco.Location = New System.Drawing.Point(312, 159)
        Me.lblColorArco.Name = "lblColorArco"
        Me.lblColorArco.Size = New System.Drawing.Size(24, 24)
        Me.lblColorArco.TabIndex = 11
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbEstiloPF3)
        Me.GroupBox5.Controls.Add(Me.rbEstiloPF2)
        Me.GroupBox5.Controls.Add(Me.rbEstiloPF1)
        Me.GroupBox5.Controls.Add(Me.rbEstiloPF0)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox5.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(80, 169)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        '
        'rbEstiloPF3
        '
        Me.rbEstiloPF3.Image = CType(resources.GetObject("rbEstiloPF3.Image"), System.Drawing.Image)
        Me.rbEstiloPF3.Location = New System.Drawing.Point(5, 123)
        Me.rbEstiloPF3.Name = "rbEstiloPF3"
        Me.rbEstiloPF3.Size = New System.Drawing.Size(72, 42)
        Me.rbEstiloPF3.TabIndex = 0
        Me.rbEstiloPF3.TabStop = True
        Me.rbEstiloPF3.UseVisualStyleBackColor = True
        '
        'rbEstiloPF2
        '
        Me.rbEstiloPF2.Image = CType(resources.GetObject("rbEstiloPF2.Image"), System.Drawing.Image)
        Me.rbEstiloPF2.Location = New System.Drawing.Point(4, 85)
        Me.rbEstiloPF2.Name = "rbEstiloPF2"
        Me.rbEstiloPF2.Size = New System.Drawing.Size(72, 45)
        Me.rbEstiloPF2.TabIndex = 0
        Me.rbEstiloPF2.TabStop = True
        Me.rbEstiloPF2.UseVisualStyleBackColor = True
        '
        'rbEstiloPF1
        '
        Me.rbEstiloPF1.Image = CType(resources.GetObject("rbEstiloPF1.Image"), System.Drawing.Image)
        Me.rbEstiloPF1.Location = New System.Drawing.Point(4, 51)
        Me.rbEstiloPF1.Name = "rbEstiloPF1"
        Me.rbEstiloPF1.Size = New System.Drawing.Size(72, 34)
        Me.rbEstiloPF1.TabIndex = 0
        Me.rbEstiloPF1.TabStop = True
        Me.rbEstiloPF1.UseVisualStyleBackColor = True
        '
        'rbEstiloPF0
        '
        Me.rbEstiloPF0.Image = CType(resources.GetObject("rbEstiloPF0.Image"), System.Drawing.Image)
        Me.rbEstiloPF0.Location = New System.Drawing.Point(4, 10)
        Me.rbEstiloPF0.Name = "rbEstiloPF0"
        Me.rbEstiloPF0.Size = New System.Drawing.Size(72, 40)
        Me.rbEstiloPF0.TabIndex = 0
        Me.rbEstiloPF0.TabStop = True
        Me.rbEstiloPF0.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkminArco)
        Me.GroupBox1.Controls.Add(Me.chkmaxArco)
        Me.GroupBox1.Controls.Add(Me.chkcostArco)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(92, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(246, 40)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'chkminArco
        '
        Me.chkminArco.Checked = True
        Me.chkminArco.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkminArco.Location = New System.Drawing.Point(8, 16)
        Me.chkminArco.Name = "chkminArco"
        Me.chkminArco.Size = New System.Drawing.Size(64, 16)
        Me.chkminArco.TabIndex = 0
        Me.chkminArco.Text = "mínimo"
        '
        'chkmaxArco
        '
        Me.chkmaxArco.Checked = True
        Me.chkmaxArco.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkmaxArco.Location = New System.Drawing.Point(92, 12)
        Me.chkmaxArco.Name = "chkmaxArco"
        Me.chkmaxArco.Size = New System.Drawing.Size(64, 24)
        Me.chkmaxArco.TabIndex = 1
        Me.chkmaxArco.Text = "máximo"
        '
        'chkcostArco
        '
        Me.chkcostArco.Checked = True
        Me.chkcostArco.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcostArco.Location = New System.Drawing.Point(174, 16)
        Me.chkcostArco.Name = "chkcostArco"
        Me.chkcostArco.Size = New System.Drawing.Size(64, 16)
        Me.chkcostArco.TabIndex = 2
        Me.chkcostArco.Text = "coste"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkTapizImagen)
        Me.GroupBox7.Controls.Add(Me.lblColorTapiz)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.udZoom)
        Me.GroupBox7.Controls.Add(Me.udTapizX)
        Me.GroupBox7.Controls.Add(Me.btnColorTapiz)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.udTapizY)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.btnImagenTapiz)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 5)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(344, 176)
        Me.GroupBox7.TabIndex = 8
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Tapiz"
        '
        'chkTapizImagen
        '
        Me.chkTapizImagen.Location = New System.Drawing.Point(248, 111)
        Me.chkTapizImagen.Name = "chkTapizImagen"
        Me.chkTapizImagen.Size = New System.Drawing.Size(88, 27)
        Me.chkTapizImagen.TabIndex = 25
        Me.chkTapizImagen.Text = "imagen tapiz"
        '
        'lblColorTapiz
        '
        Me.lblColorTapiz.BackColor = System.Drawing.Color.White
        Me.lblColorTapiz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorTapiz.Location = New System.Drawing.Point(8, 16)
        Me.lblColorTapiz.Name = "lblColorTapiz"
        Me.lblColorTapiz.Size = New System.Drawing.Size(152, 120)
        Me.lblColorTapiz.TabIndex = 24
        Me.lblColorTapiz.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(248, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 24)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Zoom:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'udZoom
        '
        Me.udZoom.DecimalPlaces = 2
        Me.udZoom.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.udZoom.Location = New System.Drawing.Point(288, 144)
        Me.udZoom.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.udZoom.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.udZoom.Name = "udZoom"
        Me.udZoom.Size = New System.Drawing.Size(48, 20)
        Me.udZoom.TabIndex = 22
        Me.udZoom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'udTapizX
        '
        Me.udTapizX.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.udTapizX.Location = New System.Drawing.Point(48, 144)
        Me.udTapizX.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.udTapizX.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.udTapizX.Name = "udTapizX"
        Me.udTapizX.Size = New System.Drawing.Size(56, 20)
        Me.udTapizX.TabIndex = 8
        Me.udTapizX.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'btnColorTapiz
        '
        Me.btnColorTapiz.Location = New System.Drawing.Point(256, 16)
        Me.btnColorTapiz.Name = "btnColorTapiz"
        Me.btnColorTapiz.Size = New System.Drawing.Size(80, 24)
        Me.btnColorTapiz.TabIndex = 20
        Me.btnColorTapiz.Text = "Color ..."
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(104, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 24)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "ancho"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'udTapizY
        '
        Me.udTapizY.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.udTapizY.Location = New System.Drawing.Point(168, 72)
        Me.udTapizY.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.udTapizY.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.udTapizY.Name = "udTapizY"
        Me.udTapizY.Size = New System.Drawing.Size(56, 20)
        Me.udTapizY.TabIndex = 10
        Me.udTapizY.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(224, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 24)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "alto"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnImagenTapiz
        '
        Me.btnImagenTapiz.Enabled = False
        Me.btnImagenTapiz.Location = New System.Drawing.Point(256, 40)
        Me.btnImagenTapiz.Name = "btnImagenTapiz"
        Me.btnImagenTapiz.Size = New System.Drawing.Size(80, 24)
        Me.btnImagenTapiz.TabIndex = 20
        Me.btnImagenTapiz.Text = "Imagen ..."
        '
        'rbEstiloNodoCuadrado
        '
        Me.rbEstiloNodoCuadrado.AutoSize = True
        Me.rbEstiloNodoCuadrado.Location = New System.Drawing.Point(256, 56)
        Me.rbEstiloNodoCuadrado.Name = "rbEstiloNodoCuadrado"
        Me.rbEstiloNodoCuadrado.Size = New System.Drawing.Size(70, 17)
        Me.rbEstiloNodoCuadrado.TabIndex = 21
        Me.rbEstiloNodoCuadrado.Text = "cuadrado"
        Me.rbEstiloNodoCuadrado.UseVisualStyleBackColor = True
        '
        'rbEstiloNodoCirculo
        '
        Me.rbEstiloNodoCirculo.AutoSize = True
        Me.rbEstiloNodoCirculo.Checked = True
        Me.rbEstiloNodoCirculo.Location = New System.Drawing.Point(256, 33)
        Me.rbEstiloNodoCirculo.Name = "rbEstiloNodoCirculo"
        Me.rbEstiloNodoCirculo.Size = New System.Drawing.Size(58, 17)
        Me.rbEstiloNodoCirculo.TabIndex = 20
        Me.rbEstiloNodoCirculo.TabStop = True
        Me.rbEstiloNodoCirculo.Text = "círculo"
        Me.rbEstiloNodoCirculo.UseVisualStyleBackColor = True
        '
        'frmFormato
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(383, 447)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAplicar)
        Me.Controls.Add(Me.btnAplicarNuevos)
        Me.Controls.Add(Me.btnRestaurar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormato"
        Me.Text = "Calvavan - Opciones de Formato"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.udRejilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.pbNodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udRadioNodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTrazoNodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.pbArco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTrazoArco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.lblColorTapiz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTapizX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTapizY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
