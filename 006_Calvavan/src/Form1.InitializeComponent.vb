Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows Form Designer generated code
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.CoordX = New System.Windows.Forms.ToolStripStatusLabel
        Me.CoordY = New System.Windows.Forms.ToolStripStatusLabel
        Me.SobreObj = New System.Windows.Forms.ToolStripStatusLabel
        Me.Nd1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Nd2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Zoom = New System.Windows.Forms.ToolStripStatusLabel
        Me.Modo = New System.Windows.Forms.ToolStripStatusLabel
        Me.pgbstatus = New System.Windows.Forms.ToolStripProgressBar
        Me.Trayectoria = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControlTabla = New System.Windows.Forms.TabControl
        Me.TabValorNodos = New System.Windows.Forms.TabPage
        Me.TabMinimoArcos = New System.Windows.Forms.TabPage
        Me.TabMaximoArcos = New System.Windows.Forms.TabPage
        Me.TabCosteArcos = New System.Windows.Forms.TabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.mnuPopUp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAñadirNodo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditarNodo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBorrarNodo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAñadirArco = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditarArco = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBorrarArco = New System.Windows.Forms.ToolStripMenuItem
        Me.DGTabla = New System.Windows.Forms.DataGridView
        Me.mnuMostrarBHs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuMostrarBH_Edicion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMostrarBH_Tabla = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMostrarBH_FormaGrafo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMostrarBH_Utilidades = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMostrarBH_Analisis = New System.Windows.Forms.ToolStripMenuItem
        Me.BH_Analisis = New System.Windows.Forms.ToolStrip
        Me.btnAnalisisCaminos = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnAnDijkstraCM = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnDijkstraCC = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAnBellmanFordCmin = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnBellmanFordCmax = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAnFloydWarshallmin = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnalisisArboles = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnAnDijkstraMin = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnDijkstraMax = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAnKruskalMin = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnKruskalMax = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAnPrimMin = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnPrimMax = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnalisisFlujos = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnAnFordFulkersonMax = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnTransbordo = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnalisisRutas = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnAnTSP = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnMTSP = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAnRutas = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnMRutas = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAnRutasCVRP = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAnVRPXML = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAnalisisConfiguracion = New System.Windows.Forms.ToolStripButton
        Me.BH_Edicion = New System.Windows.Forms.ToolStrip
        Me.btnConfigurarFormato = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRejilla = New System.Windows.Forms.ToolStripButton
        Me.btnModoImantar = New System.Windows.Forms.ToolStripButton
        Me.btnDeshacer = New System.Windows.Forms.ToolStripButton
        Me.btnRehacer = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnModoMoverGrafo = New System.Windows.Forms.ToolStripButton
        Me.btnImantar = New System.Windows.Forms.ToolStripButton
        Me.btnImantarSel = New System.Windows.Forms.ToolStripButton
        Me.btnAlinearSelH = New System.Windows.Forms.ToolStripButton
        Me.btnAlinearSelV = New System.Windows.Forms.ToolStripButton
        Me.btnModoGirarGrafo = New System.Windows.Forms.ToolStripButton
        Me.btnModoGirarGrafoNodoSel = New System.Windows.Forms.ToolStripButton
        Me.btnModoContraerGrafo = New System.Windows.Forms.ToolStripButton
        Me.btnModoContraerGrafoNodoSel = New System.Windows.Forms.ToolStripButton
        Me.btnBorrarSel = New System.Windows.Forms.ToolStripButton
        Me.btnBorrarArcosSel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAjustarTapiz = New System.Windows.Forms.ToolStripButton
        Me.btnCentrarGrafo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnModoZoomGrafo = New System.Windows.Forms.ToolStripButton
        Me.btnZoom100 = New System.Windows.Forms.ToolStripButton
        Me.btnZoomMas = New System.Windows.Forms.ToolStripButton
        Me.btnZoomMenos = New System.Windows.Forms.ToolStripButton
        Me.btnZoomAjustado = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSeleccionarTodo = New System.Windows.Forms.ToolStripButton
        Me.btnSeleccionarNada = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnCopiaImagen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BH_Utilidades = New System.Windows.Forms.ToolStrip
        Me.btnUtilidadesAutoRadio = New System.Windows.Forms.ToolStripButton
        Me.btnUtilidadesAutoTrazo = New System.Windows.Forms.ToolStripButton
        Me.btnUtilidadesAutoCosteArcosDistancia = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.BH_FormaGrafo = New System.Windows.Forms.ToolStrip
        Me.btnFormaPersonalizado = New System.Windows.Forms.ToolStripButton
        Me.btnFormaAleatorio = New System.Windows.Forms.ToolStripButton
        Me.btnFormaArbol = New System.Windows.Forms.ToolStripButton
        Me.btnFormaCircular = New System.Windows.Forms.ToolStripButton
        Me.btnFormaFlujo = New System.Windows.Forms.ToolStripButton
        Me.btnFormaOrganico = New System.Windows.Forms.ToolStripButton
        Me.btnFormaRadial = New System.Windows.Forms.ToolStripButton
        Me.btnFormaTablero = New System.Windows.Forms.ToolStripButton
        Me.BH_Tabla = New System.Windows.Forms.ToolStrip
        Me.btnTablaImportarDatos = New System.Windows.Forms.ToolStripButton
        Me.btnTablaExportarDatos = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.btnTablaGuardarDatos = New System.Windows.Forms.ToolStripButton
        Me.btnTablaCopiarSel = New System.Windows.Forms.ToolStripButton
        Me.btnTablaCopiarTabla = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.btnTablaTotalNodos = New System.Windows.Forms.ToolStripButton
        Me.btnTablaAñadirNodo = New System.Windows.Forms.ToolStripButton
        Me.btnTablaBorrarNodo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.btnTablaSimetricaINF = New System.Windows.Forms.ToolStripButton
        Me.btnTablaSimetricaSUP = New System.Windows.Forms.ToolStripButton
        Me.btnTablaTranspuesta = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.btnTablaminArco = New System.Windows.Forms.ToolStripButton
        Me.btnTablamaxArco = New System.Windows.Forms.ToolStripButton
        Me.btnTablaCostArco = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArchivoNuevo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArchivoNuevoAleatorio = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuArchivoAbrir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArchivoImportarDatos = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuArchivoGuardar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArchivoGuardarComo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArchivoExportarDatos = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuArchivoCopiarImg = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArchivoExportarImg = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuArchivoConfigurarImp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArchivoConfigurarPag = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArchivoImprimir = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuArchivoSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdicion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdicionGrafica = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdicionTabular = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAyuda = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAcercade = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAyudaWeb = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuComprarLibro = New System.Windows.Forms.ToolStripMenuItem
        Me.PageSetupDialog2 = New System.Windows.Forms.PageSetupDialog
        Me.GrafossoftEnTwitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControlTabla.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPopUp.SuspendLayout()
        CType(Me.DGTabla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMostrarBHs.SuspendLayout()
        Me.BH_Analisis.SuspendLayout()
        Me.BH_Edicion.SuspendLayout()
        Me.BH_Utilidades.SuspendLayout()
        Me.BH_FormaGrafo.SuspendLayout()
        Me.BH_Tabla.SuspendLayout()
        Me.mnuPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusBar)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Panel1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(828, 330)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(828, 502)
        Me.ToolStripContainer1.TabIndex = 8
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.ContextMenuStrip = Me.mnuMostrarBHs
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.BH_Analisis)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.BH_Edicion)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.BH_Utilidades)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.BH_FormaGrafo)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.BH_Tabla)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.mnuPrincipal)
        '
        'StatusBar
        '
        Me.StatusBar.AutoSize = False
        Me.StatusBar.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusBar.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CoordX, Me.CoordY, Me.SobreObj, Me.Nd1, Me.Nd2, Me.Zoom, Me.Modo, Me.pgbstatus, Me.Trayectoria})
        Me.StatusBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.StatusBar.Location = New System.Drawing.Point(0, 0)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.ShowItemToolTips = True
        Me.StatusBar.Size = New System.Drawing.Size(828, 25)
        Me.StatusBar.TabIndex = 0
        '
        'CoordX
        '
        Me.CoordX.AutoSize = False
        Me.CoordX.AutoToolTip = True
        Me.CoordX.Image = CType(resources.GetObject("CoordX.Image"), System.Drawing.Image)
        Me.CoordX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CoordX.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CoordX.Name = "CoordX"
        Me.CoordX.Size = New System.Drawing.Size(60, 20)
        Me.CoordX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CoordX.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.CoordX.ToolTipText = "Coordenada X del cursor"
        '
        'CoordY
        '
        Me.CoordY.AutoSize = False
        Me.CoordY.AutoToolTip = True
        Me.CoordY.Name = "CoordY"
        Me.CoordY.Size = New System.Drawing.Size(60, 20)
        Me.CoordY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CoordY.ToolTipText = "Coordenada Y del cursor"
        '
        'SobreObj
        '
        Me.SobreObj.AutoToolTip = True
        Me.SobreObj.Name = "SobreObj"
        Me.SobreObj.Size = New System.Drawing.Size(0, 20)
        '
        'Nd1
        '
        Me.Nd1.AutoSize = False
        Me.Nd1.AutoToolTip = True
        Me.Nd1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Nd1.Image = CType(resources.GetObject("Nd1.Image"), System.Drawing.Image)
        Me.Nd1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Nd1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Nd1.Name = "Nd1"
        Me.Nd1.Size = New System.Drawing.Size(100, 20)
        Me.Nd1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Nd1.ToolTipText = "Nodo origen (seleccionado con el botón izquierdo del ratón)"
        '
        'Nd2
        '
        Me.Nd2.AutoSize = False
        Me.Nd2.AutoToolTip = True
        Me.Nd2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Nd2.Image = CType(resources.GetObject("Nd2.Image"), System.Drawing.Image)
        Me.Nd2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Nd2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Nd2.Name = "Nd2"
        Me.Nd2.Size = New System.Drawing.Size(100, 20)
        Me.Nd2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Nd2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.Nd2.ToolTipText = "Nodo destino (seleccionado con el botón derecho del ratón)"
        '
        'Zoom
        '
        Me.Zoom.AutoSize = False
        Me.Zoom.AutoToolTip = True
        Me.Zoom.Image = CType(resources.GetObject("Zoom.Image"), System.Drawing.Image)
        Me.Zoom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Zoom.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Zoom.Name = "Zoom"
        Me.Zoom.Size = New System.Drawing.Size(50, 20)
        Me.Zoom.ToolTipText = "Zoom actual"
        '
        'Modo
        '
        Me.Modo.AutoToolTip = True
        Me.Modo.Name = "Modo"
        Me.Modo.Size = New System.Drawing.Size(0, 20)
        '
        'pgbstatus
        '
        Me.pgbstatus.AutoSize = False
        Me.pgbstatus.Name = "pgbstatus"
        Me.pgbstatus.Size = New System.Drawing.Size(100, 12)
        Me.pgbstatus.Value = 100
        Me.pgbstatus.Visible = False
        '
        'Trayectoria
        '
        Me.Trayectoria.AutoToolTip = True
        Me.Trayectoria.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Trayectoria.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.Trayectoria.Image = CType(resources.GetObject("Trayectoria.Image"), System.Drawing.Image)
        Me.Trayectoria.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Trayectoria.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Trayectoria.Name = "Trayectoria"
        Me.Trayectoria.Size = New System.Drawing.Size(20, 20)
        Me.Trayectoria.Spring = True
        Me.Trayectoria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Trayectoria.ToolTipText = "Trayectoria del fichero actual"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.TabControlTabla)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.DGTabla)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(828, 330)
        Me.Panel1.TabIndex = 11
        '
        'TabControlTabla
        '
        Me.TabControlTabla.Controls.Add(Me.TabValorNodos)
        Me.TabControlTabla.Controls.Add(Me.TabMinimoArcos)
        Me.TabControlTabla.Controls.Add(Me.TabMaximoArcos)
        Me.TabControlTabla.Controls.Add(Me.TabCosteArcos)
        Me.TabControlTabla.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControlTabla.Location = New System.Drawing.Point(0, 0)
        Me.TabControlTabla.Multiline = True
        Me.TabControlTabla.Name = "TabControlTabla"
        Me.TabControlTabla.SelectedIndex = 0
        Me.TabControlTabla.Size = New System.Drawing.Size(828, 24)
        Me.TabControlTabla.TabIndex = 7
        Me.TabControlTabla.Visible = False
        '
        'TabValorNodos
        '
        Me.TabValorNodos.Location = New System.Drawing.Point(4, 22)
        Me.TabValorNodos.Name = "TabValorNodos"
        Me.TabValorNodos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabValorNodos.Size = New System.Drawing.Size(820, 0)
        Me.TabValorNodos.TabIndex = 0
        Me.TabValorNodos.Text = "Valor (Nodos)"
        Me.TabValorNodos.UseVisualStyleBackColor = True
        '
        'TabMinimoArcos
        '
        Me.TabMinimoArcos.Location = New System.Drawing.Point(4, 22)
        Me.TabMinimoArcos.Name = "TabMinimoArcos"
        Me.TabMinimoArcos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMinimoArcos.Size = New System.Drawing.Size(820, 0)
        Me.TabMinimoArcos.TabIndex = 1
        Me.TabMinimoArcos.Text = "Mínimo (Arcos)"
        Me.TabMinimoArcos.UseVisualStyleBackColor = True
        '
        'TabMaximoArcos
        '
        Me.TabMaximoArcos.Location = New System.Drawing.Point(4, 22)
        Me.TabMaximoArcos.Name = "TabMaximoArcos"
        Me.TabMaximoArcos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMaximoArcos.Size = New System.Drawing.Size(820, 0)
        Me.TabMaximoArcos.TabIndex = 2
        Me.TabMaximoArcos.Text = "Máximo (Arcos)"
        Me.TabMaximoArcos.UseVisualStyleBackColor = True
        '
        'TabCosteArcos
        '
        Me.TabCosteArcos.Location = New System.Drawing.Point(4, 22)
        Me.TabCosteArcos.Name = "TabCosteArcos"
        Me.TabCosteArcos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCosteArcos.Size = New System.Drawing.Size(820, 0)
        Me.TabCosteArcos.TabIndex = 3
        Me.TabCosteArcos.Text = "Coste (Arcos)"
        Me.TabCosteArcos.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.ContextMenuStrip = Me.mnuPopUp
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Cross
        Me.PictureBox1.Location = New System.Drawing.Point(43, 72)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(168, 160)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'mnuPopUp
        '
        Me.mnuPopUp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAñadirNodo, Me.mnuEditarNodo, Me.mnuBorrarNodo, Me.mnuAñadirArco, Me.mnuEditarArco, Me.mnuBorrarArco})
        Me.mnuPopUp.Name = "mnuPopUp"
        Me.mnuPopUp.Size = New System.Drawing.Size(143, 136)
        '
        'mnuAñadirNodo
        '
        Me.mnuAñadirNodo.Image = CType(resources.GetObject("mnuAñadirNodo.Image"), System.Drawing.Image)
        Me.mnuAñadirNodo.Name = "mnuAñadirNodo"
        Me.mnuAñadirNodo.Size = New System.Drawing.Size(142, 22)
        Me.mnuAñadirNodo.Text = "Añadir Nodo"
        '
        'mnuEditarNodo
        '
        Me.mnuEditarNodo.Enabled = False
        Me.mnuEditarNodo.Image = CType(resources.GetObject("mnuEditarNodo.Image"), System.Drawing.Image)
        Me.mnuEditarNodo.Name = "mnuEditarNodo"
        Me.mnuEditarNodo.Size = New System.Drawing.Size(142, 22)
        Me.mnuEditarNodo.Text = "Editar Nodo"
        '
        'mnuBorrarNodo
        '
        Me.mnuBorrarNodo.Enabled = False
        Me.mnuBorrarNodo.Image = CType(resources.GetObject("mnuBorrarNodo.Image"), System.Drawing.Image)
        Me.mnuBorrarNodo.Name = "mnuBorrarNodo"
        Me.mnuBorrarNodo.Size = New System.Drawing.Size(142, 22)
        Me.mnuBorrarNodo.Text = "Borrar Nodo"
        '
        'mnuAñadirArco
        '
        Me.mnuAñadirArco.Enabled = False
        Me.mnuAñadirArco.Image = CType(resources.GetObject("mnuAñadirArco.Image"), System.Drawing.Image)
        Me.mnuAñadirArco.Name = "mnuAñadirArco"
        Me.mnuAñadirArco.Size = New System.Drawing.Size(142, 22)
        Me.mnuAñadirArco.Text = "Añadir Arco"
        '
        'mnuEditarArco
        '
        Me.mnuEditarArco.Enabled = False
        Me.mnuEditarArco.Image = CType(resources.GetObject("mnuEditarArco.Image"), System.Drawing.Image)
        Me.mnuEditarArco.Name = "mnuEditarArco"
        Me.mnuEditarArco.Size = New System.Drawing.Size(142, 22)
        Me.mnuEditarArco.Text = "Editar Arco"
        '
        'mnuBorrarArco
        '
        Me.mnuBorrarArco.Enabled = False
        Me.mnuBorrarArco.Image = CType(resources.GetObject("mnuBorrarArco.Image"), System.Drawing.Image)
        Me.mnuBorrarArco.Name = "mnuBorrarArco"
        Me.mnuBorrarArco.Size = New System.Drawing.Size(142, 22)
        Me.mnuBorrarArco.Text = "Borrar Arco"
        '
        'DGTabla
        '
        Me.DGTabla.AllowUserToAddRows = False
        Me.DGTabla.AllowUserToDeleteRows = False
        Me.DGTabla.AllowUserToResizeRows = False
        Me.DGTabla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGTabla.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGTabla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGTabla.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGTabla.Location = New System.Drawing.Point(0, 22)
        Me.DGTabla.Name = "DGTabla"
        Me.DGTabla.RowHeadersVisible = False
        Me.DGTabla.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.DGTabla.Size = New System.Drawing.Size(828, 308)
        Me.DGTabla.TabIndex = 5
        Me.DGTabla.Visible = False
        '
        'mnuMostrarBHs
        '
        Me.mnuMostrarBHs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMostrarBH_Edicion, Me.mnuMostrarBH_Tabla, Me.mnuMostrarBH_FormaGrafo, Me.mnuMostrarBH_Utilidades, Me.mnuMostrarBH_Analisis})
        Me.mnuMostrarBHs.Name = "mnuMostrarBHs"
        Me.mnuMostrarBHs.Size = New System.Drawing.Size(184, 114)
        '
        'mnuMostrarBH_Edicion
        '
        Me.mnuMostrarBH_Edicion.Checked = True
        Me.mnuMostrarBH_Edicion.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuMostrarBH_Edicion.Name = "mnuMostrarBH_Edicion"
        Me.mnuMostrarBH_Edicion.Size = New System.Drawing.Size(183, 22)
        Me.mnuMostrarBH_Edicion.Text = "Edición gráfica"
        '
        'mnuMostrarBH_Tabla
        '
        Me.mnuMostrarBH_Tabla.Checked = True
        Me.mnuMostrarBH_Tabla.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuMostrarBH_Tabla.Name = "mnuMostrarBH_Tabla"
        Me.mnuMostrarBH_Tabla.Size = New System.Drawing.Size(183, 22)
        Me.mnuMostrarBH_Tabla.Text = "Edición en tabla"
        '
        'mnuMostrarBH_FormaGrafo
        '
        Me.mnuMostrarBH_FormaGrafo.Checked = True
        Me.mnuMostrarBH_FormaGrafo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuMostrarBH_FormaGrafo.Name = "mnuMostrarBH_FormaGrafo"
        Me.mnuMostrarBH_FormaGrafo.Size = New System.Drawing.Size(183, 22)
        Me.mnuMostrarBH_FormaGrafo.Text = "Forma del grafo"
        '
        'mnuMostrarBH_Utilidades
        '
        Me.mnuMostrarBH_Utilidades.Checked = True
        Me.mnuMostrarBH_Utilidades.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuMostrarBH_Utilidades.Name = "mnuMostrarBH_Utilidades"
        Me.mnuMostrarBH_Utilidades.Size = New System.Drawing.Size(183, 22)
        Me.mnuMostrarBH_Utilidades.Text = "Utilidades"
        '
        'mnuMostrarBH_Analisis
        '
        Me.mnuMostrarBH_Analisis.Checked = True
        Me.mnuMostrarBH_Analisis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuMostrarBH_Analisis.Name = "mnuMostrarBH_Analisis"
        Me.mnuMostrarBH_Analisis.Size = New System.Drawing.Size(183, 22)
        Me.mnuMostrarBH_Analisis.Text = "Análisis y algoritmos"
        '
        'BH_Analisis
        '
        Me.BH_Analisis.AllowMerge = False
        Me.BH_Analisis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BH_Analisis.Dock = System.Windows.Forms.DockStyle.None
        Me.BH_Analisis.Enabled = False
        Me.BH_Analisis.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.BH_Analisis.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAnalisisCaminos, Me.btnAnalisisArboles, Me.btnAnalisisFlujos, Me.btnAnalisisRutas, Me.ToolStripSeparator12, Me.btnAnalisisConfiguracion})
        Me.BH_Analisis.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BH_Analisis.Location = New System.Drawing.Point(3, 0)
        Me.BH_Analisis.Name = "BH_Analisis"
        Me.BH_Analisis.Size = New System.Drawing.Size(194, 31)
        Me.BH_Analisis.TabIndex = 14
        '
        'btnAnalisisCaminos
        '
        Me.btnAnalisisCaminos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAnalisisCaminos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAnDijkstraCM, Me.btnAnDijkstraCC, Me.ToolStripSeparator13, Me.btnAnBellmanFordCmin, Me.btnAnBellmanFordCmax, Me.ToolStripSeparator14, Me.btnAnFloydWarshallmin})
        Me.btnAnalisisCaminos.Image = CType(resources.GetObject("btnAnalisisCaminos.Image"), System.Drawing.Image)
        Me.btnAnalisisCaminos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnalisisCaminos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAnalisisCaminos.Name = "btnAnalisisCaminos"
        Me.btnAnalisisCaminos.Size = New System.Drawing.Size(37, 28)
        Me.btnAnalisisCaminos.ToolTipText = "Análisis de caminos"
        '
        'btnAnDijkstraCM
        '
        Me.btnAnDijkstraCM.Enabled = False
        Me.btnAnDijkstraCM.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnDijkstraCM.Name = "btnAnDijkstraCM"
        Me.btnAnDijkstraCM.Size = New System.Drawing.Size(359, 22)
        Me.btnAnDijkstraCM.Text = "Camino mínimo - Alg. Dijkstra (origen - destino)"
        '
        'btnAnDijkstraCC
        '
        Me.btnAnDijkstraCC.Enabled = False
        Me.btnAnDijkstraCC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnDijkstraCC.Name = "btnAnDijkstraCC"
        Me.btnAnDijkstraCC.Size = New System.Drawing.Size(359, 22)
        Me.btnAnDijkstraCC.Text = "Camino crítico - Alg. Dijkstra (origen - destino)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(356, 6)
        '
        'btnAnBellmanFordCmin
        '
        Me.btnAnBellmanFordCmin.Enabled = False
        Me.btnAnBellmanFordCmin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnBellmanFordCmin.Name = "btnAnBellmanFordCmin"
        Me.btnAnBellmanFordCmin.Size = New System.Drawing.Size(359, 22)
        Me.btnAnBellmanFordCmin.Text = "Camino mínimo - Alg. BellmanFord (origen - destino)"
        '
        'btnAnBellmanFordCmax
        '
        Me.btnAnBellmanFordCmax.Enabled = False
        Me.btnAnBellmanFordCmax.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnBellmanFordCmax.Name = "btnAnBellmanFordCmax"
        Me.btnAnBellmanFordCmax.Size = New System.Drawing.Size(359, 22)
        Me.btnAnBellmanFordCmax.Text = "Camino máximo - Alg. BellmanFord (origen - destino)"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(356, 6)
        '
        'btnAnFloydWarshallmin
        '
        Me.btnAnFloydWarshallmin.Enabled = False
        Me.btnAnFloydWarshallmin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnFloydWarshallmin.Name = "btnAnFloydWarshallmin"
        Me.btnAnFloydWarshallmin.Size = New System.Drawing.Size(359, 22)
        Me.btnAnFloydWarshallmin.Text = "Todos los caminos mínimos - Alg. FloydWarshall"
        '
        'btnAnalisisArboles
        '
        Me.btnAnalisisArboles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAnalisisArboles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAnDijkstraMin, Me.btnAnDijkstraMax, Me.ToolStripSeparator15, Me.btnAnKruskalMin, Me.btnAnKruskalMax, Me.ToolStripSeparator16, Me.btnAnPrimMin, Me.btnAnPrimMax})
        Me.btnAnalisisArboles.Image = CType(resources.GetObject("btnAnalisisArboles.Image"), System.Drawing.Image)
        Me.btnAnalisisArboles.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnalisisArboles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAnalisisArboles.Name = "btnAnalisisArboles"
        Me.btnAnalisisArboles.Size = New System.Drawing.Size(37, 28)
        Me.btnAnalisisArboles.ToolTipText = "Análisis de árboles"
        '
        'btnAnDijkstraMin
        '
        Me.btnAnDijkstraMin.Enabled = False
        Me.btnAnDijkstraMin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnDijkstraMin.Name = "btnAnDijkstraMin"
        Me.btnAnDijkstraMin.Size = New System.Drawing.Size(294, 22)
        Me.btnAnDijkstraMin.Text = "Árbol mínimo - Alg. Dijkstra (origen)"
        '
        'btnAnDijkstraMax
        '
        Me.btnAnDijkstraMax.Enabled = False
        Me.btnAnDijkstraMax.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnDijkstraMax.Name = "btnAnDijkstraMax"
        Me.btnAnDijkstraMax.Size = New System.Drawing.Size(294, 22)
        Me.btnAnDijkstraMax.Text = "Árbol máximo - Alg. Dijkstra (origen)"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(291, 6)
        '
        'btnAnKruskalMin
        '
        Me.btnAnKruskalMin.Enabled = False
        Me.btnAnKruskalMin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnKruskalMin.Name = "btnAnKruskalMin"
        Me.btnAnKruskalMin.Size = New System.Drawing.Size(294, 22)
        Me.btnAnKruskalMin.Text = "Árbol de valor total mínimo - Alg. Kruskal"
        '
        'btnAnKruskalMax
        '
        Me.btnAnKruskalMax.Enabled = False
        Me.btnAnKruskalMax.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnKruskalMax.Name = "btnAnKruskalMax"
        Me.btnAnKruskalMax.Size = New System.Drawing.Size(294, 22)
        Me.btnAnKruskalMax.Text = "Árbol de valor total máximo - Alg. Kruskal"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(291, 6)
        '
        'btnAnPrimMin
        '
        Me.btnAnPrimMin.Enabled = False
        Me.btnAnPrimMin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnPrimMin.Name = "btnAnPrimMin"
        Me.btnAnPrimMin.Size = New System.Drawing.Size(294, 22)
        Me.btnAnPrimMin.Text = "Árbol de valor total mínimo - Alg. Prim"
        '
        'btnAnPrimMax
        '
        Me.btnAnPrimMax.Enabled = False
        Me.btnAnPrimMax.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnPrimMax.Name = "btnAnPrimMax"
        Me.btnAnPrimMax.Size = New System.Drawing.Size(294, 22)
        Me.btnAnPrimMax.Text = "Árbol de valor total máximo - Alg. Prim"
        '
        'btnAnalisisFlujos
        '
        Me.btnAnalisisFlujos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAnalisisFlujos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAnFordFulkersonMax, Me.btnAnTransbordo})
        Me.btnAnalisisFlujos.Image = CType(resources.GetObject("btnAnalisisFlujos.Image"), System.Drawing.Image)
        Me.btnAnalisisFlujos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnalisisFlujos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAnalisisFlujos.Name = "btnAnalisisFlujos"
        Me.btnAnalisisFlujos.Size = New System.Drawing.Size(37, 28)
        Me.btnAnalisisFlujos.ToolTipText = "Análisis de flujos"
        '
        'btnAnFordFulkersonMax
        '
        Me.btnAnFordFulkersonMax.Enabled = False
        Me.btnAnFordFulkersonMax.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnFordFulkersonMax.Name = "btnAnFordFulkersonMax"
        Me.btnAnFordFulkersonMax.Size = New System.Drawing.Size(351, 22)
        Me.btnAnFordFulkersonMax.Text = "Flujo máximo - Alg. FordFulkerson (origen - destino)"
        '
        'btnAnTransbordo
        '
        Me.btnAnTransbordo.Enabled = False
        Me.btnAnTransbordo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnTransbordo.Name = "btnAnTransbordo"
        Me.btnAnTransbordo.Size = New System.Drawing.Size(351, 22)
        Me.btnAnTransbordo.Text = "Transbordo equilibrado a coste mínimo - MILP"
        '
        'btnAnalisisRutas
        '
        Me.btnAnalisisRutas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAnalisisRutas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAnTSP, Me.btnAnMTSP, Me.ToolStripSeparator19, Me.btnAnRutas, Me.btnAnMRutas, Me.ToolStripSeparator17, Me.btnAnRutasCVRP, Me.ToolStripSeparator18, Me.btnAnVRPXML})
        Me.btnAnalisisRutas.Image = CType(resources.GetObject("btnAnalisisRutas.Image"), System.Drawing.Image)
        Me.btnAnalisisRutas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnalisisRutas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAnalisisRutas.Name = "btnAnalisisRutas"
        Me.btnAnalisisRutas.Size = New System.Drawing.Size(37, 28)
        Me.btnAnalisisRutas.ToolTipText = "Análisis de rutas"
        '
        'btnAnTSP
        '
        Me.btnAnTSP.Enabled = False
        Me.btnAnTSP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnTSP.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnTSP.Name = "btnAnTSP"
        Me.btnAnTSP.Size = New System.Drawing.Size(419, 22)
        Me.btnAnTSP.Text = "Viajante de comercio (TSP) a coste mínimo - MILP"
        '
        'btnAnMTSP
        '
        Me.btnAnMTSP.Enabled = False
        Me.btnAnMTSP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnMTSP.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnMTSP.Name = "btnAnMTSP"
        Me.btnAnMTSP.Size = New System.Drawing.Size(419, 22)
        Me.btnAnMTSP.Text = "m Viajantes de comercio (m-TSP) a coste mínimo - MILP (origen)"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(416, 6)
        '
        'btnAnRutas
        '
        Me.btnAnRutas.Enabled = False
        Me.btnAnRutas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnRutas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnRutas.Name = "btnAnRutas"
        Me.btnAnRutas.Size = New System.Drawing.Size(419, 22)
        Me.btnAnRutas.Text = "Ruta a coste mínimo (selección)"
        '
        'btnAnMRutas
        '
        Me.btnAnMRutas.Enabled = False
        Me.btnAnMRutas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnMRutas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnMRutas.Name = "btnAnMRutas"
        Me.btnAnMRutas.Size = New System.Drawing.Size(419, 22)
        Me.btnAnMRutas.Text = "m Rutas a coste mínimo (origen + selección)"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(416, 6)
        '
        'btnAnRutasCVRP
        '
        Me.btnAnRutasCVRP.Enabled = False
        Me.btnAnRutasCVRP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnRutasCVRP.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnRutasCVRP.Name = "btnAnRutasCVRP"
        Me.btnAnRutasCVRP.Size = New System.Drawing.Size(419, 22)
        Me.btnAnRutasCVRP.Text = "CVRP (VRP-XML)"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(416, 6)
        '
        'btnAnVRPXML
        '
        Me.btnAnVRPXML.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnVRPXML.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnVRPXML.Name = "btnAnVRPXML"
        Me.btnAnVRPXML.Size = New System.Drawing.Size(419, 22)
        Me.btnAnVRPXML.Text = "Gestión de datos VRP-XML..."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 31)
        '
        'btnAnalisisConfiguracion
        '
        Me.btnAnalisisConfiguracion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAnalisisConfiguracion.Image = CType(resources.GetObject("btnAnalisisConfiguracion.Image"), System.Drawing.Image)
        Me.btnAnalisisConfiguracion.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnalisisConfiguracion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAnalisisConfiguracion.Name = "btnAnalisisConfiguracion"
        Me.btnAnalisisConfiguracion.Size = New System.Drawing.Size(28, 28)
        Me.btnAnalisisConfiguracion.ToolTipText = "Configuración de análisis"
        '
        'BH_Edicion
        '
        Me.BH_Edicion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BH_Edicion.Dock = System.Windows.Forms.DockStyle.None
        Me.BH_Edicion.Enabled = False
        Me.BH_Edicion.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.BH_Edicion.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnConfigurarFormato, Me.ToolStripSeparator2, Me.btnRejilla, Me.btnModoImantar, Me.btnDeshacer, Me.btnRehacer, Me.ToolStripSeparator3, Me.btnModoMoverGrafo, Me.btnImantar, Me.btnImantarSel, Me.btnAlinearSelH, Me.btnAlinearSelV, Me.btnModoGirarGrafo, Me.btnModoGirarGrafoNodoSel, Me.btnModoContraerGrafo, Me.btnModoContraerGrafoNodoSel, Me.btnBorrarSel, Me.btnBorrarArcosSel, Me.ToolStripSeparator27, Me.btnAjustarTapiz, Me.btnCentrarGrafo, Me.ToolStripSeparator4, Me.btnModoZoomGrafo, Me.btnZoom100, Me.btnZoomMas, Me.btnZoomMenos, Me.btnZoomAjustado, Me.ToolStripSeparator5, Me.btnSeleccionarTodo, Me.btnSeleccionarNada, Me.ToolStripSeparator6, Me.btnCopiaImagen, Me.ToolStripSeparator1})
        Me.BH_Edicion.Location = New System.Drawing.Point(3, 31)
        Me.BH_Edicion.Name = "BH_Edicion"
        Me.BH_Edicion.Size = New System.Drawing.Size(776, 31)
        Me.BH_Edicion.TabIndex = 10
        '
        'btnConfigurarFormato
        '
        Me.btnConfigurarFormato.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnConfigurarFormato.Image = CType(resources.GetObject("btnConfigurarFormato.Image"), System.Drawing.Image)
        Me.btnConfigurarFormato.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnConfigurarFormato.Name = "btnConfigurarFormato"
        Me.btnConfigurarFormato.Size = New System.Drawing.Size(28, 28)
        Me.btnConfigurarFormato.ToolTipText = "Configurar opciones de formato"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'btnRejilla
        '
        Me.btnRejilla.Checked = True
        Me.btnRejilla.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnRejilla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRejilla.Image = CType(resources.GetObject("btnRejilla.Image"), System.Drawing.Image)
        Me.btnRejilla.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnRejilla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRejilla.Name = "btnRejilla"
        Me.btnRejilla.Size = New System.Drawing.Size(28, 28)
        Me.btnRejilla.Tag = ""
        Me.btnRejilla.ToolTipText = "Mostrar/ocultar la rejilla"
        '
        'btnModoImantar
        '
        Me.btnModoImantar.Checked = True
        Me.btnModoImantar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnModoImantar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnModoImantar.Image = CType(resources.GetObject("btnModoImantar.Image"), System.Drawing.Image)
        Me.btnModoImantar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnModoImantar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModoImantar.Name = "btnModoImantar"
        Me.btnModoImantar.Size = New System.Drawing.Size(28, 28)
        Me.btnModoImantar.Tag = ""
        Me.btnModoImantar.ToolTipText = "Modo imantar a rejilla"
        '
        'btnDeshacer
        '
        Me.btnDeshacer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeshacer.Enabled = False
        Me.btnDeshacer.Image = CType(resources.GetObject("btnDeshacer.Image"), System.Drawing.Image)
        Me.btnDeshacer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeshacer.Name = "btnDeshacer"
        Me.btnDeshacer.Size = New System.Drawing.Size(28, 28)
        Me.btnDeshacer.Text = "ToolStripButton1"
        Me.btnDeshacer.ToolTipText = "Deshacer"
        '
        'btnRehacer
        '
        Me.btnRehacer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRehacer.Enabled = False
        Me.btnRehacer.Image = CType(resources.GetObject("btnRehacer.Image"), System.Drawing.Image)
        Me.btnRehacer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRehacer.Name = "btnRehacer"
        Me.btnRehacer.Size = New System.Drawing.Size(28, 28)
        Me.btnRehacer.Text = "ToolStripButton1"
        Me.btnRehacer.ToolTipText = "Rehacer"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'btnModoMoverGrafo
        '
        Me.btnModoMoverGrafo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnModoMoverGrafo.Enabled = False
        Me.btnModoMoverGrafo.Image = CType(resources.GetObject("btnModoMoverGrafo.Image"), System.Drawing.Image)
        Me.btnModoMoverGrafo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnModoMoverGrafo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModoMoverGrafo.Name = "btnModoMoverGrafo"
        Me.btnModoMoverGrafo.Size = New System.Drawing.Size(27, 28)
        Me.btnModoMoverGrafo.ToolTipText = "Mover nodos seleccionados (arrastre ratón)"
        '
        'btnImantar
        '
        Me.btnImantar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImantar.Enabled = False
        Me.btnImantar.Image = CType(resources.GetObject("btnImantar.Image"), System.Drawing.Image)
        Me.btnImantar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnImantar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImantar.Name = "btnImantar"
        Me.btnImantar.Size = New System.Drawing.Size(28, 28)
        Me.btnImantar.ToolTipText = "Alinear a rejilla todos los nodos"
        '
        'btnImantarSel
        '
        Me.btnImantarSel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImantarSel.Enabled = False
        Me.btnImantarSel.Image = CType(resources.GetObject("btnImantarSel.Image"), System.Drawing.Image)
        Me.btnImantarSel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImantarSel.Name = "btnImantarSel"
        Me.btnImantarSel.Size = New System.Drawing.Size(28, 28)
        Me.btnImantarSel.ToolTipText = "Alinear a rejilla los nodos seleccionados"
        '
        'btnAlinearSelH
        '
        Me.btnAlinearSelH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAlinearSelH.Enabled = False
        Me.btnAlinearSelH.Image = CType(resources.GetObject("btnAlinearSelH.Image"), System.Drawing.Image)
        Me.btnAlinearSelH.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAlinearSelH.Name = "btnAlinearSelH"
        Me.btnAlinearSelH.Size = New System.Drawing.Size(28, 28)
        Me.btnAlinearSelH.ToolTipText = "Alinear horizontalmente los nodos seleccionados"
        '
        'btnAlinearSelV
        '
        Me.btnAlinearSelV.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAlinearSelV.Enabled = False
        Me.btnAlinearSelV.Image = CType(resources.GetObject("btnAlinearSelV.Image"), System.Drawing.Image)
        Me.btnAlinearSelV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAlinearSelV.Name = "btnAlinearSelV"
        Me.btnAlinearSelV.Size = New System.Drawing.Size(28, 28)
        Me.btnAlinearSelV.ToolTipText = "Alinear verticalmente los nodos seleccionados"
        '
        'btnModoGirarGrafo
        '
        Me.btnModoGirarGrafo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnModoGirarGrafo.Enabled = False
        Me.btnModoGirarGrafo.Image = CType(resources.GetObject("btnModoGirarGrafo.Image"), System.Drawing.Image)
        Me.btnModoGirarGrafo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnModoGirarGrafo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModoGirarGrafo.Name = "btnModoGirarGrafo"
        Me.btnModoGirarGrafo.Size = New System.Drawing.Size(27, 28)
        Me.btnModoGirarGrafo.ToolTipText = "Girar los nodos seleccionados del grafo alrededor de su centro (rueda ratón)"
        '
        'btnModoGirarGrafoNodoSel
        '
        Me.btnModoGirarGrafoNodoSel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnModoGirarGrafoNodoSel.Enabled = False
        Me.btnModoGirarGrafoNodoSel.Image = CType(resources.GetObject("btnModoGirarGrafoNodoSel.Image"), System.Drawing.Image)
        Me.btnModoGirarGrafoNodoSel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnModoGirarGrafoNodoSel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModoGirarGrafoNodoSel.Name = "btnModoGirarGrafoNodoSel"
        Me.btnModoGirarGrafoNodoSel.Size = New System.Drawing.Size(27, 28)
        Me.btnModoGirarGrafoNodoSel.ToolTipText = "Girar los nodos seleccionados del grafo alrededor del nodo origen (rueda ratón)"
        '
        'btnModoContraerGrafo
        '
        Me.btnModoContraerGrafo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnModoContraerGrafo.Enabled = False
        Me.btnModoContraerGrafo.Image = CType(resources.GetObject("btnModoContraerGrafo.Image"), System.Drawing.Image)
        Me.btnModoContraerGrafo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnModoContraerGrafo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnModoContraerGrafo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModoContraerGrafo.Name = "btnModoContraerGrafo"
        Me.btnModoContraerGrafo.Size = New System.Drawing.Size(27, 28)
        Me.btnModoContraerGrafo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnModoContraerGrafo.ToolTipText = "Contraer o extender los nodos seleccionados del grafo respecto su centro (rueda r" & _
            "atón)"
        '
        'btnModoContraerGrafoNodoSel
        '
        Me.btnModoContraerGrafoNodoSel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnModoContraerGrafoNodoSel.Enabled = False
        Me.btnModoContraerGrafoNodoSel.Image = CType(resources.GetObject("btnModoContraerGrafoNodoSel.Image"), System.Drawing.Image)
        Me.btnModoContraerGrafoNodoSel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnModoContraerGrafoNodoSel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModoContraerGrafoNodoSel.Name = "btnModoContraerGrafoNodoSel"
        Me.btnModoContraerGrafoNodoSel.Size = New System.Drawing.Size(27, 28)
        Me.btnModoContraerGrafoNodoSel.ToolTipText = "Contraer o extender los nodos seleccionados del grafo respecto al nodo origen (ru" & _
            "eda ratón)"
        '
        'btnBorrarSel
        '
        Me.btnBorrarSel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBorrarSel.Enabled = False
        Me.btnBorrarSel.Image = CType(resources.GetObject("btnBorrarSel.Image"), System.Drawing.Image)
        Me.btnBorrarSel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrarSel.Name = "btnBorrarSel"
        Me.btnBorrarSel.Size = New System.Drawing.Size(28, 28)
        Me.btnBorrarSel.ToolTipText = "Borrar todos los nodos seleccionados y sus arcos"
        '
        'btnBorrarArcosSel
        '
        Me.btnBorrarArcosSel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBorrarArcosSel.Enabled = False
        Me.btnBorrarArcosSel.Image = CType(resources.GetObject("btnBorrarArcosSel.Image"), System.Drawing.Image)
        Me.btnBorrarArcosSel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrarArcosSel.Name = "btnBorrarArcosSel"
        Me.btnBorrarArcosSel.Size = New System.Drawing.Size(28, 28)
        Me.btnBorrarArcosSel.ToolTipText = "Borrar los arcos seleccionados"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(6, 31)
        '
        'btnAjustarTapiz
        '
        Me.btnAjustarTapiz.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAjustarTapiz.Image = CType(resources.GetObject("btnAjustarTapiz.Image"), System.Drawing.Image)
        Me.btnAjustarTapiz.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAjustarTapiz.Name = "btnAjustarTapiz"
        Me.btnAjustarTapiz.Size = New System.Drawing.Size(28, 28)
        Me.btnAjustarTapiz.ToolTipText = "Ajustar tapiz a extensión grafo"
        '
        'btnCentrarGrafo
        '
        Me.btnCentrarGrafo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCentrarGrafo.Image = CType(resources.GetObject("btnCentrarGrafo.Image"), System.Drawing.Image)
        Me.btnCentrarGrafo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCentrarGrafo.Name = "btnCentrarGrafo"
        Me.btnCentrarGrafo.Size = New System.Drawing.Size(28, 28)
        Me.btnCentrarGrafo.ToolTipText = "Centrar grafo en tapiz"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'btnModoZoomGrafo
        '
        Me.btnModoZoomGrafo.Checked = True
        Me.btnModoZoomGrafo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnModoZoomGrafo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnModoZoomGrafo.Image = CType(resources.GetObject("btnModoZoomGrafo.Image"), System.Drawing.Image)
        Me.btnModoZoomGrafo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnModoZoomGrafo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModoZoomGrafo.Name = "btnModoZoomGrafo"
        Me.btnModoZoomGrafo.Size = New System.Drawing.Size(27, 28)
        Me.btnModoZoomGrafo.ToolTipText = "Zoom grafo (rueda ratón)"
        '
        'btnZoom100
        '
        Me.btnZoom100.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoom100.Image = CType(resources.GetObject("btnZoom100.Image"), System.Drawing.Image)
        Me.btnZoom100.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoom100.Name = "btnZoom100"
        Me.btnZoom100.Size = New System.Drawing.Size(28, 28)
        Me.btnZoom100.ToolTipText = "Escala 1/1 (Zoom 100%)"
        '
        'btnZoomMas
        '
        Me.btnZoomMas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomMas.Image = CType(resources.GetObject("btnZoomMas.Image"), System.Drawing.Image)
        Me.btnZoomMas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomMas.Name = "btnZoomMas"
        Me.btnZoomMas.Size = New System.Drawing.Size(28, 28)
        Me.btnZoomMas.ToolTipText = "Ampliar (Zoom +)"
        '
        'btnZoomMenos
        '
        Me.btnZoomMenos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomMenos.Image = CType(resources.GetObject("btnZoomMenos.Image"), System.Drawing.Image)
        Me.btnZoomMenos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomMenos.Name = "btnZoomMenos"
        Me.btnZoomMenos.Size = New System.Drawing.Size(28, 28)
        Me.btnZoomMenos.ToolTipText = "Reducir (Zoom -)"
        '
        'btnZoomAjustado
        '
        Me.btnZoomAjustado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomAjustado.Image = CType(resources.GetObject("btnZoomAjustado.Image"), System.Drawing.Image)
        Me.btnZoomAjustado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomAjustado.Name = "btnZoomAjustado"
        Me.btnZoomAjustado.Size = New System.Drawing.Size(28, 28)
        Me.btnZoomAjustado.ToolTipText = "Ajustar escala a extensión grafo (Zoom ajustado)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'btnSeleccionarTodo
        '
        Me.btnSeleccionarTodo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSeleccionarTodo.Enabled = False
        Me.btnSeleccionarTodo.Image = CType(resources.GetObject("btnSeleccionarTodo.Image"), System.Drawing.Image)
        Me.btnSeleccionarTodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSeleccionarTodo.Name = "btnSeleccionarTodo"
        Me.btnSeleccionarTodo.Size = New System.Drawing.Size(28, 28)
        Me.btnSeleccionarTodo.ToolTipText = "Seleccionar todo"
        '
        'btnSeleccionarNada
        '
        Me.btnSeleccionarNada.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSeleccionarNada.Enabled = False
        Me.btnSeleccionarNada.Image = CType(resources.GetObject("btnSeleccionarNada.Image"), System.Drawing.Image)
        Me.btnSeleccionarNada.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSeleccionarNada.Name = "btnSeleccionarNada"
        Me.btnSeleccionarNada.Size = New System.Drawing.Size(28, 28)
        Me.btnSeleccionarNada.ToolTipText = "No seleccionar nada"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'btnCopiaImagen
        '
        Me.btnCopiaImagen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCopiaImagen.Image = CType(resources.GetObject("btnCopiaImagen.Image"), System.Drawing.Image)
        Me.btnCopiaImagen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCopiaImagen.Name = "btnCopiaImagen"
        Me.btnCopiaImagen.Size = New System.Drawing.Size(28, 28)
        Me.btnCopiaImagen.ToolTipText = "Copiar imagen al portapapeles"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'BH_Utilidades
        '
        Me.BH_Utilidades.AllowMerge = False
        Me.BH_Utilidades.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BH_Utilidades.Dock = System.Windows.Forms.DockStyle.None
        Me.BH_Utilidades.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.BH_Utilidades.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnUtilidadesAutoRadio, Me.btnUtilidadesAutoTrazo, Me.btnUtilidadesAutoCosteArcosDistancia, Me.ToolStripSeparator11})
        Me.BH_Utilidades.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BH_Utilidades.Location = New System.Drawing.Point(3, 62)
        Me.BH_Utilidades.Name = "BH_Utilidades"
        Me.BH_Utilidades.Size = New System.Drawing.Size(102, 31)
        Me.BH_Utilidades.TabIndex = 12
        '
        'btnUtilidadesAutoRadio
        '
        Me.btnUtilidadesAutoRadio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUtilidadesAutoRadio.Enabled = False
        Me.btnUtilidadesAutoRadio.Image = CType(resources.GetObject("btnUtilidadesAutoRadio.Image"), System.Drawing.Image)
        Me.btnUtilidadesAutoRadio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUtilidadesAutoRadio.Name = "btnUtilidadesAutoRadio"
        Me.btnUtilidadesAutoRadio.Size = New System.Drawing.Size(28, 28)
        Me.btnUtilidadesAutoRadio.ToolTipText = "Cambia el radio de los nodos según su valor"
        '
        'btnUtilidadesAutoTrazo
        '
        Me.btnUtilidadesAutoTrazo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUtilidadesAutoTrazo.Enabled = False
        Me.btnUtilidadesAutoTrazo.Image = CType(resources.GetObject("btnUtilidadesAutoTrazo.Image"), System.Drawing.Image)
        Me.btnUtilidadesAutoTrazo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUtilidadesAutoTrazo.Name = "btnUtilidadesAutoTrazo"
        Me.btnUtilidadesAutoTrazo.Size = New System.Drawing.Size(28, 28)
        Me.btnUtilidadesAutoTrazo.ToolTipText = "Cambia el trazo de los arcos según su valor de coste"
        '
        'btnUtilidadesAutoCosteArcosDistancia
        '
        Me.btnUtilidadesAutoCosteArcosDistancia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUtilidadesAutoCosteArcosDistancia.Enabled = False
        Me.btnUtilidadesAutoCosteArcosDistancia.Image = CType(resources.GetObject("btnUtilidadesAutoCosteArcosDistancia.Image"), System.Drawing.Image)
        Me.btnUtilidadesAutoCosteArcosDistancia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUtilidadesAutoCosteArcosDistancia.Name = "btnUtilidadesAutoCosteArcosDistancia"
        Me.btnUtilidadesAutoCosteArcosDistancia.Size = New System.Drawing.Size(28, 28)
        Me.btnUtilidadesAutoCosteArcosDistancia.ToolTipText = "Cambia el coste de los arcos según su distancia y un factor de escala"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 31)
        '
        'BH_FormaGrafo
        '
        Me.BH_FormaGrafo.AllowMerge = False
        Me.BH_FormaGrafo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BH_FormaGrafo.Dock = System.Windows.Forms.DockStyle.None
        Me.BH_FormaGrafo.Enabled = False
        Me.BH_FormaGrafo.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.BH_FormaGrafo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnFormaPersonalizado, Me.btnFormaAleatorio, Me.btnFormaArbol, Me.btnFormaCircular, Me.btnFormaFlujo, Me.btnFormaOrganico, Me.btnFormaRadial, Me.btnFormaTablero})
        Me.BH_FormaGrafo.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BH_FormaGrafo.Location = New System.Drawing.Point(105, 62)
        Me.BH_FormaGrafo.Name = "BH_FormaGrafo"
        Me.BH_FormaGrafo.Size = New System.Drawing.Size(236, 31)
        Me.BH_FormaGrafo.TabIndex = 6
        '
        'btnFormaPersonalizado
        '
        Me.btnFormaPersonalizado.Checked = True
        Me.btnFormaPersonalizado.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnFormaPersonalizado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFormaPersonalizado.Image = CType(resources.GetObject("btnFormaPersonalizado.Image"), System.Drawing.Image)
        Me.btnFormaPersonalizado.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFormaPersonalizado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFormaPersonalizado.Name = "btnFormaPersonalizado"
        Me.btnFormaPersonalizado.Size = New System.Drawing.Size(28, 28)
        Me.btnFormaPersonalizado.ToolTipText = "Dibuja el grafo según usuario"
        '
        'btnFormaAleatorio
        '
        Me.btnFormaAleatorio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFormaAleatorio.Image = CType(resources.GetObject("btnFormaAleatorio.Image"), System.Drawing.Image)
        Me.btnFormaAleatorio.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFormaAleatorio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFormaAleatorio.Name = "btnFormaAleatorio"
        Me.btnFormaAleatorio.Size = New System.Drawing.Size(28, 28)
        Me.btnFormaAleatorio.ToolTipText = "Dibuja el grafo de forma aleatoria"
        '
        'btnFormaArbol
        '
        Me.btnFormaArbol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFormaArbol.Image = CType(resources.GetObject("btnFormaArbol.Image"), System.Drawing.Image)
        Me.btnFormaArbol.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFormaArbol.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFormaArbol.Name = "btnFormaArbol"
        Me.btnFormaArbol.Size = New System.Drawing.Size(28, 28)
        Me.btnFormaArbol.ToolTipText = "Dibuja el grafo en forma de árbol"
        '
        'btnFormaCircular
        '
        Me.btnFormaCircular.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFormaCircular.Image = CType(resources.GetObject("btnFormaCircular.Image"), System.Drawing.Image)
        Me.btnFormaCircular.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFormaCircular.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFormaCircular.Name = "btnFormaCircular"
        Me.btnFormaCircular.Size = New System.Drawing.Size(28, 28)
        Me.btnFormaCircular.ToolTipText = "Dibuja el grafo en forma circular"
        '
        'btnFormaFlujo
        '
        Me.btnFormaFlujo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFormaFlujo.Image = CType(resources.GetObject("btnFormaFlujo.Image"), System.Drawing.Image)
        Me.btnFormaFlujo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFormaFlujo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFormaFlujo.Name = "btnFormaFlujo"
        Me.btnFormaFlujo.Size = New System.Drawing.Size(28, 28)
        Me.btnFormaFlujo.ToolTipText = "Dibuja el grafo en forma de flujo"
        '
        'btnFormaOrganico
        '
        Me.btnFormaOrganico.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFormaOrganico.Image = CType(resources.GetObject("btnFormaOrganico.Image"), System.Drawing.Image)
        Me.btnFormaOrganico.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFormaOrganico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFormaOrganico.Name = "btnFormaOrganico"
        Me.btnFormaOrganico.Size = New System.Drawing.Size(28, 28)
        Me.btnFormaOrganico.ToolTipText = "Dibuja el grafo de forma orgánica"
        '
        'btnFormaRadial
        '
        Me.btnFormaRadial.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFormaRadial.Image = CType(resources.GetObject("btnFormaRadial.Image"), System.Drawing.Image)
        Me.btnFormaRadial.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFormaRadial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFormaRadial.Name = "btnFormaRadial"
        Me.btnFormaRadial.Size = New System.Drawing.Size(28, 28)
        Me.btnFormaRadial.ToolTipText = "Dibuja el grafo en forma radial"
        '
        'btnFormaTablero
        '
        Me.btnFormaTablero.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFormaTablero.Image = CType(resources.GetObject("btnFormaTablero.Image"), System.Drawing.Image)
        Me.btnFormaTablero.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFormaTablero.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFormaTablero.Name = "btnFormaTablero"
        Me.btnFormaTablero.Size = New System.Drawing.Size(28, 28)
        Me.btnFormaTablero.ToolTipText = "Dibuja el grafo en forma de tablero"
        '
        'BH_Tabla
        '
        Me.BH_Tabla.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BH_Tabla.Dock = System.Windows.Forms.DockStyle.None
        Me.BH_Tabla.Enabled = False
        Me.BH_Tabla.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.BH_Tabla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTablaImportarDatos, Me.btnTablaExportarDatos, Me.ToolStripSeparator26, Me.btnTablaGuardarDatos, Me.btnTablaCopiarSel, Me.btnTablaCopiarTabla, Me.ToolStripSeparator21, Me.btnTablaTotalNodos, Me.btnTablaAñadirNodo, Me.btnTablaBorrarNodo, Me.ToolStripSeparator23, Me.btnTablaSimetricaINF, Me.btnTablaSimetricaSUP, Me.btnTablaTranspuesta, Me.ToolStripSeparator24, Me.btnTablaminArco, Me.btnTablamaxArco, Me.btnTablaCostArco, Me.ToolStripSeparator25})
        Me.BH_Tabla.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BH_Tabla.Location = New System.Drawing.Point(3, 93)
        Me.BH_Tabla.Name = "BH_Tabla"
        Me.BH_Tabla.Size = New System.Drawing.Size(434, 31)
        Me.BH_Tabla.TabIndex = 13
        '
        'btnTablaImportarDatos
        '
        Me.btnTablaImportarDatos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaImportarDatos.Image = CType(resources.GetObject("btnTablaImportarDatos.Image"), System.Drawing.Image)
        Me.btnTablaImportarDatos.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTablaImportarDatos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaImportarDatos.Name = "btnTablaImportarDatos"
        Me.btnTablaImportarDatos.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaImportarDatos.ToolTipText = "Importar datos..."
        '
        'btnTablaExportarDatos
        '
        Me.btnTablaExportarDatos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaExportarDatos.Image = CType(resources.GetObject("btnTablaExportarDatos.Image"), System.Drawing.Image)
        Me.btnTablaExportarDatos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaExportarDatos.Name = "btnTablaExportarDatos"
        Me.btnTablaExportarDatos.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaExportarDatos.ToolTipText = "Exportar datos..."
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(6, 31)
        '
        'btnTablaGuardarDatos
        '
        Me.btnTablaGuardarDatos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaGuardarDatos.Image = CType(resources.GetObject("btnTablaGuardarDatos.Image"), System.Drawing.Image)
        Me.btnTablaGuardarDatos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTablaGuardarDatos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaGuardarDatos.Name = "btnTablaGuardarDatos"
        Me.btnTablaGuardarDatos.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaGuardarDatos.ToolTipText = "Guardar todos los datos de la tabla en un fichero de texto (separado por tabulado" & _
            "res)"
        '
        'btnTablaCopiarSel
        '
        Me.btnTablaCopiarSel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaCopiarSel.Image = CType(resources.GetObject("btnTablaCopiarSel.Image"), System.Drawing.Image)
        Me.btnTablaCopiarSel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTablaCopiarSel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaCopiarSel.Name = "btnTablaCopiarSel"
        Me.btnTablaCopiarSel.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaCopiarSel.ToolTipText = "Copiar datos de la selección al portapapeles"
        '
        'btnTablaCopiarTabla
        '
        Me.btnTablaCopiarTabla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaCopiarTabla.Image = CType(resources.GetObject("btnTablaCopiarTabla.Image"), System.Drawing.Image)
        Me.btnTablaCopiarTabla.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTablaCopiarTabla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaCopiarTabla.Name = "btnTablaCopiarTabla"
        Me.btnTablaCopiarTabla.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaCopiarTabla.ToolTipText = "Copiar tabla de datos al portapapeles"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 31)
        '
        'btnTablaTotalNodos
        '
        Me.btnTablaTotalNodos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaTotalNodos.Image = CType(resources.GetObject("btnTablaTotalNodos.Image"), System.Drawing.Image)
        Me.btnTablaTotalNodos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTablaTotalNodos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaTotalNodos.Name = "btnTablaTotalNodos"
        Me.btnTablaTotalNodos.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaTotalNodos.ToolTipText = "Cambiar el total de nodos de la matriz de datos"
        '
        'btnTablaAñadirNodo
        '
        Me.btnTablaAñadirNodo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaAñadirNodo.Image = CType(resources.GetObject("btnTablaAñadirNodo.Image"), System.Drawing.Image)
        Me.btnTablaAñadirNodo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTablaAñadirNodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaAñadirNodo.Name = "btnTablaAñadirNodo"
        Me.btnTablaAñadirNodo.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaAñadirNodo.ToolTipText = "Añadir un nodo a la matriz de datos"
        '
        'btnTablaBorrarNodo
        '
        Me.btnTablaBorrarNodo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaBorrarNodo.Image = CType(resources.GetObject("btnTablaBorrarNodo.Image"), System.Drawing.Image)
        Me.btnTablaBorrarNodo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTablaBorrarNodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaBorrarNodo.Name = "btnTablaBorrarNodo"
        Me.btnTablaBorrarNodo.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaBorrarNodo.ToolTipText = "Borrar este nodo de la matriz de datos"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 31)
        '
        'btnTablaSimetricaINF
        '
        Me.btnTablaSimetricaINF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaSimetricaINF.Image = CType(resources.GetObject("btnTablaSimetricaINF.Image"), System.Drawing.Image)
        Me.btnTablaSimetricaINF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaSimetricaINF.Name = "btnTablaSimetricaINF"
        Me.btnTablaSimetricaINF.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaSimetricaINF.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnTablaSimetricaINF.ToolTipText = "Hace una matriz simétrica a partir de la diagonal inferior"
        '
        'btnTablaSimetricaSUP
        '
        Me.btnTablaSimetricaSUP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaSimetricaSUP.Image = CType(resources.GetObject("btnTablaSimetricaSUP.Image"), System.Drawing.Image)
        Me.btnTablaSimetricaSUP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaSimetricaSUP.Name = "btnTablaSimetricaSUP"
        Me.btnTablaSimetricaSUP.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaSimetricaSUP.ToolTipText = "Hace una matriz simétrica a partir de la diagonal superior"
        '
        'btnTablaTranspuesta
        '
        Me.btnTablaTranspuesta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaTranspuesta.Image = CType(resources.GetObject("btnTablaTranspuesta.Image"), System.Drawing.Image)
        Me.btnTablaTranspuesta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaTranspuesta.Name = "btnTablaTranspuesta"
        Me.btnTablaTranspuesta.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaTranspuesta.ToolTipText = "Transponer matriz (cambia relación origen-destino por destino-origen)"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(6, 31)
        '
        'btnTablaminArco
        '
        Me.btnTablaminArco.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaminArco.Image = CType(resources.GetObject("btnTablaminArco.Image"), System.Drawing.Image)
        Me.btnTablaminArco.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaminArco.Name = "btnTablaminArco"
        Me.btnTablaminArco.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaminArco.Text = "ToolStripButton1"
        Me.btnTablaminArco.ToolTipText = "Visualiza los valores de mínimo"
        '
        'btnTablamaxArco
        '
        Me.btnTablamaxArco.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablamaxArco.Image = CType(resources.GetObject("btnTablamaxArco.Image"), System.Drawing.Image)
        Me.btnTablamaxArco.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablamaxArco.Name = "btnTablamaxArco"
        Me.btnTablamaxArco.Size = New System.Drawing.Size(28, 28)
        Me.btnTablamaxArco.Text = "ToolStripButton2"
        Me.btnTablamaxArco.ToolTipText = "Visualiza los valores de máximo"
        '
        'btnTablaCostArco
        '
        Me.btnTablaCostArco.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTablaCostArco.Image = CType(resources.GetObject("btnTablaCostArco.Image"), System.Drawing.Image)
        Me.btnTablaCostArco.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTablaCostArco.Name = "btnTablaCostArco"
        Me.btnTablaCostArco.Size = New System.Drawing.Size(28, 28)
        Me.btnTablaCostArco.Text = "ToolStripButton3"
        Me.btnTablaCostArco.ToolTipText = "Visualiza los valores de coste"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(6, 31)
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.AllowMerge = False
        Me.mnuPrincipal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mnuPrincipal.Dock = System.Windows.Forms.DockStyle.None
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuEdicion, Me.mnuAyuda})
        Me.mnuPrincipal.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 124)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(828, 23)
        Me.mnuPrincipal.TabIndex = 0
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivoNuevo, Me.mnuArchivoNuevoAleatorio, Me.ToolStripSeparator20, Me.mnuArchivoAbrir, Me.mnuArchivoImportarDatos, Me.ToolStripSeparator7, Me.mnuArchivoGuardar, Me.mnuArchivoGuardarComo, Me.mnuArchivoExportarDatos, Me.ToolStripSeparator8, Me.mnuArchivoCopiarImg, Me.mnuArchivoExportarImg, Me.ToolStripSeparator9, Me.mnuArchivoConfigurarImp, Me.mnuArchivoConfigurarPag, Me.mnuArchivoImprimir, Me.ToolStripSeparator10, Me.mnuArchivoSalir})
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(60, 19)
        Me.mnuArchivo.Text = "Archivo"
        '
        'mnuArchivoNuevo
        '
        Me.mnuArchivoNuevo.Image = CType(resources.GetObject("mnuArchivoNuevo.Image"), System.Drawing.Image)
        Me.mnuArchivoNuevo.Name = "mnuArchivoNuevo"
        Me.mnuArchivoNuevo.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoNuevo.Text = "Nuevo"
        '
        'mnuArchivoNuevoAleatorio
        '
        Me.mnuArchivoNuevoAleatorio.Image = CType(resources.GetObject("mnuArchivoNuevoAleatorio.Image"), System.Drawing.Image)
        Me.mnuArchivoNuevoAleatorio.Name = "mnuArchivoNuevoAleatorio"
        Me.mnuArchivoNuevoAleatorio.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoNuevoAleatorio.Text = "Crear aleatorio..."
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(193, 6)
        '
        'mnuArchivoAbrir
        '
        Me.mnuArchivoAbrir.Image = CType(resources.GetObject("mnuArchivoAbrir.Image"), System.Drawing.Image)
        Me.mnuArchivoAbrir.Name = "mnuArchivoAbrir"
        Me.mnuArchivoAbrir.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoAbrir.Text = "Abrir..."
        '
        'mnuArchivoImportarDatos
        '
        Me.mnuArchivoImportarDatos.Enabled = False
        Me.mnuArchivoImportarDatos.Image = CType(resources.GetObject("mnuArchivoImportarDatos.Image"), System.Drawing.Image)
        Me.mnuArchivoImportarDatos.Name = "mnuArchivoImportarDatos"
        Me.mnuArchivoImportarDatos.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoImportarDatos.Text = "Importar datos..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(193, 6)
        '
        'mnuArchivoGuardar
        '
        Me.mnuArchivoGuardar.Enabled = False
        Me.mnuArchivoGuardar.Image = CType(resources.GetObject("mnuArchivoGuardar.Image"), System.Drawing.Image)
        Me.mnuArchivoGuardar.Name = "mnuArchivoGuardar"
        Me.mnuArchivoGuardar.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoGuardar.Text = "Guardar"
        '
        'mnuArchivoGuardarComo
        '
        Me.mnuArchivoGuardarComo.Enabled = False
        Me.mnuArchivoGuardarComo.Image = CType(resources.GetObject("mnuArchivoGuardarComo.Image"), System.Drawing.Image)
        Me.mnuArchivoGuardarComo.Name = "mnuArchivoGuardarComo"
        Me.mnuArchivoGuardarComo.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoGuardarComo.Text = "Guardar como..."
        '
        'mnuArchivoExportarDatos
        '
        Me.mnuArchivoExportarDatos.Enabled = False
        Me.mnuArchivoExportarDatos.Image = CType(resources.GetObject("mnuArchivoExportarDatos.Image"), System.Drawing.Image)
        Me.mnuArchivoExportarDatos.Name = "mnuArchivoExportarDatos"
        Me.mnuArchivoExportarDatos.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoExportarDatos.Text = "Exportar datos..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(193, 6)
        '
        'mnuArchivoCopiarImg
        '
        Me.mnuArchivoCopiarImg.Enabled = False
        Me.mnuArchivoCopiarImg.Image = CType(resources.GetObject("mnuArchivoCopiarImg.Image"), System.Drawing.Image)
        Me.mnuArchivoCopiarImg.Name = "mnuArchivoCopiarImg"
        Me.mnuArchivoCopiarImg.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoCopiarImg.Text = "Copiar imagen"
        '
        'mnuArchivoExportarImg
        '
        Me.mnuArchivoExportarImg.Enabled = False
        Me.mnuArchivoExportarImg.Image = CType(resources.GetObject("mnuArchivoExportarImg.Image"), System.Drawing.Image)
        Me.mnuArchivoExportarImg.Name = "mnuArchivoExportarImg"
        Me.mnuArchivoExportarImg.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoExportarImg.Text = "Exportar imagen..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(193, 6)
        '
        'mnuArchivoConfigurarImp
        '
        Me.mnuArchivoConfigurarImp.Image = CType(resources.GetObject("mnuArchivoConfigurarImp.Image"), System.Drawing.Image)
        Me.mnuArchivoConfigurarImp.Name = "mnuArchivoConfigurarImp"
        Me.mnuArchivoConfigurarImp.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoConfigurarImp.Text = "Configurar impresora..."
        '
        'mnuArchivoConfigurarPag
        '
        Me.mnuArchivoConfigurarPag.Enabled = False
        Me.mnuArchivoConfigurarPag.Image = CType(resources.GetObject("mnuArchivoConfigurarPag.Image"), System.Drawing.Image)
        Me.mnuArchivoConfigurarPag.Name = "mnuArchivoConfigurarPag"
        Me.mnuArchivoConfigurarPag.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoConfigurarPag.Text = "Configurar página..."
        '
        'mnuArchivoImprimir
        '
        Me.mnuArchivoImprimir.Enabled = False
        Me.mnuArchivoImprimir.Image = CType(resources.GetObject("mnuArchivoImprimir.Image"), System.Drawing.Image)
        Me.mnuArchivoImprimir.Name = "mnuArchivoImprimir"
        Me.mnuArchivoImprimir.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoImprimir.Text = "Imprimir..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(193, 6)
        '
        'mnuArchivoSalir
        '
        Me.mnuArchivoSalir.Image = CType(resources.GetObject("mnuArchivoSalir.Image"), System.Drawing.Image)
        Me.mnuArchivoSalir.Name = "mnuArchivoSalir"
        Me.mnuArchivoSalir.Size = New System.Drawing.Size(196, 22)
        Me.mnuArchivoSalir.Text = "Salir"
        '
        'mnuEdicion
        '
        Me.mnuEdicion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdicionGrafica, Me.mnuEdicionTabular})
        Me.mnuEdicion.Enabled = False
        Me.mnuEdicion.Name = "mnuEdicion"
        Me.mnuEdicion.Size = New System.Drawing.Size(58, 19)
        Me.mnuEdicion.Text = "Edición"
        '
        'mnuEdicionGrafica
        '
        Me.mnuEdicionGrafica.Checked = True
        Me.mnuEdicionGrafica.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuEdicionGrafica.Name = "mnuEdicionGrafica"
        Me.mnuEdicionGrafica.Size = New System.Drawing.Size(111, 22)
        Me.mnuEdicionGrafica.Text = "Gráfica"
        '
        'mnuEdicionTabular
        '
        Me.mnuEdicionTabular.Name = "mnuEdicionTabular"
        Me.mnuEdicionTabular.Size = New System.Drawing.Size(111, 22)
        Me.mnuEdicionTabular.Text = "Tabla"
        '
        'mnuAyuda
        '
        Me.mnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAcercade, Me.mnuAyudaWeb, Me.mnuComprarLibro, Me.GrafossoftEnTwitterToolStripMenuItem})
        Me.mnuAyuda.Name = "mnuAyuda"
        Me.mnuAyuda.Size = New System.Drawing.Size(53, 19)
        Me.mnuAyuda.Text = "Ayuda"
        '
        'mnuAcercade
        '
        Me.mnuAcercade.Image = CType(resources.GetObject("mnuAcercade.Image"), System.Drawing.Image)
        Me.mnuAcercade.Name = "mnuAcercade"
        Me.mnuAcercade.Size = New System.Drawing.Size(196, 22)
        Me.mnuAcercade.Text = "Acerca de..."
        '
        'mnuAyudaWeb
        '
        Me.mnuAyudaWeb.Image = CType(resources.GetObject("mnuAyudaWeb.Image"), System.Drawing.Image)
        Me.mnuAyudaWeb.Name = "mnuAyudaWeb"
        Me.mnuAyudaWeb.Size = New System.Drawing.Size(196, 22)
        Me.mnuAyudaWeb.Text = "Ayuda web"
        '
        'mnuComprarLibro
        '
        Me.mnuComprarLibro.Image = CType(resources.GetObject("mnuComprarLibro.Image"), System.Drawing.Image)
        Me.mnuComprarLibro.Name = "mnuComprarLibro"
        Me.mnuComprarLibro.Size = New System.Drawing.Size(196, 22)
        Me.mnuComprarLibro.Text = "Comprar libro Calvavan"
        '
        'GrafossoftEnTwitterToolStripMenuItem
        '
        Me.GrafossoftEnTwitterToolStripMenuItem.Image = CType(resources.GetObject("GrafossoftEnTwitterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GrafossoftEnTwitterToolStripMenuItem.Name = "GrafossoftEnTwitterToolStripMenuItem"
        Me.GrafossoftEnTwitterToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.GrafossoftEnTwitterToolStripMenuItem.Text = "@demo_cuenta en twitter"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(828, 502)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.MinimumSize = New System.Drawing.Size(600, 350)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calvavan - (cc) 2003..2008 - Autor Ejemplo "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControlTabla.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuPopUp.ResumeLayout(False)
        CType(Me.DGTabla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMostrarBHs.ResumeLayout(False)
        Me.BH_Analisis.ResumeLayout(False)
        Me.BH_Analisis.PerformLayout()
        Me.BH_Edicion.ResumeLayout(False)
        Me.BH_Edicion.PerformLayout()
        Me.BH_Utilidades.ResumeLayout(False)
        Me.BH_Utilidades.PerformLayout()
        Me.BH_FormaGrafo.ResumeLayout(False)
        Me.BH_FormaGrafo.PerformLayout()
        Me.BH_Tabla.ResumeLayout(False)
        Me.BH_Tabla.PerformLayout()
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
