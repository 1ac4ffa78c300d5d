''' <summary>
''' Shows the drawing settings kept in Form1.Grafico in its controls, lets the user edit them
''' against live previews, and writes them back. LeeOpciones fills the controls from Grafico on load
''' and after a restore to defaults, and ModificaOpciones copies the controls back. Apply also
''' restyles every existing node and arc and raises ActualizaGrafo, while "apply to new" only stores
''' the settings. Most control changes just redraw either the arc preview (pbArco) or the node
''' preview (pbNodo) using sample values. The grid, snap and background-image checkboxes write to
''' Grafico at once, and Cancel only hides the form, so those changes remain.
''' </summary>
Public Class frmFormato

    ''' <summary>
    ''' Raised only by btnAplicar, always with True, after the existing nodes and arcs have been
    ''' restyled.
    ''' </summary>
    Public Event ActualizaGrafo(ByVal valor As Boolean)

    ''' <summary>
    ''' Raised by Cancel and by the grid and snap checkboxes after they write straight into
    ''' Form1.Grafico.
    ''' </summary>
    Public Event ActualizaMenu()

    ''' <summary>
    ''' Draws a sample arc into a 250x100 box: a horizontal line from (10,50) to (240,50), a weight
    ''' label built from fixed sample values, and one or two arrowheads, all using the current
    ''' control values.
    ''' </summary>
    Sub DibujaArcoPrueba()

        pbArco.Width = 250
        pbArco.Height = 100

        Dim g As Graphics = Module1.TomaObjetoGraphics(pbArco)

        g.Clear(Color.White)
        Dim x1, x2, y1, y2 As Single, f As Single
        Dim d As Single

        Dim Xf1 As Single
        Dim Yf1 As Single

        Dim f2 As Font

        ' The font is rebuilt in pixel units, so its size is read as pixels whatever unit the
        ' label's font uses.
        f2 = New Font(lblFuente.Font.Name, lblFuente.Font.Size, lblFuente.Font.Style, GraphicsUnit.Pixel)

        Dim rect1 As System.Drawing.Rectangle

        x1 = 10 : y1 = 50 : x2 = 240 : y2 = 50
        Using lapizArco As New Pen(lblColorArco.BackColor, udTrazoArco.Value)
            ' Each end is moved inward by the pen width: with width 3 the line runs from x 12 to x
            ' 239.
            g.DrawLine(lapizArco, x1 + udTrazoArco.Value - 1, y1, x2 - udTrazoArco.Value + 2, y2)
        End Using

        Dim peso As String
        peso = ""
        ' Sample values are 0 for min, 10 for max and 5 for cost, with "; " only between parts
        ' that are present; min and cost checked gives "(0; 5)". With nothing checked, peso stays
        ' empty and no parentheses are added.
        If chkminArco.Checked = True Or chkmaxArco.Checked = True Or chkcostArco.Checked = True Then
            peso = "("
            If chkminArco.Checked Then
                peso &= CStr(0)
            End If
            If chkmaxArco.Checked Then
                If chkminArco.Checked Then peso &= "; "
                peso &= CStr(10)
            End If
            If chkcostArco.Checked Then
                If chkmaxArco.Checked = True Or chkminArco.Checked = True Then peso &= "; "
                peso &= CStr(5)
            End If
            peso &= ")"
        End If

        Dim m As SizeF = g.MeasureString(peso, f2)
        ' The label box is centred 60% of the way along the arc, at x 10 + 0.6 × 230 = 148 and y
        ' 50, and filled white first so the line does not run through the text.
        rect1 = New Rectangle(CInt(x1 + 0.6 * (x2 - x1) - m.Width / 2), CInt(y1 + 0.6 * (y2 - y1) - m.Height / 2), CInt(m.Width), CInt(m.Height))
        g.FillRectangle(Brushes.White, rect1)
        g.DrawString(peso, f2, Brushes.Black, x1 + 0.6 * (x2 - x1) - m.Width / 2, y1 + 0.6 * (y2 - y1) - m.Height / 2)

        f = 1.1

        ' x1 and y1 are reused to hold the arc direction scaled to length 15, here (230,0)/230 ×
        ' 15 = (15, 0), with the tip at the end point (240, 50).
        d = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)
        ' Guards the division if both ends coincide; with these fixed points d is 230.
        If d = 0 Then d = 0.0000001
        x1 = (x2 - x1) / d * 15
        y1 = (y2 - y1) / d * 15
        Xf1 = x2 : Yf1 = y2

        ' Maps the four arrow-style radio buttons to 0–3; if none is checked the style stays 0.
        Dim estiloPF As Integer
        If rbEstiloPF0.Checked Then estiloPF = 0
        If rbEstiloPF1.Checked Then estiloPF = 1
        If rbEstiloPF2.Checked Then estiloPF = 2
        If rbEstiloPF3.Checked Then estiloPF = 3

        ' Any exception from the arrowhead call is discarded, so the preview still finishes and
        ' the font and Graphics below are still disposed.
        Try
            Form1.DibujaPuntaFlecha(g, Xf1, Yf1, x1, y1, udTrazoArco.Value, lblColorArco.BackColor, estiloPF)
        Catch ex As Exception
        End Try

        ' With the box checked, the same steps are repeated with the ends swapped, giving
        ' direction (-15, 0) and a second arrowhead at (10, 50).
        If chkBArco.Checked = True Then
            x1 = 240 : y1 = 50 : x2 = 10 : y2 = 50
            d = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)
            If d = 0 Then d = 0.0000001
            x1 = (x2 - x1) / d * 15
            y1 = (y2 - y1) / d * 15
            Xf1 = x2 : Yf1 = y2
            Try
                Form1.DibujaPuntaFlecha(g, Xf1, Yf1, x1, y1, udTrazoArco.Value, lblColorArco.BackColor, estiloPF)
            Catch ex As Exception
            End Try
        End If
        f2.Dispose()
        g.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DibujaArcoPrueba()
    End Sub

    ''' <summary>
    ''' Draws a sample node centred at (60,60) in a 120x120 box: the fill, then an optional label
    ''' "etiqueta" and cost "100", then the outline on top.
    ''' </summary>
    Sub DibujaNodoPrueba()

        pbNodo.Width = 120
        pbNodo.Height = 120

        Dim g As Graphics = Module1.TomaObjetoGraphics(pbNodo)

        g.Clear(Color.White)
        Dim xc, rad As Single
        Dim yc As Single
        Dim rect As Rectangle
        Dim coste, cost As String
        Dim contador As Integer
        Dim sb As SolidBrush

        Dim f2 As Font

        f2 = New Font(lblFuente.Font.Name, lblFuente.Font.Size, lblFuente.Font.Style, GraphicsUnit.Pixel)

        xc = 60 : yc = 60
        rad = udRadioNodo.Value

        Dim Pencil As New Pen(Color.Black, udTrazoNodo.Value)
        ' The square bounding the node comes from centre and radius: radius 20 gives Rectangle(40,
        ' 40, 40, 40).
        rect = New Rectangle(xc - rad, yc - rad, rad * 2, rad * 2)
        sb = New SolidBrush(lblColorNodo.BackColor)
        ' The shape is chosen by the style radio buttons; if neither is checked, no fill and no
        ' outline are drawn.
        If rbEstiloNodoCirculo.Checked Then g.FillEllipse(sb, rect)
        If rbEstiloNodoCuadrado.Checked Then g.FillRectangle(sb, rect)

        ' contador is 1 only when both label and cost are shown. The label then moves up by rad/2
        ' and the cost moves down by rad/2, with a divider drawn across the centre. With rad 20
        ' they centre at y 50 and y 70; otherwise each centres at y 60.
        If chktxtNodo.Checked = False Or chkcostNodo.Checked = False Then
            contador = 0
        Else
            contador = 1
        End If

        If chktxtNodo.Checked = True And chkcostNodo.Checked = True Then
            g.DrawLine(Pencil, xc - rad, yc, xc + rad, yc)
        End If

        If chktxtNodo.Checked = True Then
            cost = "etiqueta"
            Dim m As SizeF = g.MeasureString(cost, f2)
            g.DrawString(cost, f2, Brushes.Black, xc - m.Width / 2, yc - m.Height / 2 - (rad / 2) * (contador))
        End If

        If chkcostNodo.Checked = True Then
            coste = "100"
            Dim m As SizeF = g.MeasureString(coste, f2)
            g.DrawString(coste, f2, Brushes.Black, xc - m.Width / 2, yc - m.Height / 2 + (rad / 2) * (contador))
        End If

        ' The outline is drawn last so it lies over the fill and the text.
        If rbEstiloNodoCirculo.Checked Then g.DrawEllipse(Pencil, rect)
        If rbEstiloNodoCuadrado.Checked Then g.DrawRectangle(Pencil, rect)

        Pencil.Dispose()
        sb.Dispose()
        f2.Dispose()
        g.Dispose()
    End Sub


    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DibujaNodoPrueba()
    End Sub

    ''' <summary>
    ''' Copies every control value into Form1.Grafico. Nodes and arcs that already exist keep their
    ''' own properties.
    ''' </summary>
    Sub ModificaOpciones()
        Form1.Grafico.Rejilla = udRejilla.Value
        Form1.Grafico.MostrarRejilla = chkMostrarRejilla.Checked
        Form1.Grafico.Iman = chkIman.Checked
        Form1.Grafico.Zoom = udZoom.Value

        Form1.Grafico.TapizX = udTapizX.Value
        Form1.Grafico.TapizY = udTapizY.Value

        Form1.Grafico.ColorRejilla = lblColorRejilla.BackColor
        Form1.Grafico.ColorTapiz = lblColorTapiz.BackColor

        Form1.Grafico.MostrarImagenTapiz = chkTapizImagen.Checked

        Form1.Grafico.Fuente = lblFuente.Font

        Form1.Grafico.textoNodo = chktxtNodo.Checked
        Form1.Grafico.costNodo = chkcostNodo.Checked

        Form1.Grafico.RadioNodo = udRadioNodo.Value
        Form1.Grafico.TrazoNodo = udTrazoNodo.Value
        Form1.Grafico.ColNodo = lblColorNodo.BackColor

        ' If neither style radio is checked, EstiloNodo keeps its previous value; the same holds
        ' for EstiloFlechaArco below.
        If rbEstiloNodoCirculo.Checked Then Form1.Grafico.EstiloNodo = 0
        If rbEstiloNodoCuadrado.Checked Then Form1.Grafico.EstiloNodo = 1

        Form1.Grafico.minArco = chkminArco.Checked
        Form1.Grafico.maxArco = chkmaxArco.Checked
        Form1.Grafico.costArco = chkcostArco.Checked

        Form1.Grafico.TrazoArco = udTrazoArco.Value
        Form1.Grafico.ColArco = lblColorArco.BackColor
        Form1.Grafico.BArco = chkBArco.Checked


        If rbEstiloPF0.Checked Then Form1.Grafico.EstiloFlechaArco = 0
        If rbEstiloPF1.Checked Then Form1.Grafico.EstiloFlechaArco = 1
        If rbEstiloPF2.Checked Then Form1.Grafico.EstiloFlechaArco = 2
        If rbEstiloPF3.Checked Then Form1.Grafico.EstiloFlechaArco = 3


    End Sub

    ''' <summary>
    ''' The settings are read before drawing, so both previews show the stored options rather than
    ''' the designer defaults.
    ''' </summary>
    Private Sub frmFormato_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LeeOpciones()
        DibujaArcoPrueba()
        DibujaNodoPrueba()
    End Sub

    ''' <summary>
    ''' Fills the controls from Form1.Grafico, mirroring ModificaOpciones. Assigning a NumericUpDown
    ''' value outside its Minimum–Maximum throws, so stored values must lie within each control's
    ''' range. Setting a value that differs also fires its change handler, which redraws a preview
    ''' or writes back to Grafico.
    ''' </summary>
    Sub LeeOpciones()
        udZoom.Value = Form1.Grafico.Zoom

        udRejilla.Value = Form1.Grafico.Rejilla
        chkMostrarRejilla.Checked = Form1.Grafico.MostrarRejilla
        chkIman.Checked = Form1.Grafico.Iman

        udTapizX.Value = Form1.Grafico.TapizX
        udTapizY.Value = Form1.Grafico.TapizY

        lblColorRejilla.BackColor = Form1.Grafico.ColorRejilla

        lblColorTapiz.BackColor = Form1.Grafico.ColorTapiz
        chkTapizImagen.Checked = Form1.Grafico.MostrarImagenTapiz

        ' A stored image that cannot be loaded is cleared from Grafico and from the controls, so
        ' later loads do not try it again.
        If chkTapizImagen.Checked Then
            If Form1.Grafico.ImagenTapiz <> "" Then
                Try
                    ' Asignamos la imagen pequeñita
                    Dim originalimage As Image = Drawing.Image.FromFile(Form1.Grafico.ImagenTapiz)
                    lblColorTapiz.Image = originalimage.GetThumbnailImage(lblColorTapiz.Width, lblColorTapiz.Height, Nothing, Nothing)
                    originalimage.Dispose()
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MsgBox("No ha sido posible encontrar la imagen para el fondo tapiz:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & "Compruebe que dicho fichero existe y se encuentra en la trayectoria especificada." & vbCrLf, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calvavan - Imagen no encontrada")
                    Form1.Grafico.MostrarImagenTapiz = False
                    Form1.Grafico.ImagenTapiz = ""
                    btnImagenTapiz.Enabled = False
                    chkTapizImagen.Checked = False
                    lblColorTapiz.Image = Nothing
                Finally
                End Try

            End If
        Else
            lblColorTapiz.Image = Nothing
        End If

        lblFuente.Font = Form1.Grafico.Fuente

        chktxtNodo.Checked = Form1.Grafico.textoNodo
        chkcostNodo.Checked = Form1.Grafico.costNodo

        udRadioNodo.Value = Form1.Grafico.RadioNodo
        udTrazoNodo.Value = Form1.Grafico.TrazoNodo
        lblColorNodo.BackColor = Form1.Grafico.ColNodo
        ' Values other than 0 or 1 leave the node-style radios as they were; the arrow style below
        ' accepts only 0 to 3 in the same way.
        If Form1.Grafico.EstiloNodo = 0 Then rbEstiloNodoCirculo.Checked = True
        If Form1.Grafico.EstiloNodo = 1 Then rbEstiloNodoCuadrado.Checked = True

        chkminArco.Checked = Form1.Grafico.minArco
        chkmaxArco.Checked = Form1.Grafico.maxArco
        chkcostArco.Checked = Form1.Grafico.costArco

        udTrazoArco.Value = Form1.Grafico.TrazoArco
        lblColorArco.BackColor = Form1.Grafico.ColArco
        chkBArco.Checked = Form1.Grafico.BArco
        If Form1.Grafico.EstiloFlechaArco = 0 Then rbEstiloPF0.Checked = True
        If Form1.Grafico.EstiloFlechaArco = 1 Then rbEstiloPF1.Checked = True
        If Form1.Grafico.EstiloFlechaArco = 2 Then rbEstiloPF2.Checked = True
        If Form1.Grafico.EstiloFlechaArco = 3 Then rbEstiloPF3.Checked = True

    End Sub

    ''' <summary>
    ''' After confirmation, stores the settings and then overwrites colour, radius, stroke width and
    ''' style on nodes 0 to TotalNodos-1, and colour, width, style and the both-ends flag on arcs 0
    ''' to TotalArcos-1. Text, cost and font options only reach Grafico. Cancel changes nothing.
    ''' </summary>
    Private Sub btnAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicar.Click
        Dim respuesta As MsgBoxResult
        respuesta = MsgBox("¿Desea aplicar los cambios a todo su gráfico?", MsgBoxStyle.OkCancel, "Calvavan")
        If respuesta = MsgBoxResult.Ok Then
            ModificaOpciones()

            Dim i As Long
            For i = 0 To Form1.TotalNodos - 1
                Form1.Nodos(i).Col = Form1.Grafico.ColNodo
                Form1.Nodos(i).Radio = Form1.Grafico.RadioNodo
                Form1.Nodos(i).Grosor = Form1.Grafico.TrazoNodo
                Form1.Nodos(i).EstiloNodo = Form1.Grafico.EstiloNodo
            Next

            For i = 0 To Form1.TotalArcos - 1
                Form1.Arcos(i).Col = Form1.Grafico.ColArco
                Form1.Arcos(i).B = Form1.Grafico.BArco
                Form1.Arcos(i).Grosor = Form1.Grafico.TrazoArco
                Form1.Arcos(i).EstiloFlechaArco = Form1.Grafico.EstiloFlechaArco
            Next
            RaiseEvent ActualizaGrafo(True)
        End If

    End Sub

    ''' <summary>
    ''' Stores the settings without touching existing nodes or arcs and without raising
    ''' ActualizaGrafo.
    ''' </summary>
    Private Sub btnAplicarNuevos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarNuevos.Click
        ModificaOpciones()
    End Sub

    Private Sub udTrazoNodo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udTrazoNodo.ValueChanged
        DibujaNodoPrueba()
    End Sub

    Private Sub udRadioNodo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udRadioNodo.ValueChanged
        DibujaNodoPrueba()
    End Sub

    Private Sub udTrazoArco_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udTrazoArco.ValueChanged
        DibujaArcoPrueba()
    End Sub

    Private Sub chkBArco_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBArco.CheckedChanged
        DibujaArcoPrueba()
    End Sub

    ''' <summary>
    ''' OpcionesporDefecto resets Form1.Grafico before the controls are reloaded from it, so the
    ''' defaults take effect at once. Existing nodes and arcs are not restyled until Apply.
    ''' </summary>
    Public Sub btnRestaurar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRestaurar.Click
        Form1.OpcionesporDefecto()
        LeeOpciones()
        DibujaArcoPrueba()
        DibujaNodoPrueba()
    End Sub

    ''' <summary>
    ''' Only the swatch changes here; the background colour reaches Grafico on Apply or "apply to
    ''' new".
    ''' </summary>
    Private Sub btnColorTapiz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnColorTapiz.Click
        lblColorTapiz.BackColor = DialogoColor(lblColorTapiz.BackColor)
    End Sub

    ''' <summary>
    ''' The form is hidden, not closed. Settings already written directly (grid, snap, background
    ''' image) are not undone.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Visible = False
        RaiseEvent ActualizaMenu()
    End Sub

    ''' <summary>
    ''' Written straight into Grafico, so the grid toggle takes effect without Apply.
    ''' </summary>
    Private Sub chkMostrarRejilla_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMostrarRejilla.CheckedChanged
        Form1.Grafico.MostrarRejilla = chkMostrarRejilla.Checked
        RaiseEvent ActualizaMenu()
    End Sub

    Private Sub chkIman_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIman.CheckedChanged
        Form1.Grafico.Iman = chkIman.Checked
        RaiseEvent ActualizaMenu()
    End Sub

    ''' <summary>
    ''' Colour is hidden in the dialog because text colour is not part of the settings. A cancelled
    ''' dialog leaves the font and previews unchanged.
    ''' </summary>
    Private Sub btnFuente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuente.Click
        FontDialog1.ShowColor = False
        FontDialog1.Font = Me.lblFuente.Font
        If FontDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            lblFuente.Font = FontDialog1.Font
            DibujaNodoPrueba()
            DibujaArcoPrueba()
        End If
    End Sub

    Private Sub chktxtNodo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktxtNodo.CheckedChanged
        DibujaNodoPrueba()
    End Sub

    Private Sub chkcostNodo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcostNodo.CheckedChanged
        DibujaNodoPrueba()
    End Sub

    Private Sub chkminArco_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkminArco.CheckedChanged
        DibujaArcoPrueba()
    End Sub

    Private Sub chkmaxArco_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmaxArco.CheckedChanged
        DibujaArcoPrueba()
    End Sub

    Private Sub chkcostArco_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcostArco.CheckedChanged
        DibujaArcoPrueba()
    End Sub

    ''' <summary>
    ''' Lets the user pick a background image, shows its thumbnail, stores its path at once and may
    ''' offer to resize the canvas to match.
    ''' </summary>
    Private Sub btnImagenTapiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImagenTapiz.Click
        Dim fichero As New System.Windows.Forms.OpenFileDialog
        fichero.AddExtension = True
        fichero.DefaultExt = ".gif"

        fichero.Filter = "Graphics Interchange Format (*.gif)|*.gif" & _
                         "|Bitmap Image (*.bmp)|*.bmp|" & _
                         "Portable Network Graphics format (*.png)|*.png|" & _
                         "Windows MetaFile format (*.wmf)|*.wmf|" & _
                         "MetaArchivo mejorado (*.emf)|*.emf|" & _
                         "Tagged Image File Format (*.tif)|*.tif|" & _
                         "JPEG (*.jpg)|*.jpg"

        fichero.FilterIndex = 1
        fichero.Title = "Abrir Imagen para el fondo del tapiz"
        fichero.RestoreDirectory = True

        If fichero.ShowDialog = DialogResult.OK Then
            Dim originalimage As Image
            Try
                ' If loading fails, a message is shown and the sub exits before any setting
                ' changes.
                originalimage = Drawing.Image.FromFile(fichero.FileName)
            Catch ex As Exception
                MsgBox("No ha sido posible abrir la imagen para el fondo tapiz:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calvavan")
                Exit Sub
            End Try

            'El método GetThumbnailImage muestra, calculando los píxeles que hay que saltarse o eliminar en función de la calidad obtenida, la imagen a partir de la fuente
            lblColorTapiz.Image = originalimage.GetThumbnailImage(lblColorTapiz.Width, lblColorTapiz.Height, Nothing, Nothing)
            ' The path and the show flag go into Grafico immediately, without waiting for Apply.
            Form1.Grafico.ImagenTapiz = fichero.FileName
            Form1.Grafico.MostrarImagenTapiz = True

            ''''''''''' Chequeamos las dimensiones del tapiz '''''''''''''''''''''''
            Dim ancho As Long = originalimage.Width
            Dim alto As Long = originalimage.Height
            originalimage.Dispose()

            ' The user is asked only when a dimension differs and both fit within the canvas
            ' limits. A larger or smaller image, or a Cancel answer, keeps the image with the
            ' current canvas size.
            If ancho <> udTapizX.Value Or alto <> udTapizY.Value Then

                If ancho <= udTapizX.Maximum And alto <= udTapizY.Maximum And ancho >= udTapizX.Minimum And alto >= udTapizY.Minimum Then

                    Dim respuesta As MsgBoxResult
                    respuesta = MsgBox("Esta imagen tiene unas dimesiones (" & ancho & " x " & alto & ") diferentes de las del tapiz." & vbCrLf & _
                                       "¿Desea cambiar el tamaño del tapiz y adaptarlo al de la imagen?", MsgBoxStyle.OkCancel, "Calvavan")

                    If respuesta = MsgBoxResult.Cancel Then Exit Sub
                    ' An 800x600 image on a 1000x700 canvas within the limits sets the controls to
                    ' 800x600 on OK. TapizX and TapizY in Grafico change only when settings are
                    ' applied.
                    udTapizX.Value = ancho
                    udTapizY.Value = alto
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Checking enables the picker and reloads the thumbnail of the stored path. Unchecking hides
    ''' the image but keeps the path for later.
    ''' </summary>
    Private Sub chkTapizImagen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTapizImagen.CheckedChanged
        If chkTapizImagen.Checked Then
            Form1.Grafico.MostrarImagenTapiz = True
            btnImagenTapiz.Enabled = True
            If Form1.Grafico.ImagenTapiz <> "" Then
                Dim originalimage As Image
                Try
                    originalimage = Drawing.Image.FromFile(Form1.Grafico.ImagenTapiz)
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MsgBox("No ha sido posible encontrar la imagen para el fondo tapiz:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & "Compruebe que dicho fichero existe y se encuentra en la trayectoria especificada." & vbCrLf, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calvavan - Imagen no encontrada")
                    Form1.Grafico.MostrarImagenTapiz = False
                    Form1.Grafico.ImagenTapiz = ""
                    btnImagenTapiz.Enabled = False
                    ' Unchecking here re-enters this handler through its Else branch, which
                    ' repeats the reset.
                    chkTapizImagen.Checked = False
                    lblColorTapiz.Image = Nothing
                    Exit Sub
                Finally
                End Try


                ' The thumbnail is scaled to the swatch label's size, and the full image is
                ' released right after.
                lblColorTapiz.Image = originalimage.GetThumbnailImage(lblColorTapiz.Width, lblColorTapiz.Height, Nothing, Nothing)
                originalimage.Dispose()

            End If
        Else
            Form1.Grafico.MostrarImagenTapiz = False
            btnImagenTapiz.Enabled = False
            lblColorTapiz.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' The chosen colour stays on the swatch until applied; the arc preview is redrawn to show it.
    ''' </summary>
    Private Sub lblColorArco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorArco.Click
        lblColorArco.BackColor = DialogoColor(lblColorArco.BackColor)
        DibujaArcoPrueba()
    End Sub

    Private Sub lblColorNodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorNodo.Click
        lblColorNodo.BackColor = DialogoColor(lblColorNodo.BackColor)
        DibujaNodoPrueba()
    End Sub

    ''' <summary>
    ''' No preview includes the grid, so only the swatch changes until settings are applied.
    ''' </summary>
    Private Sub lblColorRejilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorRejilla.Click
        lblColorRejilla.BackColor = DialogoColor(lblColorRejilla.BackColor)
    End Sub

    ''' <summary>
    ''' In a radio group both the button being cleared and the one being set raise CheckedChanged,
    ''' so the preview is drawn twice per switch; the same holds for the node-style radios below.
    ''' </summary>
    Private Sub rbEstiloPF0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEstiloPF0.CheckedChanged
        DibujaArcoPrueba()
    End Sub

    Private Sub rbEstiloPF1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEstiloPF1.CheckedChanged
        DibujaArcoPrueba()
    End Sub

    Private Sub rbEstiloPF2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEstiloPF2.CheckedChanged
        DibujaArcoPrueba()
    End Sub

    Private Sub rbEstiloPF3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEstiloPF3.CheckedChanged
        DibujaArcoPrueba()
    End Sub

    Private Sub rbEstiloNodoCirculo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEstiloNodoCirculo.CheckedChanged
        DibujaNodoPrueba()
    End Sub

    Private Sub rbEstiloNodoCuadrado_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEstiloNodoCuadrado.CheckedChanged
        DibujaNodoPrueba()
    End Sub

End Class
