Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim WithEvents Dijkstra1 As New Dijkstra.Dijkstra
    Dim WithEvents BellmanFord1 As New BellmanFord.BellmanFord
    Dim WithEvents Kruskal1 As New Kruskal.Kruskal
    Dim WithEvents Prim1 As New Prim.Prim
    Dim WithEvents FordFulkerson1 As New FordFulkerson.FordFulkerson
    Dim WithEvents FloydWarshall1 As New FloydWarshall.FloydWarshall

    Dim WithEvents CajaPropiedades As New frmFormato
    Dim WithEvents CajaImportar As New frmImportarDatos
    Dim WithEvents CajaDistancias As New frmDistanciaArcos
    Dim WithEvents CajaNuevoAleatorio As New frmNuevoAleatorio
    Public WithEvents CajaSolucion As New frmResultados
    Dim WithEvents CajaVRPXML As New frmVRPXML

    ''' <summary>
    ''' Guarda la actual situación del grafo, sobrescribiendo los datos si excede de seis registros
    ''' </summary>
    Sub Guarda_Undo_Redo()
        Dim i As Long
        Dim j As Long
        If Actual_Undo <= 6 Then
            ' Trimming the array to Actual_Undo + 1 entries drops every redo snapshot past the
            ' current point, so a new edit ends the redo chain.
            ReDim Preserve Grafo_Undo_Redo(Actual_Undo)
        End If

        With Grafo_Undo_Redo(Actual_Undo)
            .TotalArcos = TotalArcos
            .TotalNodos = TotalNodos
            ' With a zero count, ReDim to -1 gives an empty array and the copy loop below does not
            ' run.
            ReDim .Nodos(.TotalNodos - 1)
            ReDim .Arcos(.TotalArcos - 1)
            For i = 0 To TotalNodos - 1
                .Nodos(i) = Nodos(i)
            Next
            For j = 0 To TotalArcos - 1
                .Arcos(j) = Arcos(j)
            Next
        End With

        Actual_Undo += 1 'incrementa el actual punto de undo/redo

        ' At most seven slots exist (indices 0 to 6); once the seventh is written the oldest is
        ' shifted out and the pointer is held at 6.
        If Actual_Undo > 6 Then
            'se ha llegado al final con lo que eliminamos el primero
            For i = 1 To 6
                Grafo_Undo_Redo(i - 1) = Grafo_Undo_Redo(i)
            Next
            Actual_Undo -= 1
        End If

        ' Undo needs a snapshot older than the one on screen, so the button is enabled only from
        ' the second save on.
        If Actual_Undo > 1 Then
            btnDeshacer.Enabled = True
        End If
    End Sub

    Sub Deshacer()
        If Actual_Undo > 1 Then  'si está undo_redo activado
            Actual_Undo -= 1

            ' Actual_Undo points one past the snapshot on screen, so after the decrement the entry
            ' at Actual_Undo - 1 is the previous state.
            With Grafo_Undo_Redo(Actual_Undo - 1)
                TotalArcos = .TotalArcos
                TotalNodos = .TotalNodos
                ReDim Nodos(TotalNodos - 1)
                ReDim Arcos(TotalArcos - 1)
                For i As Long = 0 To TotalNodos - 1
                    Nodos(i) = .Nodos(i)
                Next
                For j As Long = 0 To TotalArcos - 1
                    Arcos(j) = .Arcos(j)
                Next
            End With

            DibujaGrafo()  'deshaciendo
        End If
        btnRehacer.Enabled = True
    End Sub

    Sub Rehacer()
        If Actual_Undo < 6 AndAlso Actual_Undo < Grafo_Undo_Redo.Length Then
            Actual_Undo += 1

            With Grafo_Undo_Redo(Actual_Undo - 1)
                TotalArcos = .TotalArcos
                TotalNodos = .TotalNodos
                ReDim Nodos(TotalNodos - 1)
                ReDim Arcos(TotalArcos - 1)
                For i As Long = 0 To TotalNodos - 1
                    Nodos(i) = .Nodos(i)
                Next
                For j As Long = 0 To TotalArcos - 1
                    Arcos(j) = .Arcos(j)
                Next
            End With

            DibujaGrafo()  'rehaciendo
        End If

        ' Redo stops at the last stored snapshot or at the six-step limit.
        If Actual_Undo >= Grafo_Undo_Redo.Length Or Actual_Undo > 5 Then
            btnRehacer.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Redibuja el objeto grafo
    ''' </summary>
    Sub DibujaGrafo()
        Static Dibujando As Boolean

        StatusBar.Items(5).Text = Format(Grafico.Zoom, "#0.00")

        ' A redraw that starts while another is running returns at once; the zoom label above is
        ' still updated.
        If Dibujando = True Then Exit Sub
        Dim Gr As Graphics

        Try
            Dibujando = True
            PictureBox1.Width = Grafico.TapizX * Grafico.Zoom
            PictureBox1.Height = Grafico.TapizY * Grafico.Zoom
            Gr = TomaObjetoGraphics(PictureBox1)
            If DibujoRapido = False Then
                Gr.SmoothingMode = Drawing2D.SmoothingMode.Default
                Gr.InterpolationMode = Drawing2D.InterpolationMode.Default
                Gr.CompositingQuality = Drawing2D.CompositingQuality.Default
            Else  'la idea esque al mover, se aumente la velocidad de dibujado
                Gr.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                Gr.InterpolationMode = Drawing2D.InterpolationMode.Low
                Gr.CompositingQuality = Drawing2D.CompositingQuality.HighSpeed
            End If
            Gr.Clear(Grafico.ColorTapiz)
            If Grafico.MostrarImagenTapiz = True And Grafico.ImagenTapiz <> "" Then
                Using ImgTapiz As Image = Image.FromFile(Grafico.ImagenTapiz)
                    Gr.DrawImage(ImgTapiz, 0, 0, Grafico.TapizX * Grafico.Zoom, Grafico.TapizY * Grafico.Zoom)
                End Using
            Else
                Gr.Clear(Grafico.ColorTapiz)
            End If
            DibujaRejilla(Gr)
            DibujaRecuadroSeleccion(Gr, 1)
            ' Arcs go before nodes so node shapes cover the arc ends; the selection rectangle is
            ' drawn in two passes, before the arcs and after the nodes.
            For i As Long = 0 To TotalArcos - 1
                DibujaArco(Gr, i)
            Next
            If ModoArcoRaton = True Then
                DibujaArcoArrastrar(Gr)
            End If
            For i As Long = 0 To TotalNodos - 1
                DibujaNodo(Gr, i)
            Next
            DibujaRecuadroSeleccion(Gr, 2)
            Gr.Dispose()
            Dibujando = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Ha fallado el proceso de dibujar el grafo" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
            Gr.Dispose()
            Dibujando = False
        End Try
    End Sub
    ''' <summary>
    ''' Forma la cadena de caracteres que será la etiqueta de cada arco.
    ''' </summary>
    Public Function ComponeEtiquetaArco(ByVal i As Integer) As String
        Dim Texto As String

        Texto = ""
        With Arcos(i)
            If Grafico.minArco Or Grafico.maxArco Or Grafico.costArco Then
                ' Only the enabled fields appear, in the order Min, Max, Coste, joined by "; ".
                ' Example: with Min 2 and Coste 7 shown and Max hidden, the label is "(2; 7)";
                ' with none enabled it is empty.
                Texto = "("
                If Grafico.minArco Then
                    Texto = Texto & .Min.ToString
                End If
                If Grafico.maxArco Then
                    If Grafico.minArco Then
                        Texto = Texto & "; "
                    End If
                    Texto = Texto & .Max.ToString
                End If
                If Grafico.costArco Then
                    If Grafico.maxArco Or Grafico.minArco Then
                        Texto = Texto & "; "
                    End If
                    Texto = Texto & .Coste.ToString
                End If
                Texto = Texto & ")"
            End If
        End With
        ComponeEtiquetaArco = Texto

    End Function

    Public Sub DibujaPuntaFlecha(ByVal gr As Graphics, ByVal x As Single, ByVal y As Single, ByVal vx As Single, ByVal vy As Single, ByVal trazo As Integer, ByVal relleno As Color, ByVal estilo As Integer)
        'dibuja la punta de una flecha situada en el punto xy, siendo su longitud vx,vy. La punta tendrá unos 8 por el zoom
        'si se define un estilo=0, se dibuja la flecha pero sin punta
        'gr: objeto grafics
        'x,y: (entre 0 y TapizX;0 y TapizY)
        'vx,vy: longitudes (dimensiones Graph=1 pixel aprox): Se tendría que transformar en coords relativas del componente
        'trazo: mínimo ancho del dibujo en pixels
        'relleno: color de relleno
        'estilo: estilo de la flecha (0=no dibuja punta de flecha;1=tipo mariscal;2=tipo blanca; 3=indefinido=blanca)
        Dim ScaleX, ScaleY, theta As Single
        Dim radio, vScaleX, vScaleY As Single
        Dim x1, y1, x2, y2, x3, y3, x4, y4 As Point

        If estilo = 0 Then Exit Sub

        'trata de dibujar una flecha con punta. si no tiene punta, la puntica está a 0
        If estilo = 1 Then
            If trazo = 1 Then
                x1.X = 0 : x1.Y = 0
                y1.X = 0 : y1.Y = 0
                x2.X = 8 : x2.Y = 5
                y2.X = 8 : y2.Y = 5
                x3.X = 2 : x3.Y = 0      'esta punta define la longitud de las flechas
                y3.X = 2 : y3.Y = 0
                x4.X = 8 : x4.Y = -5
                y4.X = 8 : y4.Y = -5
            Else
                x1.X = 0 : x1.Y = 0
                y1.X = 0 : y1.Y = 0
                x2.X = 8 : x2.Y = 5
                y2.X = 8 : y2.Y = 4
                x3.X = 2 : x3.Y = 0       'esta punta define la longitud de las flechas
                y3.X = 2 : y3.Y = 0
                x4.X = 8 : x4.Y = -4
                y4.X = 8 : y4.Y = -5
            End If
        ElseIf estilo = 2 Then  'blanca
            x1.X = 0 : x1.Y = 0
            y1.X = 0 : y1.Y = 0
            x2.X = 8 : x2.Y = 4
            y2.X = 8 : y2.Y = 0
            x3.X = 8 : x3.Y = 0
            y3.X = 8 : y3.Y = 0
            x4.X = 8 : x4.Y = 0
            y4.X = 8 : y4.Y = -4
        ElseIf estilo = 3 Then
            x1.X = 0 : x1.Y = 0
            y1.X = 0 : y1.Y = 0
            x2.X = 8 : x2.Y = 5
            y2.X = 8 : y2.Y = 5
            x3.X = 4 : x3.Y = 0    'esta punta define la longitud de las flechas
            y3.X = 4 : y3.Y = 0
            x4.X = 8 : x4.Y = -5
            y4.X = 8 : y4.Y = -5
        End If

        ' Atan only covers -π/2 to π/2, so the four tests below map the direction of (vx, vy) into
        ' 0 to 2π; with vx = 0 the division gives an infinity and Atan returns ±π/2, so vertical
        ' arcs still work.
        theta = Math.Atan(vy / vx)
        If vy >= 0 And vx >= 0 Then theta = Math.Abs(theta)
        If vy >= 0 And vx < 0 Then theta = Math.PI - Math.Abs(theta)
        If vy < 0 And vx < 0 Then theta = Math.PI + Math.Abs(theta)
        If vy < 0 And vx >= 0 Then theta = Math.PI * 2 - Math.Abs(theta)
        ' The templates have the tip at (0,0) and extend along +X, so adding π makes the head
        ' trail back along the arc.
        theta += Math.PI

        'los movemos con el estilo de flecha y la giramos
        Dim P(7) As Point
        P(0) = x1 : P(1) = y1 : P(2) = x2 : P(3) = y2 : P(4) = x3 : P(5) = y3 : P(6) = x4 : P(7) = y4
        Dim i As Integer
        If trazo = 1 Then
            radio = 1
        End If
        ' A trazo of zero or less leaves radio at 0 and shrinks the head to a point. Example:
        ' trazo 4 at zoom 1.5 scales the 8-unit template to 8 × 1.5 × 2 = 24 pixels.
        If trazo > 1 Then
            radio = trazo / 2
        End If
        For i = 0 To UBound(P)
            AmpliaPunto(P(i), Grafico.Zoom * radio)   'ZOOM
            GiraPunto(P(i), theta)
            DesplazaPunto(P(i), x, y)
        Next

        'las pintamos en la cordenada xy correspondiente
        Dim pb As Pen
        Dim br As Brush

        pb = New Pen(relleno, 1)
        br = New SolidBrush(relleno)

        ' Style 1 at width 1 is an open V made of two lines; every other case is filled and
        ' outlined.
        If estilo = 1 And trazo = 1 Then
            gr.DrawLine(pb, P(0), P(2))
            gr.DrawLine(pb, P(0), P(7))
        Else
            gr.FillPolygon(br, P)
            gr.DrawPolygon(pb, P)
        End If
        pb.Dispose()
        br.Dispose()
    End Sub

    Public Sub AmpliaPunto(ByRef p As Point, ByVal factor As Single)
        'amplia un punto un factor dado
        p.X = p.X * factor
        p.Y = p.Y * factor
    End Sub

    Public Sub DesplazaPunto(ByRef p As Point, ByVal dx As Single, ByVal dy As Single)
        'traslada un punto
        p.X = p.X + dx
        p.Y = p.Y + dy
    End Sub

    Public Sub GiraPunto(ByRef p As Point, ByVal angulo As Single)
        'gira un punto un angulo (no grados)
        Dim radio, angrad, distX, distY As Single
        Dim centroX, centroY As Single
        centroX = 0 : centroY = 0

        distX = p.X - centroX
        distY = p.Y - centroY
        radio = Math.Sqrt(distX ^ 2 + distY ^ 2)
        ' The origin is kept at angle 0 because Atan(0/0) would give NaN.
        If distY = distX And distY = 0 And distX = 0 Then
            angrad = 0
        Else
            angrad = Math.Atan(distY / distX)
        End If
        If distY >= 0 And distX >= 0 Then angrad = Math.Abs(angrad)
        If distY >= 0 And distX < 0 Then angrad = Math.PI - Math.Abs(angrad)
        If distY < 0 And distX < 0 Then angrad = Math.PI + Math.Abs(angrad)
        If distY < 0 And distX >= 0 Then angrad = Math.PI * 2 - Math.Abs(angrad)

        angrad += angulo
        ' Point holds integers, so each rotated coordinate is rounded to a whole pixel, and
        ' rounding from scaling and rotating adds up on small heads.
        p.X = centroX + radio * Math.Cos(angrad)
        p.Y = centroY + radio * Math.Sin(angrad)
    End Sub
    ''' <summary>
    ''' Durante el evento mousemove, si estamos creando arcos con el ratón, dibuja el arco sobre el gráfico (efecto visual).
    ''' </summary>
    Public Sub DibujaArcoArrastrar(ByVal Gr As Graphics)
        'pinta el arco cuando se está dibujando con el ratón al crearlo
        Dim X1, X2, Y1, Y2, L As Single
        Dim vy, vx As Single
        Dim pb As Pen

        X1 = IniSelX * Grafico.Zoom
        Y1 = IniSelY * Grafico.Zoom
        X2 = FinSelX * Grafico.Zoom
        Y2 = FinSelY * Grafico.Zoom

        L = Math.Sqrt((X2 - X1) ^ 2 + (Y2 - Y1) ^ 2)
        ' This floor on L avoids division by zero when the press point and the current point
        ' coincide; vx and vy then come out as zero.
        If L = 0 Then
            L = 0.0000001
        End If
        ' (vx, vy) is the drag direction scaled to 4 × Zoom pixels, and the dotted line stops that
        ' far short of the tip. Example: from (0,0) to (30,40) at zoom 1, L = 50, vx = 2.4, vy =
        ' 3.2, so the line ends at (27.6, 36.8).
        vx = (X2 - X1) / L * 4 * Grafico.Zoom
        vy = (Y2 - Y1) / L * 4 * Grafico.Zoom

        pb = New Pen(ColArcoSel, 4 * Grafico.Zoom)
        pb.DashStyle = Drawing2D.DashStyle.Dot
        Gr.DrawLine(pb, X1, Y1, X2 - vx, Y2 - vy)
        pb.Dispose()
        ' Any exception from the head is discarded so the dotted line and the rest of the redraw
        ' survive, for instance with zero vx and vy.
        Try
            DibujaPuntaFlecha(Gr, X2, Y2, vx, vy, 4, ColArcoSel, Grafico.EstiloFlechaArco)
        Catch

        End Try

    End Sub


End Class
