' Renders a graph onto a Graphics surface: nodes as filled circles or squares with text and value,
' arcs as straight lines or self-loop Bézier curves with arrowheads and labels, plus a dashed grid
' and a rubber-band selection rectangle. Positions in Nodos and Arcos are stored unzoomed, and
' each drawing routine multiplies them by Grafico.Zoom just before drawing. DibujaArco uses
' PuntoConectorCirculo to end each line on the target node's outer border and DibujaTextoArco to
' place labels. It also sets the B flag on pairs of opposite arcs, which decides where their
' labels go. The drawing routines create their own pens, brushes and fonts and dispose them before
' returning.
Imports Dijkstra
Imports BellmanFord
Imports Kruskal
Imports Prim
Imports FordFulkerson
Imports FloydWarshall
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "PROPIEDADES GRAFO"

    '--De trabajo--

    'Inicio selección
    'Fin selección

#End Region

#Region "CONSTANTES"
#End Region

    Private f As Boolean

#Region "COLECCIONES"
#End Region

#Region "VARIABLES"
    'Nodos y arcos seleccionados
#End Region


#Region "FUNCIONES DIBUJO"
    ''' <summary>
    ''' Draws arc i. Self-loops become a Bézier curve with a label and arrowhead near the node.
    ''' Other arcs become a line from the source centre to the target's border, with a label and
    ''' arrowhead. Each step sits in its own empty Try/Catch, so an exception skips only that step
    ''' and the rest still draw.
    ''' </summary>
    Public Sub DibujaArco(ByVal gr As Graphics, ByVal i As Integer)
        'Realiza el dibujo de un arco sobre el mapa del grafo
        Dim ArcosSim As Long
        Dim radio As Single
        Dim DimX As Single
        Dim DimY As Single
        Dim Nd1x As Single
        Dim Nd1y As Single
        Dim Nd2x As Single
        Dim Nd2y As Single
        Dim dist As Single
        Dim CtX As Single
        Dim CtY As Single
        Dim FX As Single
        Dim FY As Single
        Dim Hemis As Long
        Dim PtoCon As Point
        Dim MiPen As Pen
        ' Selection is tested against ArcoSel here, while the label background in DibujaTextoArco
        ' tests Arcos(i).Sel instead.
        If ArcoSel = i Then
            MiPen = New Pen(Color.Gold, Arcos(i).Grosor * Grafico.Zoom)
        Else
            MiPen = New Pen(Arcos(i).Col, Arcos(i).Grosor * Grafico.Zoom)
        End If

        If Arcos(i).Nd1 = Arcos(i).Nd2 Then
            'Es un bucle
            Try

                radio = Nodos(Arcos(i).Nd1).Radio * Grafico.Zoom
                DimX = Nodos(Arcos(i).Nd1).X * Grafico.Zoom
                DimY = Nodos(Arcos(i).Nd1).Y * Grafico.Zoom
                ' The curve leaves the node's left edge, swings below and to the right through the
                ' two control points, and returns to the centre. With r = 10 the controls are
                ' (X-30, Y+30) and (X+50, Y+46).
                gr.DrawBezier(MiPen, DimX - radio, DimY, DimX - radio * 3, DimY + radio * 3, DimX + radio * 5, DimY + radio * 4.6, DimX, DimY)


            Catch
            End Try
            Try
                ' The loop label sits two radii below the node centre, inside the curve's swing.
                DibujaTextoArco(gr, DimX, DimY + radio * 2, i)
            Catch
            End Try
            Try

                ' Trace with r = 10: the helper point is (X+30, Y+30) and dist is about 42.4. The
                ' tip lands at (X+7, Y+7). The direction becomes a fixed-length (-1,-1) vector, so
                ' the head points back up-left toward the node.
                Nd2y = DimY + radio * 3
                Nd2x = DimX + radio * 3
                dist = CSng(Math.Sqrt((Nd2x - DimX) ^ 2 + (Nd2y - DimY) ^ 2))
                If dist = 0 Then dist = 0.0000001
                DimX = (-1 * (Nd2x - DimX) / dist * Nodos(Arcos(i).Nd2).Radio * Grafico.Zoom)
                DimY = (-1 * (Nd2y - DimY) / dist * Nodos(Arcos(i).Nd2).Radio * Grafico.Zoom)
                FX = Nd2x - radio * 2.3
                FY = Nd2y - radio * 2.3
                DimX = DimX / Nodos(Arcos(i).Nd2).Radio * 10
                DimY = DimY / Nodos(Arcos(i).Nd2).Radio * 10
                If ArcoSel = i Then
                    DibujaPuntaFlecha(gr, FX, FY, DimX, DimY, CInt(Arcos(i).Grosor), Color.Gold, Arcos(i).EstiloFlechaArco)

                Else
                    DibujaPuntaFlecha(gr, FX, FY, DimX, DimY, CInt(Arcos(i).Grosor), Arcos(i).Col, Arcos(i).EstiloFlechaArco)
                End If

            Catch
            End Try
        Else
            'Ordinario si existe arco en sentido contrario el trazo no llega al final
            ' habrá doble flecha

            'Halla arco simétrico
            Hemis = 0
            ' Hemis only records whether an opposite arc exists. BuscaArcoSimetrico returns -1
            ' when there is no partner.
            If ExisteArcoReves(Arcos(i).Nd1, Arcos(i).Nd2) Then Hemis = 1
            ArcosSim = -1
            ArcosSim = BuscaArcoSimetrico(i)

            ' Of a symmetric pair, only the lower index gets B = True, and it clears its partner's
            ' flag. When the higher index is drawn, its flag is left as the lower one set it.
            If ArcosSim <> -1 Then
                If ArcosSim > i Then
                    Arcos(i).B = True
                    Arcos(ArcosSim).B = False
                End If

            Else
                Arcos(i).B = False
            End If

            ' radio is the sideways offset of the line. It is 0 when there is no opposite arc, or
            ' when a partner exists and BArco is set, in which case both arcs overlap. Otherwise
            ' it is half the smaller node radius, so the two opposite arcs run side by side.
            If Hemis = 0 Or ((Not ArcosSim = -1) And Grafico.BArco) Then
                radio = 0
            Else
                If Nodos(Arcos(i).Nd1).Radio < Nodos(Arcos(i).Nd2).Radio Then
                    radio = Nodos(Arcos(i).Nd1).Radio * 0.5
                Else
                    radio = Nodos(Arcos(i).Nd2).Radio * 0.5
                End If
            End If
            Try

                'Halla punto 1
                DimX = Nodos(Arcos(i).Nd1).X
                DimY = Nodos(Arcos(i).Nd1).Y

                'Halla punto 2
                FX = Nodos(Arcos(i).Nd2).X
                FY = Nodos(Arcos(i).Nd2).Y

                ' The radius passed includes half the border width, so the line ends on the outer
                ' edge of the target's outline and stays shifted by the same offset.
                PtoCon = PuntoConectorCirculo(Nodos(Arcos(i).Nd2).Radio + Nodos(Arcos(i).Nd2).Grosor / 2, FX, FY, DimX, DimY, radio)

                Nd2x = PtoCon.X * Grafico.Zoom
                Nd2y = PtoCon.Y * Grafico.Zoom


                'Halla perpendicular para cortar flecha
                dist = CSng(Math.Sqrt((FX - DimX) ^ 2 + (FY - DimY) ^ 2)) 'Distancia entre extremos arco
                If dist = 0 Then dist = 0.0000001
                ' CtX and CtY form the unit direction rotated a quarter turn and scaled by the
                ' offset. Adding them to the source centre moves the start to the same side that
                ' PuntoConectorCirculo moves the end, so the line stays parallel to the centre
                ' line.
                CtX = ((FX - DimX) / dist * radio * Grafico.Zoom)
                CtY = -1 * (FY - DimY) / dist * radio * Grafico.Zoom
                Nd1x = (DimX * Grafico.Zoom + CtY)
                Nd1y = (DimY * Grafico.Zoom + CtX)
                ' With an arrowhead style, both ends are pulled in along the arc by
                ' (Grosor-1)*Zoom, so a thick pen does not poke past the arrow tip.
                If Arcos(i).EstiloFlechaArco > 0 Then
                    gr.DrawLine(MiPen, Nd2x - (FX - DimX) / dist * (Arcos(i).Grosor - 1) * Grafico.Zoom, Nd2y - (FY - DimY) / dist * (Arcos(i).Grosor - 1) * Grafico.Zoom, Nd1x + (FX - DimX) / dist * (Arcos(i).Grosor - 1) * Grafico.Zoom, Nd1y + (FY - DimY) / dist * (Arcos(i).Grosor - 1) * Grafico.Zoom)
                Else
                    gr.DrawLine(MiPen, Nd2x, Nd2y, Nd1x, Nd1y)

                End If

            Catch
            End Try
            'Costo arco

            Try

                ' Labels go 40% of the way from the target toward the source. For a flagged arc in
                ' BArco mode they go at 60%, so the coincident pair's labels do not overlap.
                If Arcos(i).B And Grafico.BArco Then
                    DibujaTextoArco(gr, Nd2x + 0.6 * (Nd1x - Nd2x), Nd2y + 0.6 * (Nd1y - Nd2y), i)
                Else
                    DibujaTextoArco(gr, Nd2x + 0.4 * (Nd1x - Nd2x), Nd2y + 0.4 * (Nd1y - Nd2y), i)

                End If

            Catch
            End Try
            ' The connector point is recomputed because the earlier block may have failed before
            ' setting Nd2x and Nd2y.
            Try
                'Recorta segment punta flecha
                PtoCon = PuntoConectorCirculo(Nodos(Arcos(i).Nd2).Radio + Nodos(Arcos(i).Nd2).Grosor / 2, FX, FY, DimX, DimY, radio)

                Nd2x = PtoCon.X * Grafico.Zoom
                Nd2y = PtoCon.Y * Grafico.Zoom

                'Dibuja punta de la flecha
                If ArcoSel = i Then
                    ' The direction passed is the raw, unnormalised centre-to-centre vector from
                    ' source to target.
                    DibujaPuntaFlecha(gr, Nd2x, Nd2y, FX - DimX, FY - DimY, CInt(Arcos(i).Grosor), Color.Gold, Arcos(i).EstiloFlechaArco)
                Else
                    DibujaPuntaFlecha(gr, Nd2x, Nd2y, FX - DimX, FY - DimY, CInt(Arcos(i).Grosor), Arcos(i).Col, Arcos(i).EstiloFlechaArco)
                End If
            Catch
            End Try
        End If
        MiPen.Dispose()
    End Sub
    ''' <summary>
    ''' Finds the point on a circle of radius R centred at (x1,y1) on the side facing (x2,y2),
    ''' shifted sideways by d from the centre line. Example: R = 5, d = 3, centre (0,0), toward
    ''' (10,0): u = (1,0), h = 4, and the result is (4,-3). Coordinates are rounded by CInt, and d
    ''' must not exceed R.
    ''' </summary>
    Public Function PuntoConectorCirculo(ByVal R As Single, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, _
                ByVal d As Single) As Point
        ' Función que halla el punto sobre una circunferencia con coordenadas reales X,Y
        ' de centro (x1,y1) para que la recta del punto y el centro
        ' dista del centro "d" unidades

        Dim DimX As Single  ' Componentes vector DIRECTOR
        Dim DimY As Single
        Dim dist As Single
        Dim h As Single
        Dim pt As Point
        Dim PtR As Point

        ' Halla vector director entre puntos
        DimX = (x2 - x1)
        DimY = (y2 - y1)

        ' Halla módulo
        dist = CSng(Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2))
        If dist = 0 Then dist = 0.0000001 'para que no sea cero
        ' Vector director unitario
        DimX = DimX / dist
        DimY = DimY / dist
        'Distancia al punto de intersección
        h = CSng(Math.Sqrt(R ^ 2 - d ^ 2))
        'Punto de intersección de la recta con la circunferencia
        pt.X = CInt(x1 + h * DimX + DimY * d)
        pt.Y = CInt(y1 + h * DimY + DimX * d * -1)
        PtR = pt

        Return PtR
    End Function
    ''' <summary>
    ''' parte 1 outlines the drag rectangle with a dashed grid-coloured pen, and parte 2 fills it.
    ''' Both draw only while ModoSelMultiple is on.
    ''' </summary>
    Public Sub DibujaRecuadroSeleccion(ByVal gr As Graphics, ByVal parte As Integer)
        'Dibuja un rectángulo de selección
        Dim MiPen As New Pen(Grafico.ColorRejilla, 1)
        Dim Minx As Single
        Dim Maxx As Single
        Dim Miny As Single
        Dim Maxy As Single
        Dim R1 As Rectangle
        Dim mibrocha As SolidBrush
        MiPen.DashStyle = Drawing2D.DashStyle.Dash

        If parte = 1 Then
            If ModoSelMultiple Then
                'Normaliza puntos inicio fin
                Minx = Math.Min(IniSelX, FinSelX) * Grafico.Zoom
                Maxx = Math.Max(IniSelX, FinSelX) * Grafico.Zoom
                Miny = Math.Min(IniSelY, FinSelY) * Grafico.Zoom
                Maxy = Math.Max(IniSelY, FinSelY) * Grafico.Zoom
                gr.DrawRectangle(MiPen, Minx, Miny, Maxx - Minx, Maxy - Miny)
            End If
        End If

        If parte = 2 Then
            If ModoSelMultiple Then
                'Normaliza puntos inicio fin
                Minx = Math.Min(IniSelX, FinSelX) * Grafico.Zoom
                Maxx = Math.Max(IniSelX, FinSelX) * Grafico.Zoom
                Miny = Math.Min(IniSelY, FinSelY) * Grafico.Zoom
                Maxy = Math.Max(IniSelY, FinSelY) * Grafico.Zoom


                ' The fill is inset by one pixel so it stays inside the dashed outline.
                R1 = New Rectangle(Minx + 1, Miny + 1, Maxx - Minx - 1, Maxy - Miny - 1)
                mibrocha = New SolidBrush(ColNodoSel)
                ' The final fill is translucent yellow at alpha 100, whatever colour the brush
                ' started with.
                mibrocha.Color = Color.FromArgb(100, 255, 255, 0)
                gr.FillRectangle(mibrocha, R1)
                mibrocha.Dispose()
            End If
        End If

        MiPen.Dispose()
    End Sub
    Public Sub DibujaRejilla(ByVal gr As Graphics)
        'Dibuja la rejilla
        Dim Pena As New Pen(Grafico.ColorRejilla, 1)
        Pena.DashStyle = Drawing2D.DashStyle.Dash
        If Grafico.MostrarRejilla = True Then
            Dim i, j As Single

            ' Lines are spaced Rejilla*Zoom pixels apart, for example every 30 px when Rejilla is
            ' 20 and Zoom is 1.5. The horizontal lines are drawn inside the column loop, so each
            ' is drawn once per vertical line.
            For i = 0 To PictureBox1.Width Step Grafico.Rejilla * Grafico.Zoom
                gr.DrawLine(Pena, i, 0, i, PictureBox1.Height)

                For j = 0 To PictureBox1.Height Step Grafico.Rejilla * Grafico.Zoom
                    gr.DrawLine(Pena, 0, j, PictureBox1.Width, j)

                Next
            Next
        End If
        Pena.Dispose()
    End Sub
    ''' <summary>
    ''' Drawing order matters: fill first, then divider and text, then the outline last, so the
    ''' border stays on top of the fill.
    ''' </summary>
    Public Sub DibujaNodo(ByVal gr As Graphics, ByVal i As Integer)

        'Dibuja nodo del grafo
        Dim Fuen As Font
        Dim R1 As Rectangle
        Dim mibrocha As SolidBrush
        Dim DimX As Single
        Dim DimY As Single
        Dim radio As Single
        Dim MiPen As Pen
        Dim espacio As Integer
        Dim s As String
        Dim tam As SizeF

        Fuen = New Font(Grafico.Fuente.Name, Grafico.Fuente.Size * Grafico.Zoom, _
               Grafico.Fuente.Style, GraphicsUnit.Pixel)


        DimX = Nodos(i).X * Grafico.Zoom
        DimY = Nodos(i).Y * Grafico.Zoom
        radio = Nodos(i).Radio * Grafico.Zoom

        MiPen = New Pen(Color.Black, Nodos(i).Grosor * Grafico.Zoom)
        R1 = New Rectangle(DimX - radio, DimY - radio, radio * 2, radio * 2)
        'Busca colores
        If Nodos(i).Sel Then
            mibrocha = New SolidBrush(ColNodoSel)
        Else
            ' Select Case takes the first match, so if Nd1S equals Nd2S the node gets ColNd1S. A
            ' node's Sel flag outranks both.
            Select Case i
                Case Nd1S
                    mibrocha = New SolidBrush(ColNd1S)
                Case Nd2S
                    mibrocha = New SolidBrush(ColNd2S)
                Case Else
                    mibrocha = New SolidBrush(Nodos(i).Col)
            End Select
        End If

        ' With both text and value shown, the text is raised and the value lowered by half a
        ' radius, with a line between them. With r = 20 they centre at Y-10 and Y+10.
        If Grafico.textoNodo And Grafico.costNodo Then
            espacio = 1
        Else
            espacio = 0
        End If

        ' Only styles 0 (circle) and 1 (square) draw a shape. Any other value draws just the text.
        If Nodos(i).EstiloNodo = 0 Then
            gr.FillEllipse(mibrocha, R1)
        End If
        If Nodos(i).EstiloNodo = 1 Then
            gr.FillRectangle(mibrocha, R1)
        End If
        'Si se requieren rayita en medio
        If Grafico.textoNodo And Grafico.costNodo Then
            gr.DrawLine(MiPen, DimX - radio, DimY, DimX + radio, DimY)
        End If

        'Texto
        If Grafico.textoNodo Then
            s = Nodos(i).Texto
            tam = gr.MeasureString(s, Fuen)
            gr.DrawString(s, Fuen, Brushes.Black, DimX - tam.Width / 2, DimY - tam.Height / 2 - radio / 2 * espacio)
        End If
        'Dibuja valor

        If Grafico.costNodo Then
            s = Nodos(i).Valor.ToString
            tam = gr.MeasureString(s, Fuen)
            gr.DrawString(s, Fuen, Brushes.Black, DimX - tam.Width / 2, DimY - tam.Height / 2 + radio / 2 * espacio)
        End If

        If Nodos(i).EstiloNodo = 0 Then
            gr.DrawEllipse(MiPen, R1)
        End If
        If Nodos(i).EstiloNodo = 1 Then
            gr.DrawRectangle(MiPen, R1)
        End If

        Fuen.Dispose()
        MiPen.Dispose()
        mibrocha.Dispose()
    End Sub
    ''' <summary>
    ''' Draws arc i's label centred on (x,y). The label box is filled with ColArcoSel when the arc
    ''' is selected, or with the background colour otherwise, which hides the arc line beneath the
    ''' text.
    ''' </summary>
    Public Sub DibujaTextoArco(ByVal gr As Graphics, ByVal x As Single, ByVal y As Single, _
        ByVal i As Integer)
        'Dibuja un texto (etiqueta) de un arco del grafo

        Dim R1 As Rectangle
        Dim MiTexto As String
        Dim MiBrush As SolidBrush
        Dim MiGuif As SizeF
        Dim Fuen As Font

        ' The font is rebuilt in pixel units at the zoomed size, so the measured box matches the
        ' drawn text.
        MiTexto = ComponeEtiquetaArco(i)
        Fuen = New Font(Grafico.Fuente.Name, Grafico.Fuente.Size * Grafico.Zoom, _
               Grafico.Fuente.Style, GraphicsUnit.Pixel)

        MiGuif = gr.MeasureString(MiTexto, Fuen)
        'Calcula rectangulo etiqueta
        R1 = New Rectangle(x - MiGuif.Width / 2, y - MiGuif.Height / 2, MiGuif.Width, MiGuif.Height)
        'Dibuja rectangulo
        If Arcos(i).Sel Then
            MiBrush = New SolidBrush(ColArcoSel)
            gr.FillRectangle(MiBrush, R1)
        Else
            MiBrush = New SolidBrush(Grafico.ColorTapiz)
            gr.FillRectangle(MiBrush, R1)
        End If
        gr.DrawString(MiTexto, Fuen, Brushes.Black, x - MiGuif.Width / 2, y - MiGuif.Height / 2)
        MiBrush.Dispose()
        Fuen.Dispose()


    End Sub
#End Region



End Class
