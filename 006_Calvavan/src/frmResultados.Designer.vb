Partial Class frmResultados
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
    Friend WithEvents printDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ThePrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ckbRutas As System.Windows.Forms.CheckedListBox
    Friend WithEvents BH_Resultados As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents btnGrabarResult As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCopiarResult As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFontResult As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTransparente As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrintSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnConfigPag As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrintPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSolucionGrafo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnVerResultados As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnVerLP As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnVerMPS As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnVerRutas As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtResultados As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResultados))
        Me.printDialog1 = New System.Windows.Forms.PrintDialog
        Me.ThePrintDocument = New System.Drawing.Printing.PrintDocument
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.ckbRutas = New System.Windows.Forms.CheckedListBox
        Me.BH_Resultados = New System.Windows.Forms.ToolStrip
        Me.btnGrabarResult = New System.Windows.Forms.ToolStripButton
        Me.btnCopiarResult = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnFontResult = New System.Windows.Forms.ToolStripButton
        Me.btnTransparente = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPrintSetup = New System.Windows.Forms.ToolStripButton
        Me.btnConfigPag = New System.Windows.Forms.ToolStripButton
        Me.btnPrintPreview = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSolucionGrafo = New System.Windows.Forms.ToolStripButton
        Me.btnVerRutas = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnVerResultados = New System.Windows.Forms.ToolStripButton
        Me.btnVerLP = New System.Windows.Forms.ToolStripButton
        Me.btnVerMPS = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnCerrar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.txtResultados = New System.Windows.Forms.TextBox
        Me.BH_Resultados.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'printDialog1
        '
        '
        'ThePrintDocument
        '
        '
        'PageSetupDialog1
        '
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
        'ckbRutas
        '
        Me.ckbRutas.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ckbRutas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ckbRutas.CheckOnClick = True
        Me.ckbRutas.Items.AddRange(New Object() {"1", "2", "3"})
        Me.ckbRutas.Location = New System.Drawing.Point(247, 0)
        Me.ckbRutas.Name = "ckbRutas"
        Me.ckbRutas.ScrollAlwaysVisible = True
        Me.ckbRutas.Size = New System.Drawing.Size(136, 107)
        Me.ckbRutas.TabIndex = 2
        Me.ckbRutas.Visible = False
        '
        'BH_Resultados
        '
        Me.BH_Resultados.Dock = System.Windows.Forms.DockStyle.None
        Me.BH_Resultados.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BH_Resultados.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.BH_Resultados.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGrabarResult, Me.btnCopiarResult, Me.ToolStripSeparator1, Me.btnFontResult, Me.btnTransparente, Me.ToolStripSeparator2, Me.btnPrintSetup, Me.btnConfigPag, Me.btnPrintPreview, Me.ToolStripSeparator3, Me.btnSolucionGrafo, Me.btnVerRutas, Me.ToolStripSeparator5, Me.btnVerResultados, Me.btnVerLP, Me.btnVerMPS, Me.ToolStripSeparator4, Me.btnCerrar})
        Me.BH_Resultados.Location = New System.Drawing.Point(3, 0)
        Me.BH_Resultados.Name = "BH_Resultados"
        Me.BH_Resultados.Size = New System.Drawing.Size(397, 31)
        Me.BH_Resultados.TabIndex = 3
        Me.BH_Resultados.Text = "ToolStrip1"
        '
        'btnGrabarResult
        '
        Me.btnGrabarResult.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGrabarResult.Image = CType(resources.GetObject("btnGrabarResult.Image"), System.Drawing.Image)
        Me.btnGrabarResult.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabarResult.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabarResult.Name = "btnGrabarResult"
        Me.btnGrabarResult.Size = New System.Drawing.Size(28, 28)
        Me.btnGrabarResult.Text = "ToolStripButton1"
        Me.btnGrabarResult.ToolTipText = "Grabar resultados del análisis..."
        '
        'btnCopiarResult
        '
        Me.btnCopiarResult.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCopiarResult.Image = CType(resources.GetObject("btnCopiarResult.Image"), System.Drawing.Image)
        Me.btnCopiarResult.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCopiarResult.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCopiarResult.Name = "btnCopiarResult"
        Me.btnCopiarResult.Size = New System.Drawing.Size(28, 28)
        Me.btnCopiarResult.Text = "ToolStripButton2"
        Me.btnCopiarResult.ToolTipText = "Copiar resultados al portapapeles"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'btnFontResult
        '
        Me.btnFontResult.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFontResult.Image = CType(resources.GetObject("btnFontResult.Image"), System.Drawing.Image)
        Me.btnFontResult.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFontResult.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFontResult.Name = "btnFontResult"
        Me.btnFontResult.Size = New System.Drawing.Size(28, 28)
        Me.btnFontResult.Text = "ToolStripButton3"
        Me.btnFontResult.ToolTipText = "Cambiar el tamaño de letra"
        '
        'btnTransparente
        '
        Me.btnTransparente.CheckOnClick = True
        Me.btnTransparente.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTransparente.Image = CType(resources.GetObject("btnTransparente.Image"), System.Drawing.Image)
        Me.btnTransparente.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTransparente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTransparente.Name = "btnTransparente"
        Me.btnTransparente.Size = New System.Drawing.Size(28, 28)
        Me.btnTransparente.Text = "ToolStripButton1"
        Me.btnTransparente.ToolTipText = "Ventana transparente/opaca"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'btnPrintSetup
        '
        Me.btnPrintSetup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrintSetup.Image = CType(resources.GetObject("btnPrintSetup.Image"), System.Drawing.Image)
        Me.btnPrintSetup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPrintSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrintSetup.Name = "btnPrintSetup"
        Me.btnPrintSetup.Size = New System.Drawing.Size(28, 28)
        Me.btnPrintSetup.Text = "ToolStripButton4"
        Me.btnPrintSetup.ToolTipText = "Configurar impresora..."
        '
        'btnConfigPag
        '
        Me.btnConfigPag.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnConfigPag.Image = CType(resources.GetObject("btnConfigPag.Image"), System.Drawing.Image)
        Me.btnConfigPag.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnConfigPag.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnConfigPag.Name = "btnConfigPag"
        Me.btnConfigPag.Size = New System.Drawing.Size(28, 28)
        Me.btnConfigPag.Text = "ToolStripButton5"
        Me.btnConfigPag.ToolTipText = "Configurar página..."
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrintPreview.Image = CType(resources.GetObject("btnPrintPreview.Image"), System.Drawing.Image)
        Me.btnPrintPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(28, 28)
        Me.btnPrintPreview.Text = "ToolStripButton6"
        Me.btnPrintPreview.ToolTipText = "Previsualizar e imprimir..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'btnSolucionGrafo
        '
        Me.btnSolucionGrafo.Checked = True
        Me.btnSolucionGrafo.CheckOnClick = True
        Me.btnSolucionGrafo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnSolucionGrafo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSolucionGrafo.Image = CType(resources.GetObject("btnSolucionGrafo.Image"), System.Drawing.Image)
        Me.btnSolucionGrafo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSolucionGrafo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSolucionGrafo.Name = "btnSolucionGrafo"
        Me.btnSolucionGrafo.Size = New System.Drawing.Size(28, 28)
        Me.btnSolucionGrafo.Text = "ToolStripButton7"
        Me.btnSolucionGrafo.ToolTipText = "Ver solución o ver grafo"
        '
        'btnVerRutas
        '
        Me.btnVerRutas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnVerRutas.Enabled = False
        Me.btnVerRutas.Image = CType(resources.GetObject("btnVerRutas.Image"), System.Drawing.Image)
        Me.btnVerRutas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnVerRutas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnVerRutas.Name = "btnVerRutas"
        Me.btnVerRutas.Size = New System.Drawing.Size(28, 28)
        Me.btnVerRutas.Text = "ToolStripButton8"
        Me.btnVerRutas.ToolTipText = "Seleccionar las rutas a visualizar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'btnVerResultados
        '
        Me.btnVerResultados.Checked = True
        Me.btnVerResultados.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnVerResultados.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnVerResultados.Image = CType(resources.GetObject("btnVerResultados.Image"), System.Drawing.Image)
        Me.btnVerResultados.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnVerResultados.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnVerResultados.Name = "btnVerResultados"
        Me.btnVerResultados.Size = New System.Drawing.Size(28, 28)
        Me.btnVerResultados.Text = "ToolStripButton9"
        Me.btnVerResultados.ToolTipText = "Mostrar resultados del análisis"
        '
        'btnVerLP
        '
        Me.btnVerLP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnVerLP.Image = CType(resources.GetObject("btnVerLP.Image"), System.Drawing.Image)
        Me.btnVerLP.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnVerLP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnVerLP.Name = "btnVerLP"
        Me.btnVerLP.Size = New System.Drawing.Size(28, 28)
        Me.btnVerLP.Text = "ToolStripButton10"
        Me.btnVerLP.ToolTipText = "Mostrar fichero modelo .LP"
        '
        'btnVerMPS
        '
        Me.btnVerMPS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnVerMPS.Image = CType(resources.GetObject("btnVerMPS.Image"), System.Drawing.Image)
        Me.btnVerMPS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnVerMPS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnVerMPS.Name = "btnVerMPS"
        Me.btnVerMPS.Size = New System.Drawing.Size(28, 28)
        Me.btnVerMPS.Text = "ToolStripButton11"
        Me.btnVerMPS.ToolTipText = "Mostrar fichero modelo .MPS"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'btnCerrar
        '
        Me.btnCerrar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), System.Drawing.Image)
        Me.btnCerrar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCerrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(28, 28)
        Me.btnCerrar.Text = "ToolStripButton12"
        Me.btnCerrar.ToolTipText = "Cerrar ventana de resultados"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ckbRutas)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.txtResultados)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(432, 303)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(432, 334)
        Me.ToolStripContainer1.TabIndex = 4
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.BH_Resultados)
        '
        'txtResultados
        '
        Me.txtResultados.AcceptsReturn = True
        Me.txtResultados.AcceptsTab = True
        Me.txtResultados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtResultados.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResultados.Location = New System.Drawing.Point(0, 0)
        Me.txtResultados.Multiline = True
        Me.txtResultados.Name = "txtResultados"
        Me.txtResultados.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResultados.Size = New System.Drawing.Size(432, 303)
        Me.txtResultados.TabIndex = 1
        Me.txtResultados.WordWrap = False
        '
        'frmResultados
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(432, 334)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(440, 160)
        Me.Name = "frmResultados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Calvavan - Resultados del Análisis"
        Me.TopMost = True
        Me.BH_Resultados.ResumeLayout(False)
        Me.BH_Resultados.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
