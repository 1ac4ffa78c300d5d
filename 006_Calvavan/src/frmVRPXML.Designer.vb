<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVRPXML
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVRPXML))
        Me.dsVRP_XML = New Calvavan.dsVRP_XML()
        Me.BH_VRPXML = New System.Windows.Forms.ToolStrip()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.btnLeer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.btnGrabarComo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnEnlazar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCerrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me.PanelFicheroVRPXML = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtDescripcionEscenario = New System.Windows.Forms.TextBox()
        Me.txtTituloEscenario = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCapFlota = New System.Windows.Forms.Label()
        Me.lblDemandaClientes = New System.Windows.Forms.Label()
        Me.lblTamFlota = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblNumClientes = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtMCVehiculo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCapacidadVehiculo = New System.Windows.Forms.TextBox()
        Me.txtMDVehiculo = New System.Windows.Forms.TextBox()
        Me.lblPosVehiculo = New System.Windows.Forms.Label()
        Me.btnNuevoVehiculo = New System.Windows.Forms.Button()
        Me.txtIdVehiculo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbVehiculos = New System.Windows.Forms.ListBox()
        Me.txtDescripcionVehiculo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCFVehiculo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCVVehiculo = New System.Windows.Forms.TextBox()
        Me.btnBorrarVehiculo = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.btnAceptarDeposito = New System.Windows.Forms.Button()
        Me.txtDescripcionDeposito = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnCargaNodoDeposito = New System.Windows.Forms.Button()
        Me.cbNodos = New System.Windows.Forms.ComboBox()
        Me.txtIdNodoDeposito = New System.Windows.Forms.TextBox()
        Me.txtEtiquetaNodoDeposito = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnCargaNodoCliente = New System.Windows.Forms.Button()
        Me.cbNodosClientes = New System.Windows.Forms.ComboBox()
        Me.lblPosCliente = New System.Windows.Forms.Label()
        Me.btnNuevoCliente = New System.Windows.Forms.Button()
        Me.txtIdCliente = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbClientes = New System.Windows.Forms.ListBox()
        Me.txtDescripcionCliente = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDemandaCliente = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtIdNodoCliente = New System.Windows.Forms.TextBox()
        Me.btnBorrarCliente = New System.Windows.Forms.Button()
        Me.txtEtiquetaNodoCliente = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.sbpFicheroXML = New System.Windows.Forms.StatusBarPanel()
        CType(Me.dsVRP_XML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BH_VRPXML.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusBar1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.sbpFicheroXML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dsVRP_XML
        '
        Me.dsVRP_XML.DataSetName = "dsVRP_XML"
        Me.dsVRP_XML.EnforceConstraints = False
        Me.dsVRP_XML.Locale = New System.Globalization.CultureInfo("es-ES")
        Me.dsVRP_XML.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'BH_VRPXML
        '
        Me.BH_VRPXML.Dock = System.Windows.Forms.DockStyle.None
        Me.BH_VRPXML.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BH_VRPXML.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.BH_VRPXML.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevo, Me.btnLeer, Me.ToolStripSeparator3, Me.btnGrabar, Me.btnGrabarComo, Me.ToolStripSeparator1, Me.btnEnlazar, Me.ToolStripSeparator2, Me.btnCerrar})
        Me.BH_VRPXML.Location = New System.Drawing.Point(3, 0)
        Me.BH_VRPXML.Name = "BH_VRPXML"
        Me.BH_VRPXML.Size = New System.Drawing.Size(189, 31)
        Me.BH_VRPXML.TabIndex = 7
        Me.BH_VRPXML.Text = "ToolStrip1"
        '
        'btnNuevo
        '
        Me.btnNuevo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNuevo.Image = CType(resources.GetObject("btnNuevo.Image"), System.Drawing.Image)
        Me.btnNuevo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(28, 28)
        Me.btnNuevo.Text = "Crear nuevo conjunto de datos VRP-XML"
        '
        'btnLeer
        '
        Me.btnLeer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLeer.Image = CType(resources.GetObject("btnLeer.Image"), System.Drawing.Image)
        Me.btnLeer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLeer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.Size = New System.Drawing.Size(28, 28)
        Me.btnLeer.Text = "Abrir conjunto de datos VRP-XML..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'btnGrabar
        '
        Me.btnGrabar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGrabar.Enabled = False
        Me.btnGrabar.Image = CType(resources.GetObject("btnGrabar.Image"), System.Drawing.Image)
        Me.btnGrabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(28, 28)
        Me.btnGrabar.Text = "Grabar VRP-XML"
        '
        'btnGrabarComo
        '
        Me.btnGrabarComo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGrabarComo.Enabled = False
        Me.btnGrabarComo.Image = CType(resources.GetObject("btnGrabarComo.Image"), System.Drawing.Image)
        Me.btnGrabarComo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabarComo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabarComo.Name = "btnGrabarComo"
        Me.btnGrabarComo.Size = New System.Drawing.Size(28, 28)
        Me.btnGrabarComo.Text = "Grabar VRP-XML como..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'btnEnlazar
        '
        Me.btnEnlazar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEnlazar.Image = CType(resources.GetObject("btnEnlazar.Image"), System.Drawing.Image)
        Me.btnEnlazar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnEnlazar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEnlazar.Name = "btnEnlazar"
        Me.btnEnlazar.Size = New System.Drawing.Size(28, 28)
        Me.btnEnlazar.Text = "Enlazar con el grafo en curso"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'btnCerrar
        '
        Me.btnCerrar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), System.Drawing.Image)
        Me.btnCerrar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCerrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(28, 28)
        Me.btnCerrar.Text = "Cerrar ventana VRP-XML"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusBar1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TabControl1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(618, 395)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(618, 451)
        Me.ToolStripContainer1.TabIndex = 8
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.BH_VRPXML)
        '
        'StatusBar1
        '
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PanelFicheroVRPXML})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 0)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(618, 25)
        Me.StatusBar1.TabIndex = 0
        '
        'PanelFicheroVRPXML
        '
        Me.PanelFicheroVRPXML.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.PanelFicheroVRPXML.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.PanelFicheroVRPXML.Image = CType(resources.GetObject("PanelFicheroVRPXML.Image"), System.Drawing.Image)
        Me.PanelFicheroVRPXML.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PanelFicheroVRPXML.Name = "PanelFicheroVRPXML"
        Me.PanelFicheroVRPXML.Size = New System.Drawing.Size(603, 20)
        Me.PanelFicheroVRPXML.Spring = True
        Me.PanelFicheroVRPXML.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PanelFicheroVRPXML.ToolTipText = "Trayectoria del conjunto de datos VRP-XML actual"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(618, 395)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtDescripcionEscenario)
        Me.TabPage1.Controls.Add(Me.txtTituloEscenario)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(610, 369)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Escenario"
        '
        'txtDescripcionEscenario
        '
        Me.txtDescripcionEscenario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcionEscenario.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Escenario.Descripcion", True))
        Me.txtDescripcionEscenario.Location = New System.Drawing.Point(80, 32)
        Me.txtDescripcionEscenario.Multiline = True
        Me.txtDescripcionEscenario.Name = "txtDescripcionEscenario"
        Me.txtDescripcionEscenario.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDescripcionEscenario.Size = New System.Drawing.Size(296, 235)
        Me.txtDescripcionEscenario.TabIndex = 1
        '
        'txtTituloEscenario
        '
        Me.txtTituloEscenario.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Escenario.Titulo", True))
        Me.txtTituloEscenario.Location = New System.Drawing.Point(80, 8)
        Me.txtTituloEscenario.Name = "txtTituloEscenario"
        Me.txtTituloEscenario.Size = New System.Drawing.Size(296, 20)
        Me.txtTituloEscenario.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Título:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Descripción:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(8, 273)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Resumen:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblCapFlota)
        Me.GroupBox1.Controls.Add(Me.lblDemandaClientes)
        Me.GroupBox1.Controls.Add(Me.lblTamFlota)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.lblNumClientes)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 289)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(594, 64)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'lblCapFlota
        '
        Me.lblCapFlota.Location = New System.Drawing.Point(264, 16)
        Me.lblCapFlota.Name = "lblCapFlota"
        Me.lblCapFlota.Size = New System.Drawing.Size(56, 16)
        Me.lblCapFlota.TabIndex = 1
        Me.lblCapFlota.Text = "..."
        '
        'lblDemandaClientes
        '
        Me.lblDemandaClientes.Location = New System.Drawing.Point(264, 40)
        Me.lblDemandaClientes.Name = "lblDemandaClientes"
        Me.lblDemandaClientes.Size = New System.Drawing.Size(56, 16)
        Me.lblDemandaClientes.TabIndex = 1
        Me.lblDemandaClientes.Text = "..."
        '
        'lblTamFlota
        '
        Me.lblTamFlota.Location = New System.Drawing.Point(96, 16)
        Me.lblTamFlota.Name = "lblTamFlota"
        Me.lblTamFlota.Size = New System.Drawing.Size(56, 16)
        Me.lblTamFlota.TabIndex = 1
        Me.lblTamFlota.Text = "..."
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Tamaño flota = "
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 16)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Num. clientes = "
        '
        'lblNumClientes
        '
        Me.lblNumClientes.Location = New System.Drawing.Point(96, 40)
        Me.lblNumClientes.Name = "lblNumClientes"
        Me.lblNumClientes.Size = New System.Drawing.Size(56, 16)
        Me.lblNumClientes.TabIndex = 1
        Me.lblNumClientes.Text = "..."
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(160, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 16)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Capacidad flota = "
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(160, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 16)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Demanda clientes = "
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.lblPosVehiculo)
        Me.TabPage2.Controls.Add(Me.btnNuevoVehiculo)
        Me.TabPage2.Controls.Add(Me.txtIdVehiculo)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.lbVehiculos)
        Me.TabPage2.Controls.Add(Me.txtDescripcionVehiculo)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.txtCFVehiculo)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.txtCVVehiculo)
        Me.TabPage2.Controls.Add(Me.btnBorrarVehiculo)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(610, 369)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Flota de vehículos"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtMCVehiculo)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtCapacidadVehiculo)
        Me.GroupBox2.Controls.Add(Me.txtMDVehiculo)
        Me.GroupBox2.Location = New System.Drawing.Point(184, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(272, 96)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Restricciones "
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Max. distancia:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Max. clientes:"
        '
        'txtMCVehiculo
        '
        Me.txtMCVehiculo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Vehiculos.MaxClientes", True))
        Me.txtMCVehiculo.Location = New System.Drawing.Point(88, 40)
        Me.txtMCVehiculo.Name = "txtMCVehiculo"
        Me.txtMCVehiculo.Size = New System.Drawing.Size(80, 20)
        Me.txtMCVehiculo.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Capacidad:"
        '
        'txtCapacidadVehiculo
        '
        Me.txtCapacidadVehiculo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Vehiculos.Capacidad", True))
        Me.txtCapacidadVehiculo.Location = New System.Drawing.Point(88, 16)
        Me.txtCapacidadVehiculo.Name = "txtCapacidadVehiculo"
        Me.txtCapacidadVehiculo.Size = New System.Drawing.Size(80, 20)
        Me.txtCapacidadVehiculo.TabIndex = 7
        '
        'txtMDVehiculo
        '
        Me.txtMDVehiculo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Vehiculos.MaxDistancia", True))
        Me.txtMDVehiculo.Location = New System.Drawing.Point(88, 64)
        Me.txtMDVehiculo.Name = "txtMDVehiculo"
        Me.txtMDVehiculo.Size = New System.Drawing.Size(80, 20)
        Me.txtMDVehiculo.TabIndex = 7
        '
        'lblPosVehiculo
        '
        Me.lblPosVehiculo.Location = New System.Drawing.Point(360, 8)
        Me.lblPosVehiculo.Name = "lblPosVehiculo"
        Me.lblPosVehiculo.Size = New System.Drawing.Size(112, 16)
        Me.lblPosVehiculo.TabIndex = 9
        Me.lblPosVehiculo.Text = ".. / .."
        Me.lblPosVehiculo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnNuevoVehiculo
        '
        Me.btnNuevoVehiculo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuevoVehiculo.Location = New System.Drawing.Point(8, 339)
        Me.btnNuevoVehiculo.Name = "btnNuevoVehiculo"
        Me.btnNuevoVehiculo.Size = New System.Drawing.Size(72, 24)
        Me.btnNuevoVehiculo.TabIndex = 8
        Me.btnNuevoVehiculo.Text = "Nuevo"
        '
        'txtIdVehiculo
        '
        Me.txtIdVehiculo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Vehiculos.IdVehiculo", True))
        Me.txtIdVehiculo.Location = New System.Drawing.Point(272, 6)
        Me.txtIdVehiculo.Name = "txtIdVehiculo"
        Me.txtIdVehiculo.ReadOnly = True
        Me.txtIdVehiculo.Size = New System.Drawing.Size(80, 20)
        Me.txtIdVehiculo.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(184, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "IdVehículo:"
        '
        'lbVehiculos
        '
        Me.lbVehiculos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbVehiculos.DataSource = Me.dsVRP_XML
        Me.lbVehiculos.DisplayMember = "Vehiculos.Descripcion"
        Me.lbVehiculos.Location = New System.Drawing.Point(8, 8)
        Me.lbVehiculos.Name = "lbVehiculos"
        Me.lbVehiculos.ScrollAlwaysVisible = True
        Me.lbVehiculos.Size = New System.Drawing.Size(168, 303)
        Me.lbVehiculos.TabIndex = 5
        '
        'txtDescripcionVehiculo
        '
        Me.txtDescripcionVehiculo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Vehiculos.Descripcion", True))
        Me.txtDescripcionVehiculo.Location = New System.Drawing.Point(272, 32)
        Me.txtDescripcionVehiculo.Name = "txtDescripcionVehiculo"
        Me.txtDescripcionVehiculo.Size = New System.Drawing.Size(152, 20)
        Me.txtDescripcionVehiculo.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(184, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Descripción:"
        '
        'txtCFVehiculo
        '
        Me.txtCFVehiculo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Vehiculos.CosteFijo", True))
        Me.txtCFVehiculo.Location = New System.Drawing.Point(272, 56)
        Me.txtCFVehiculo.Name = "txtCFVehiculo"
        Me.txtCFVehiculo.Size = New System.Drawing.Size(80, 20)
        Me.txtCFVehiculo.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(184, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Coste fijo:"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(184, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 16)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Coste variable:"
        '
        'txtCVVehiculo
        '
        Me.txtCVVehiculo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Vehiculos.CosteVariable", True))
        Me.txtCVVehiculo.Location = New System.Drawing.Point(272, 80)
        Me.txtCVVehiculo.Name = "txtCVVehiculo"
        Me.txtCVVehiculo.Size = New System.Drawing.Size(80, 20)
        Me.txtCVVehiculo.TabIndex = 7
        '
        'btnBorrarVehiculo
        '
        Me.btnBorrarVehiculo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarVehiculo.Location = New System.Drawing.Point(96, 339)
        Me.btnBorrarVehiculo.Name = "btnBorrarVehiculo"
        Me.btnBorrarVehiculo.Size = New System.Drawing.Size(80, 24)
        Me.btnBorrarVehiculo.TabIndex = 8
        Me.btnBorrarVehiculo.Text = "Borrar"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.btnAceptarDeposito)
        Me.TabPage6.Controls.Add(Me.txtDescripcionDeposito)
        Me.TabPage6.Controls.Add(Me.Label18)
        Me.TabPage6.Controls.Add(Me.btnCargaNodoDeposito)
        Me.TabPage6.Controls.Add(Me.cbNodos)
        Me.TabPage6.Controls.Add(Me.txtIdNodoDeposito)
        Me.TabPage6.Controls.Add(Me.txtEtiquetaNodoDeposito)
        Me.TabPage6.Controls.Add(Me.Label4)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(610, 369)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Origen"
        '
        'btnAceptarDeposito
        '
        Me.btnAceptarDeposito.Location = New System.Drawing.Point(320, 32)
        Me.btnAceptarDeposito.Name = "btnAceptarDeposito"
        Me.btnAceptarDeposito.Size = New System.Drawing.Size(64, 24)
        Me.btnAceptarDeposito.TabIndex = 31
        Me.btnAceptarDeposito.Text = "Aceptar"
        '
        'txtDescripcionDeposito
        '
        Me.txtDescripcionDeposito.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Deposito.Descripcion", True))
        Me.txtDescripcionDeposito.Location = New System.Drawing.Point(96, 8)
        Me.txtDescripcionDeposito.Name = "txtDescripcionDeposito"
        Me.txtDescripcionDeposito.Size = New System.Drawing.Size(200, 20)
        Me.txtDescripcionDeposito.TabIndex = 30
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 16)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "Descripción:"
        '
        'btnCargaNodoDeposito
        '
        Me.btnCargaNodoDeposito.Location = New System.Drawing.Point(176, 32)
        Me.btnCargaNodoDeposito.Name = "btnCargaNodoDeposito"
        Me.btnCargaNodoDeposito.Size = New System.Drawing.Size(16, 21)
        Me.btnCargaNodoDeposito.TabIndex = 28
        Me.btnCargaNodoDeposito.Text = "<"
        '
        'cbNodos
        '
        Me.cbNodos.BackColor = System.Drawing.Color.LightBlue
        Me.cbNodos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNodos.Location = New System.Drawing.Point(192, 32)
        Me.cbNodos.Name = "cbNodos"
        Me.cbNodos.Size = New System.Drawing.Size(104, 21)
        Me.cbNodos.TabIndex = 27
        '
        'txtIdNodoDeposito
        '
        Me.txtIdNodoDeposito.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Deposito.IdNodo", True))
        Me.txtIdNodoDeposito.Location = New System.Drawing.Point(56, 32)
        Me.txtIdNodoDeposito.Name = "txtIdNodoDeposito"
        Me.txtIdNodoDeposito.ReadOnly = True
        Me.txtIdNodoDeposito.Size = New System.Drawing.Size(32, 20)
        Me.txtIdNodoDeposito.TabIndex = 26
        '
        'txtEtiquetaNodoDeposito
        '
        Me.txtEtiquetaNodoDeposito.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Deposito.EtiquetaNodo", True))
        Me.txtEtiquetaNodoDeposito.Location = New System.Drawing.Point(96, 32)
        Me.txtEtiquetaNodoDeposito.Name = "txtEtiquetaNodoDeposito"
        Me.txtEtiquetaNodoDeposito.ReadOnly = True
        Me.txtEtiquetaNodoDeposito.Size = New System.Drawing.Size(80, 20)
        Me.txtEtiquetaNodoDeposito.TabIndex = 25
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Nodo:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnCargaNodoCliente)
        Me.TabPage3.Controls.Add(Me.cbNodosClientes)
        Me.TabPage3.Controls.Add(Me.lblPosCliente)
        Me.TabPage3.Controls.Add(Me.btnNuevoCliente)
        Me.TabPage3.Controls.Add(Me.txtIdCliente)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.lbClientes)
        Me.TabPage3.Controls.Add(Me.txtDescripcionCliente)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.txtDemandaCliente)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.txtIdNodoCliente)
        Me.TabPage3.Controls.Add(Me.btnBorrarCliente)
        Me.TabPage3.Controls.Add(Me.txtEtiquetaNodoCliente)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(610, 369)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Clientes"
        '
        'btnCargaNodoCliente
        '
        Me.btnCargaNodoCliente.Location = New System.Drawing.Point(352, 120)
        Me.btnCargaNodoCliente.Name = "btnCargaNodoCliente"
        Me.btnCargaNodoCliente.Size = New System.Drawing.Size(16, 21)
        Me.btnCargaNodoCliente.TabIndex = 23
        Me.btnCargaNodoCliente.Text = "<"
        '
        'cbNodosClientes
        '
        Me.cbNodosClientes.BackColor = System.Drawing.Color.LightBlue
        Me.cbNodosClientes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNodosClientes.Location = New System.Drawing.Point(368, 120)
        Me.cbNodosClientes.Name = "cbNodosClientes"
        Me.cbNodosClientes.Size = New System.Drawing.Size(104, 21)
        Me.cbNodosClientes.TabIndex = 22
        '
        'lblPosCliente
        '
        Me.lblPosCliente.Location = New System.Drawing.Point(360, 8)
        Me.lblPosCliente.Name = "lblPosCliente"
        Me.lblPosCliente.Size = New System.Drawing.Size(112, 16)
        Me.lblPosCliente.TabIndex = 21
        Me.lblPosCliente.Text = ".. / .."
        Me.lblPosCliente.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnNuevoCliente
        '
        Me.btnNuevoCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuevoCliente.Location = New System.Drawing.Point(8, 339)
        Me.btnNuevoCliente.Name = "btnNuevoCliente"
        Me.btnNuevoCliente.Size = New System.Drawing.Size(72, 24)
        Me.btnNuevoCliente.TabIndex = 20
        Me.btnNuevoCliente.Text = "Nuevo"
        '
        'txtIdCliente
        '
        Me.txtIdCliente.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Clientes.IdCliente", True))
        Me.txtIdCliente.Location = New System.Drawing.Point(272, 6)
        Me.txtIdCliente.Name = "txtIdCliente"
        Me.txtIdCliente.ReadOnly = True
        Me.txtIdCliente.Size = New System.Drawing.Size(80, 20)
        Me.txtIdCliente.TabIndex = 17
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(184, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 16)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "IdCliente:"
        '
        'lbClientes
        '
        Me.lbClientes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbClientes.DataSource = Me.dsVRP_XML
        Me.lbClientes.DisplayMember = "Clientes.Descripcion"
        Me.lbClientes.Location = New System.Drawing.Point(8, 8)
        Me.lbClientes.Name = "lbClientes"
        Me.lbClientes.ScrollAlwaysVisible = True
        Me.lbClientes.Size = New System.Drawing.Size(168, 303)
        Me.lbClientes.TabIndex = 10
        '
        'txtDescripcionCliente
        '
        Me.txtDescripcionCliente.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Clientes.Descripcion", True))
        Me.txtDescripcionCliente.Location = New System.Drawing.Point(272, 32)
        Me.txtDescripcionCliente.Name = "txtDescripcionCliente"
        Me.txtDescripcionCliente.Size = New System.Drawing.Size(152, 20)
        Me.txtDescripcionCliente.TabIndex = 18
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(184, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 16)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Descripción:"
        '
        'txtDemandaCliente
        '
        Me.txtDemandaCliente.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Clientes.Demanda", True))
        Me.txtDemandaCliente.Location = New System.Drawing.Point(272, 64)
        Me.txtDemandaCliente.Name = "txtDemandaCliente"
        Me.txtDemandaCliente.Size = New System.Drawing.Size(80, 20)
        Me.txtDemandaCliente.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(184, 66)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 16)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Demanda:"
        '
        'txtIdNodoCliente
        '
        Me.txtIdNodoCliente.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Clientes.IdNodo", True))
        Me.txtIdNodoCliente.Location = New System.Drawing.Point(232, 120)
        Me.txtIdNodoCliente.Name = "txtIdNodoCliente"
        Me.txtIdNodoCliente.ReadOnly = True
        Me.txtIdNodoCliente.Size = New System.Drawing.Size(32, 20)
        Me.txtIdNodoCliente.TabIndex = 15
        '
        'btnBorrarCliente
        '
        Me.btnBorrarCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarCliente.Location = New System.Drawing.Point(96, 339)
        Me.btnBorrarCliente.Name = "btnBorrarCliente"
        Me.btnBorrarCliente.Size = New System.Drawing.Size(80, 24)
        Me.btnBorrarCliente.TabIndex = 19
        Me.btnBorrarCliente.Text = "Borrar"
        '
        'txtEtiquetaNodoCliente
        '
        Me.txtEtiquetaNodoCliente.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsVRP_XML, "Clientes.EtiquetaNodo", True))
        Me.txtEtiquetaNodoCliente.Location = New System.Drawing.Point(272, 120)
        Me.txtEtiquetaNodoCliente.Name = "txtEtiquetaNodoCliente"
        Me.txtEtiquetaNodoCliente.ReadOnly = True
        Me.txtEtiquetaNodoCliente.Size = New System.Drawing.Size(80, 20)
        Me.txtEtiquetaNodoCliente.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(184, 122)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Nodo:"
        '
        'sbpFicheroXML
        '
        Me.sbpFicheroXML.MinWidth = 900
        Me.sbpFicheroXML.Name = "sbpFicheroXML"
        Me.sbpFicheroXML.ToolTipText = "Fichero de datos VRP-XML"
        Me.sbpFicheroXML.Width = 900
        '
        'frmVRPXML
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(618, 451)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(512, 340)
        Me.Name = "frmVRPXML"
        Me.Text = "Gestión de datos VRP-XML"
        CType(Me.dsVRP_XML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BH_VRPXML.ResumeLayout(False)
        Me.BH_VRPXML.PerformLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.sbpFicheroXML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dsVRP_XML As Calvavan.dsVRP_XML
    Friend WithEvents BH_VRPXML As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLeer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtDescripcionEscenario As System.Windows.Forms.TextBox
    Friend WithEvents txtTituloEscenario As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCapFlota As System.Windows.Forms.Label
    Friend WithEvents lblDemandaClientes As System.Windows.Forms.Label
    Friend WithEvents lblTamFlota As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblNumClientes As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMCVehiculo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCapacidadVehiculo As System.Windows.Forms.TextBox
    Friend WithEvents txtMDVehiculo As System.Windows.Forms.TextBox
    Friend WithEvents lblPosVehiculo As System.Windows.Forms.Label
    Friend WithEvents btnNuevoVehiculo As System.Windows.Forms.Button
    Friend WithEvents txtIdVehiculo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbVehiculos As System.Windows.Forms.ListBox
    Friend WithEvents txtDescripcionVehiculo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCFVehiculo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCVVehiculo As System.Windows.Forms.TextBox
    Friend WithEvents btnBorrarVehiculo As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents btnAceptarDeposito As System.Windows.Forms.Button
    Friend WithEvents txtDescripcionDeposito As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnCargaNodoDeposito As System.Windows.Forms.Button
    Friend WithEvents cbNodos As System.Windows.Forms.ComboBox
    Friend WithEvents txtIdNodoDeposito As System.Windows.Forms.TextBox
    Friend WithEvents txtEtiquetaNodoDeposito As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnCargaNodoCliente As System.Windows.Forms.Button
    Friend WithEvents cbNodosClientes As System.Windows.Forms.ComboBox
    Friend WithEvents lblPosCliente As System.Windows.Forms.Label
    Friend WithEvents btnNuevoCliente As System.Windows.Forms.Button
    Friend WithEvents txtIdCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbClientes As System.Windows.Forms.ListBox
    Friend WithEvents txtDescripcionCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDemandaCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtIdNodoCliente As System.Windows.Forms.TextBox
    Friend WithEvents btnBorrarCliente As System.Windows.Forms.Button
    Friend WithEvents txtEtiquetaNodoCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnGrabar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGrabarComo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEnlazar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Friend WithEvents sbpFicheroXML As System.Windows.Forms.StatusBarPanel
    Friend WithEvents PanelFicheroVRPXML As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
End Class
