' Arranges and builds the graph held in the form's shared Nodos and Arcos arrays.
' OrdenaenForceDirect and OrdenaenForceDirect2 run iterative force simulations: each pass adds up
' node repulsion and arc spring forces, then moves every node's X and Y in place. OrdenaenTablero
' instead places nodes directly on a square grid. RellenaMatricesArcos_seguninterpreta_Matriz
' turns one text cell of Matriz into the min, max and cost matrices, and Matrices_Grafo reads
' those matrices to rebuild Nodos and Arcos, so cells must be parsed before the graph is built.
' The layouts expect Nodos to hold TotalNodos entries and every arc endpoint to be a valid node
' index.
Imports Dijkstra
Imports BellmanFord
Imports Kruskal
Imports Prim
Imports FordFulkerson
Imports FloydWarshall

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves every node in place over at most 1000 passes. Each pass sums pairwise repulsion,
    ''' border, centroid, spring and arc-crossing forces into gx/gy. It then steps each node along
    ''' its force direction and clamps it inside the canvas. It stops early only when the energy
    ''' measure hits its floor.
    ''' </summary>
    Public Sub OrdenaenForceDirect()
        ' Holds the previous pass's force total, so changeEnergy_1 is the change from one pass to
        ' the next; starting at 0 makes the first change equal the whole first total.
        Dim rpt As Single = 0
        ' Never changed in this method, so the border forces, the far-edge clamping and
        ' FormatoAjustar(True, False) are the branches that run.
        Dim centrarX As Boolean = True
        Dim xc As Single
        Dim yc As Single
        ' Per-node force accumulators, zeroed at the start of every pass before any force is
        ' added.
        Dim gx(TotalNodos - 1), gy(TotalNodos - 1) As Single
        Dim Nd1, Nd2, Nd3, Nd4 As Long
        Dim B As Single
        Dim B1 As Single
        Dim Reves As Long
        Dim Cont As Long
        Dim maxIterar As Single = 1000

        'para vigilar la tensión de los muelles, es decir, si se va convergiendo o no en las iteraciones
        Dim rle As Single
        Dim rRepulsion As Single

        Dim dx, dy, d As Single
        ' Worked example: RadioNodo 10 gives c11 = 50, the spring rest length measured between
        ' circle edges, and Ead = 35, the distance below which the near-field repulsion formula is
        ' used.
        Dim c11 As Single = Grafico.RadioNodo * 5
        Dim c2 As Single = 4
        Dim c3 As Single = 3
        Dim c4 As Single = 1.1
        Dim rx, ry, r As Single
        Dim Ead As Single = c11 * 0.7
        Dim iteraciones As Long
        Dim rFactor As Single = 0
        Dim changeEnergy_1 As Double
        Dim energy As Double = 0
        Dim li_max As Single
        For iteraciones = 1 To maxIterar
            Cont = Cont + 1
            xc = 0
            yc = 0
            rRepulsion = 0
            For Nd1 = 0 To TotalNodos - 1
                gx(Nd1) = 0
                gy(Nd1) = 0
            Next
            For Nd1 = 0 To TotalNodos - 1
                For Nd2 = 0 To TotalNodos - 1 'todos a todos
                    'los dos últimos solo si se quiere centrar el gráfico automáticamente
                    xc = xc + Nodos(Nd2).X
                    yc = yc + Nodos(Nd2).Y

                    If Nd1 <> Nd2 Then 'fuerza de repulsion solo para nodos diferentes
                        ' dx points from Nd1 to Nd2, so adding r to Nd2 and subtracting it from
                        ' Nd1 pushes them apart; every unordered pair is visited twice, as (a,b)
                        ' and (b,a), doubling the push.
                        dx = Nodos(Nd2).X - Nodos(Nd1).X
                        dy = Nodos(Nd2).Y - Nodos(Nd1).Y
                        d = Math.Sqrt((dx ^ 2 + dy ^ 2))
                        ' Coincident nodes get d = 0.1 to avoid division by zero, but dx and dy
                        ' are then zero, so the pair exerts no repulsion on each other.
                        If d = 0 Then d = 0.1

                        ' Near field: c2*dx/d^4 has magnitude c2/d^3 along the pair direction. Far
                        ' field: c2*dx/d^2 has magnitude c2/d.
                        If d < Ead Then
                            r = c2 * dx / d ^ 4
                            ' Overlapping circles (distance below the sum of radii) multiply the
                            ' force by TotalNodos^4, e.g. 625 for 5 nodes.
                            If d < Nodos(Nd2).Radio + Nodos(Nd1).Radio Then
                                r = r * TotalNodos ^ 4
                            End If
                            gx(Nd2) = gx(Nd2) + r
                            gx(Nd1) = gx(Nd1) - r

                            r = c2 * dy / d ^ 4
                            If d < Nodos(Nd2).Radio + Nodos(Nd1).Radio Then
                                r = r * TotalNodos ^ 4
                            End If
                            gy(Nd2) = gy(Nd2) + r
                            gy(Nd1) = gy(Nd1) - r
                            ' Adds the scalar c2/d^4 rather than the force magnitude; this value
                            ' only feeds rFactor at the end of the pass.
                            rRepulsion = rRepulsion + c2 / d ^ 4
                        Else
                            r = c2 * dx / d ^ 2
                            gx(Nd2) = gx(Nd2) + r
                            gx(Nd1) = gx(Nd1) - r

                            r = c2 * dy / d ^ 2
                            gy(Nd2) = gy(Nd2) + r
                            gy(Nd1) = gy(Nd1) - r
                            rRepulsion = rRepulsion + c2 / d ^ 2
                        End If

                    End If
                    'fuerza de repulsion sobre los bordes
                    If centrarX = True Then
                        ' Distance to the left edge x = 0. r = c2/d^2 is always positive, so it
                        ' pushes toward +x. Because this sits inside the Nd2 loop, each node
                        ' receives it TotalNodos times per pass.
                        dx = Nodos(Nd2).X
                        d = Math.Sqrt(dx ^ 2)
                        If d = 0 Then d = 0.1
                        r = c2 / d ^ 2
                        gx(Nd2) = gx(Nd2) + r
                        rRepulsion = rRepulsion + c2 / d ^ 2
                        dy = Nodos(Nd2).Y
                        d = Math.Sqrt(dy ^ 2)
                        If d = 0 Then d = 0.1
                        r = c2 / d ^ 2
                        gy(Nd2) = gy(Nd2) + r
                        rRepulsion = rRepulsion + c2 / d ^ 2


                        'x
                        dx = Nodos(Nd2).X - Grafico.TapizX
                        d = Math.Sqrt(dx ^ 2)
                        If d = 0 Then d = 0.1
                        r = c2 / d ^ 2
                        gx(Nd2) = gx(Nd2) - r
                        rRepulsion = rRepulsion + c2 / d ^ 2
                        'y
                        dy = Nodos(Nd2).Y - Grafico.TapizY
                        d = Math.Sqrt(dy ^ 2)
                        If d = 0 Then d = 0.1
                        r = c2 / d ^ 2
                        gy(Nd2) = gy(Nd2) - r
                        rRepulsion = rRepulsion + c2 / d ^ 2
                    End If
                Next
            Next

            ' Example: with 3 nodes, 9 values were summed, and dividing by 9 gives the mean
            ' position.
            xc = xc / (TotalNodos * TotalNodos) 'centro del gráfico
            yc = yc / (TotalNodos * TotalNodos) 'centro del gráfico

            For Nd1 = 0 To TotalNodos - 1
                ' Adds c3*dx/d^2, of magnitude c3/d, along the direction from the centroid to the
                ' node, so it pushes each node away from the centroid, most strongly when close to
                ' it.
                dx = Nodos(Nd1).X - xc
                dy = Nodos(Nd1).Y - yc
                d = Math.Sqrt(dx ^ 2 + dy ^ 2)
                If d = 0 Then d = 0.1
                r = c3 * dx / d ^ 2
                gx(Nd1) = gx(Nd1) + r
                r = c3 * dy / d ^ 2
                gy(Nd1) = gy(Nd1) + r
            Next
            ' Reset each pass; it sums the absolute spring stretch and is raised by 20% for each
            ' crossing found.
            rle = 0
            'fuerza de atracción (muelle)
            For Nd3 = 0 To TotalArcos - 1
                If Arcos(Nd3).Nd1 <> Arcos(Nd3).Nd2 Then 'si son iguales no hace falta
                    dx = Nodos(Arcos(Nd3).Nd2).X - Nodos(Arcos(Nd3).Nd1).X
                    dy = Nodos(Arcos(Nd3).Nd2).Y - Nodos(Arcos(Nd3).Nd1).Y
                    d = Math.Sqrt(dx ^ 2 + dy ^ 2)
                    If d = 0 Then d = 0.1

                    ' When ExisteArcoReves reports true, the same node pair also has a spring from
                    ' the opposite arc, so each of the two contributes half strength.
                    If ExisteArcoReves(Arcos(Nd3).Nd1, Arcos(Nd3).Nd2) Then
                        Reves = 1
                    Else
                        Reves = 0
                    End If
                    ' ry is the gap between circle edges, and rx is that gap minus the rest length
                    ' c11. Example: radii 10, d = 100, c11 = 50 gives ry = 80, rx = 30 and r =
                    ' 1.1*0.6 = 0.66 times the unit direction.
                    ry = d - Nodos(Arcos(Nd3).Nd1).Radio - Nodos(Arcos(Nd3).Nd2).Radio
                    rx = ry - c11 'c11 siempre la longitud de muelle más corto
                    rle = rle + Math.Abs(rx)
                    r = c4 * (dx / d) * (rx) / c11
                    If Reves > 0 Then r = r / 2
                    ' dx points from Nd1 to Nd2, so adding r to Nd1 and subtracting it from Nd2
                    ' draws them together when rx > 0 and apart when rx < 0.
                    gx(Arcos(Nd3).Nd1) = gx(Arcos(Nd3).Nd1) + r
                    gx(Arcos(Nd3).Nd2) = gx(Arcos(Nd3).Nd2) - r
                    r = c4 * (dy / d) * (rx) / c11
                    If Reves > 0 Then r = r / 2
                    gy(Arcos(Nd3).Nd1) = gy(Arcos(Nd3).Nd1) + r
                    gy(Arcos(Nd3).Nd2) = gy(Arcos(Nd3).Nd2) - r

                    'para que las líneas no se corten: modificamos las líneas,
                    'aunque haya que alargarlas un poco
                    '  Pendiente 1   dy / dx    Pendiente2  dy / dx
                    ' Eq1  Y=Y1+(X-X1)  *  dy / dx
                    ' Eq2  Y=Y3+(X-X3)  *  dy / dx
                    Dim existe As Boolean = False
                    Dim X1, X2, X3, X4 As Single
                    Dim Y1, Y2, Y3, Y4 As Single

                    ' Checks arc Nd3 against every arc Nd4 for a crossing; existe marks the pairs
                    ' to skip.
                    For Nd4 = 0 To TotalArcos - 1
                        If Arcos(Nd3).Nd1 = Arcos(Nd4).Nd1 Then
                            existe = True
                        End If
                        If Arcos(Nd3).Nd1 = Arcos(Nd4).Nd2 Then
                            existe = True
                        End If
                        If Arcos(Nd3).Nd2 = Arcos(Nd4).Nd1 Then
                            existe = True
                        End If
                        If Arcos(Nd3).Nd2 = Arcos(Nd4).Nd2 Then
                            existe = True
                        End If
                        If Arcos(Nd4).Nd2 = Arcos(Nd4).Nd1 Then
                            existe = True
                        End If 'anula los bucles

                        If existe = False Then

                            X1 = Nodos(Arcos(Nd3).Nd1).X
                            X2 = Nodos(Arcos(Nd3).Nd2).X
                            X3 = Nodos(Arcos(Nd4).Nd1).X
                            X4 = Nodos(Arcos(Nd4).Nd2).X
                            Y1 = Nodos(Arcos(Nd3).Nd1).Y
                            Y2 = Nodos(Arcos(Nd3).Nd2).Y
                            Y3 = Nodos(Arcos(Nd4).Nd1).Y
                            Y4 = Nodos(Arcos(Nd4).Nd2).Y


                            ' dx,dy and rx,ry are reused here as the direction vectors of the two
                            ' segments, after their spring values have already been applied.
                            dx = X2 - X1
                            dy = Y2 - Y1
                            rx = X4 - X3
                            ry = Y4 - Y3


                            ' A zero cross product means parallel segments, which are skipped.
                            If (dx * ry - dy * rx) <> 0 Then

                                'calculamos los parámetros de la intersección de ambas
                                B = ((X3 - X1) * ry - (Y3 - Y1) * rx) / (dx * ry - dy * rx)
                                B1 = ((X3 - X1) * dy - (Y3 - Y1) * dx) / (dx * ry - dy * rx)

                                ' Both values in [0,1] means the segments themselves intersect.
                                ' Example: (0,0)-(10,10) against (0,10)-(10,0) gives B = B1 = 0.5.
                                If (B >= 0 And B <= 1) AndAlso (B1 >= 0 And B1 <= 1) Then

                                    ' The same r goes to both X and Y of each arc, with opposite
                                    ' signs at its two ends, and the second arc's r carries a 0.5
                                    ' offset. Each crossing pair is handled twice, once from each
                                    ' arc.
                                    rle = rle * 1.2
                                    r = c2 * dx / -dy
                                    gx(Arcos(Nd3).Nd1) = gx(Arcos(Nd3).Nd1) + r
                                    gx(Arcos(Nd3).Nd2) = gx(Arcos(Nd3).Nd2) - r
                                    gy(Arcos(Nd3).Nd1) = gy(Arcos(Nd3).Nd1) + r
                                    gy(Arcos(Nd3).Nd2) = gy(Arcos(Nd3).Nd2) - r
                                    r = c2 * rx / ry + 0.5
                                    gx(Arcos(Nd4).Nd1) = gx(Arcos(Nd4).Nd1) + r
                                    gx(Arcos(Nd4).Nd2) = gx(Arcos(Nd4).Nd2) - r
                                    gy(Arcos(Nd4).Nd1) = gy(Arcos(Nd4).Nd1) + r
                                    gy(Arcos(Nd4).Nd2) = gy(Arcos(Nd4).Nd2) - r

                                End If
                            End If
                        End If
                        ' Cleared so that the next Nd4 starts unflagged.
                        existe = False

                    Next

                End If
            Next

            ' The total of spring stretch and repulsion; its change from the previous pass drives
            ' the step damping below.
            rFactor = Math.Abs(rle) + Math.Abs(rRepulsion)
            li_max = rFactor
            changeEnergy_1 = li_max - rpt 'incremento de la energía

            ' para el valor de la energía relativa
            energy = energy + changeEnergy_1
            If energy <= 0 Then energy = 0.000000000000001

            rpt = li_max

            'Esquema de Euler Explícito para el calculo de las velocidades
            For Nd1 = 0 To TotalNodos - 1

                ' Dividing by r gives a unit force direction, so the base step is 1. The friction
                ' term scales it by 1 + |change/energy|*Radio. Example: Radio 10, change 5, energy
                ' 100 gives a step of 1.5. A zero force gives no move.
                r = Math.Sqrt(gx(Nd1) ^ 2 + gy(Nd1) ^ 2)
                If r = 0 Then r = 0.1
                'Se introduce un termino de rozamiento para las velocidades que depende de
                'la variación de la energía relativa
                'supuestamente para evitar oscilaciones
                rx = gx(Nd1) / r + gx(Nd1) / r * (Math.Abs((changeEnergy_1 + 0.000000000000001) / energy)) * Nodos(Nd1).Radio
                ry = gy(Nd1) / r + gy(Nd1) / r * (Math.Abs((changeEnergy_1 + 0.000000000000001) / energy)) * Nodos(Nd1).Radio


                Nodos(Nd1).X = Nodos(Nd1).X + rx
                Nodos(Nd1).Y = Nodos(Nd1).Y + ry

                ' A node whose circle touches or crosses the left or top edge is put 2*Radio from
                ' that edge; the right and bottom edges are checked only when centrarX is set.
                If Nodos(Nd1).X - Nodos(Nd1).Radio <= 0 Then
                    Nodos(Nd1).X = Nodos(Nd1).Radio * 2
                End If
                If Nodos(Nd1).Y - Nodos(Nd1).Radio <= 0 Then
                    Nodos(Nd1).Y = Nodos(Nd1).Radio * 2
                End If
                If centrarX = True Then
                    If Nodos(Nd1).X + Nodos(Nd1).Radio >= Grafico.TapizX Then
                        Nodos(Nd1).X = Grafico.TapizX - Nodos(Nd1).Radio * 2
                    End If
                    If Nodos(Nd1).Y + Nodos(Nd1).Radio >= Grafico.TapizY Then
                        Nodos(Nd1).Y = Grafico.TapizY - Nodos(Nd1).Radio * 2
                    End If
                End If
            Next

            ' Every 50 passes FormatoAjustar is called, with its first argument following
            ' centrarX.
            If Cont >= 50 Then
                Cont = 0
                'repintar
                If centrarX = True Then
                    FormatoAjustar(True, False)
                Else
                    FormatoAjustar(False, False)
                End If
            End If
            'parar cuando la energía no varíe

            If energy = 0.000000000000001 Then

                Exit For

            End If

        Next

    End Sub

    ''' <summary>
    ''' Second layout: a fixed 100001 passes (i from 0 to 100000) with no early exit. Each pass sums
    ''' repulsion and spring forces, then moves every node by a damped, capped step.
    ''' </summary>
    Public Sub OrdenaenForceDirect2()
        'algoritmo de la página http://code.google.com/p/arbor/
        Dim i As Long
        Dim d2, d, de As Single
        Dim reves As Boolean = False
        Dim deltax, deltay, fx, fy, z As Single
        Dim ax, af As Long
        Dim SELF_UPDATE_SPEED As Single = 10 'EL TIEMPO EN QUE SE PRODUCE EL CAMBIO, A menor tiempo, mayor velocidad
        Dim repulsion As Single = 2 'cuanto más alto es el valor, mayor es la repulsión
        Dim damping As Single = 100
        Dim max_speed As Single = 5
        Dim Nd1, Nd2 As Long
        Dim maxIterar As Long = 100000
        Dim forcex(TotalNodos - 1), forcey(TotalNodos - 1) As Single
        Dim iterador As Long = 0

        For i = 0 To maxIterar
            iterador = iterador + 1
            ' Cleared each pass so that forces never carry over from one pass to the next.
            Array.Clear(forcex, 0, forcex.Length)
            Array.Clear(forcey, 0, forcey.Length)
            'calculate nodes repulsion force
            For Nd1 = 0 To TotalNodos - 1 'todos a todos
                For Nd2 = 0 To TotalNodos - 1 'todos a todos
                    If Nd1 <> Nd2 Then
                        deltax = Nodos(Nd2).X - Nodos(Nd1).X    'the vector result of {node1.pos - node2.pos}
                        deltay = Nodos(Nd2).Y - Nodos(Nd1).Y    'not normalized, the actual distance in space.

                        d2 = deltax * deltax + deltay * deltay
                        ' A zero distance becomes 1, but deltax and deltay are zero, so coincident
                        ' nodes do not repel each other.
                        d = Math.Sqrt(d2)   'distance between node1 and node2 ... if 0, then make it an arbitrary small number
                        If d = 0 Then d = 1
                        'repulsion force                    'direction    'distance
                        z = repulsion
                        ' Magnitude repulsion/d along the pair direction, with Nd1 pushed away
                        ' from Nd2; each pair is visited twice, doubling it.
                        forcex(Nd1) = forcex(Nd1) - z * deltax / d ^ 2
                        forcey(Nd1) = forcey(Nd1) - z * deltay / d ^ 2
                        forcex(Nd2) = forcex(Nd2) + z * deltax / d ^ 2
                        forcey(Nd2) = forcey(Nd2) + z * deltay / d ^ 2
                    End If
                Next
            Next
            'calculate nodes spring Force
            For Nd1 = 0 To TotalArcos - 1
                ax = Arcos(Nd1).Nd1
                af = Arcos(Nd1).Nd2

                If ax <> af Then
                    If ExisteArcoReves(ax, af) = True Then
                        reves = True
                    Else
                        reves = False
                    End If
                    deltax = Nodos(af).X - Nodos(ax).X '   the vector result of {node1.pos - node2.pos}
                    deltay = Nodos(af).Y - Nodos(ax).Y '   not normalized, the actual distance in space.

                    d2 = deltax * deltax + deltay * deltay
                    d = Math.Sqrt(d2) '   distance between node1 and node2 ... if 0, then make it an arbitrary small number
                    If d = 0 Then d = 1

                    'spring force
                    de = (d2 - repulsion) / repulsion ' spring force proportional to (square of distance - repulsion)

                    If reves = True Then de = de / 2

                    ' A positive de moves ax toward af and af toward ax along the unit direction.
                    forcex(ax) = forcex(ax) + de * deltax / d '   add the force vector to node1 (and reverse it one for node2)
                    forcey(ax) = forcey(ax) + de * deltay / d
                    forcex(af) = forcex(af) - de * deltax / d
                    forcey(af) = forcey(af) - de * deltay / d

                End If
            Next
            'update nodes position
            For Nd1 = 0 To TotalNodos - 1
                ' Multiplying by 100 amplifies the force, then each axis is capped at ±5. Example:
                ' a force of 0.01 moves 1 unit, and 0.2 would be 20, capped to 5. Positions are
                ' not clamped to the canvas here.
                fx = damping * forcex(Nd1)
                fy = damping * forcey(Nd1)
                If (fx > max_speed) Then fx = max_speed Else fx = fx
                If (fy > max_speed) Then fy = max_speed Else fy = fy
                If (fx < -(max_speed)) Then fx = -(max_speed) Else fx = fx
                If (fy < -(max_speed)) Then fy = -(max_speed) Else fy = fy
                Nodos(Nd1).X = Nodos(Nd1).X + fx
                Nodos(Nd1).Y = Nodos(Nd1).Y + fy

            Next

        Next

    End Sub

    ''' <summary>
    ''' Places nodes column by column on a distribucion × distribucion grid, each node at the centre
    ''' of its cell.
    ''' </summary>
    Public Sub OrdenaenTablero()

        Dim distribucion As Long
        Dim espacioX As Single
        Dim espacioY As Single
        Dim contador As Long
        Dim columnas As Long

        ' Example: 10 nodes give Int(3.16 + 1) = 4, and 9 nodes also give 4, so a perfect square
        ' still gets an extra row and column.
        distribucion = Int(Math.Sqrt(TotalNodos) + 1) 'en cual vamos, en columnas
        espacioX = Grafico.TapizX / distribucion
        espacioY = Grafico.TapizY / distribucion

        For contador = 0 To TotalNodos - 1
            ' columnas is the column index and contador - columnas*distribucion the row index.
            ' Example: distribucion 4, contador 5 gives column 1, row 1, at (1.5*espacioX,
            ' 1.5*espacioY).
            columnas = Int(contador / distribucion)

            Nodos(contador).X = espacioX / 2 + espacioX * columnas
            Nodos(contador).Y = espacioY / 2 + (contador - columnas * distribucion) * espacioY

        Next

    End Sub

    ''' <summary>
    ''' Splits the text of cell (x,y) at up to two ';' into three fields and stores them as numbers
    ''' in MatrizMinArco, MatrizMaxArco and MatrizCostArco. Fields fill the attributes whose Grafico
    ''' flags are on, in min, max, cost order, and -999999999999999999 marks an absent value.
    ''' </summary>
    Public Sub RellenaMatricesArcos_seguninterpreta_Matriz(ByVal x As Long, ByVal y As Long)
        Dim Min As Single
        Dim Max As Single
        Dim Coste As Single
        Dim Linea As String
        Dim caracter1, caracter2 As String
        Dim pos, pos1 As Integer

        If Trim(Matriz(x, y)).Length > 0 Then
            ' pos is the 1-based index of the first ';'; pos1 is the index of the second ';'
            ' counted within the text after the first.
            pos = InStr(Matriz(x, y), ";", CompareMethod.Text)
            If pos > 0 And pos <= Matriz(x, y).Length Then
                pos1 = InStr(Strings.Right(Matriz(x, y), Matriz(x, y).Length - pos), ";", CompareMethod.Text)
            End If
            caracter1 = ""
            caracter2 = ""
            Linea = ""
            ' Worked example "2;5;7": pos = 2, pos1 = 2 gives caracter1 "2", caracter2 Mid(s,3,1)
            ' = "5" and Linea the last character "7"; any further ';' text stays in Linea.
            If pos > 1 Then
                caracter1 = Strings.Left(Matriz(x, y), pos - 1)
                If pos1 > 0 Then
                    caracter2 = (Mid(Matriz(x, y), pos + 1, pos1 - 1))
                    Linea = Strings.Right(Matriz(x, y), Matriz(x, y).Length - pos - pos1)
                Else
                    caracter2 = Strings.Right(Matriz(x, y), Matriz(x, y).Length - pos)
                    Linea = ""
                End If
            Else
                ' A leading ';', as in ";5;7", leaves caracter1 empty and gives caracter2
                ' Mid(s,2,1) = "5".
                If pos = 1 Then
                    caracter1 = ""
                    If pos1 > 0 Then
                        caracter2 = (Mid(Matriz(x, y), pos + 1, pos1 - pos))
                        Linea = Strings.Right(Matriz(x, y), Matriz(x, y).Length - pos - pos1)
                    Else
                        caracter2 = Strings.Right(Matriz(x, y), Matriz(x, y).Length - pos)
                        Linea = ""
                    End If
                Else
                    ' With no ';', the whole text becomes the first field.
                    caracter1 = (Matriz(x, y))
                End If
            End If
            caracter1 = RTrim(LTrim(caracter1))
            caracter2 = RTrim(LTrim(caracter2))
            Linea = RTrim(LTrim(Linea))
            ' Empty fields become the absent-marker text so CSng yields the marker; a field that
            ' is not numeric makes CSng throw.
            If caracter1 = "" Then
                caracter1 = "-999999999999999999"
            End If
            If caracter2 = "" Then
                caracter2 = "-999999999999999999"
            End If
            If Linea = "" Then
                Linea = "-999999999999999999"
            End If
            ' Example: with max and cost on and min off, the first field is Max and the second
            ' Coste, and a third is ignored. With no flag on, no branch runs and Min, Max and
            ' Coste keep their default 0.
            If Grafico.minArco = True And Grafico.maxArco = True And Grafico.costArco = True Then
                Min = CSng(caracter1)
                Max = CSng(caracter2)
                Coste = CSng(Linea)
            End If
            If Grafico.minArco = True And Grafico.maxArco = True And Grafico.costArco = False Then
                Min = CSng(caracter1)
                Max = CSng(caracter2)
                Coste = -999999999999999999.0F
            End If
            If Grafico.minArco = True And Grafico.maxArco = False And Grafico.costArco = True Then
                Min = CSng(caracter1)
                Max = -999999999999999999.0F
                Coste = CSng(caracter2)
            End If
            If Grafico.minArco = False And Grafico.maxArco = True And Grafico.costArco = True Then
                Min = -999999999999999999.0F
                Max = CSng(caracter1)
                Coste = CSng(caracter2)
            End If
            If Grafico.minArco = False And Grafico.maxArco = True And Grafico.costArco = False Then
                Min = -999999999999999999.0F
                Max = CSng(caracter1)
                Coste = -999999999999999999.0F
            End If
            If Grafico.minArco = False And Grafico.maxArco = False And Grafico.costArco = True Then
                Min = -999999999999999999.0F
                Max = -999999999999999999.0F
                Coste = CSng(caracter1)
            End If
            If Grafico.minArco = True And Grafico.maxArco = False And Grafico.costArco = False Then
                Min = CSng(caracter1)
                Max = -999999999999999999.0F
                Coste = -999999999999999999.0F
            End If
            If Min <> -999999999999999999.0F Then
                MatrizMinArco(x, y) = Min
            Else
                MatrizMinArco(x, y) = -999999999999999999.0F
            End If
            If Max <> -999999999999999999.0F Then
                MatrizMaxArco(x, y) = Max
            Else
                MatrizMaxArco(x, y) = -999999999999999999.0F
            End If
            If Coste <> -999999999999999999.0F Then
                MatrizCostArco(x, y) = Coste
            Else
                MatrizCostArco(x, y) = -999999999999999999.0F
            End If
        End If
        ' For a blank cell, only the matrices whose flag is on receive the absent marker; the
        ' others keep their previous value.
        If Trim(Matriz(x, y)).Length = 0 Then
            If Grafico.minArco = True Then
                MatrizMinArco(x, y) = -999999999999999999.0F
            End If
            If Grafico.maxArco = True Then
                MatrizMaxArco(x, y) = -999999999999999999.0F
            End If
            If Grafico.costArco = True Then
                MatrizCostArco(x, y) = -999999999999999999.0F
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds Nodos and Arcos from the matrices filled cell by cell; the progress bar runs 0 to
    ''' 10 for nodes and 10 to 100 for arcs.
    ''' </summary>
    Public Sub Matrices_Grafo()

        TotalNodos = NodosMatriz
        ' ReDim Preserve keeps the coordinates of existing nodes; only a coordinate equal to 0 is
        ' given a random value within the canvas.
        ReDim Preserve Nodos(TotalNodos - 1)

        pgbstatus.Visible = True
        pgbstatus.Value = 0

        Dim i As Long
        Dim j As Long
        For i = 0 To TotalNodos - 1
            Nodos(i).Texto = Cabecera1(i)
            Nodos(i).Valor = MatrizCostNodo(i)
            If Nodos(i).X = 0 Then Nodos(i).X = Grafico.TapizX * Rnd()
            If Nodos(i).Y = 0 Then Nodos(i).Y = Grafico.TapizY * Rnd()
            Nodos(i).Z = 0
            Nodos(i).Radio = Grafico.RadioNodo
            Nodos(i).Grosor = Grafico.TrazoNodo
            Nodos(i).Col = Grafico.ColNodo

            ' i/TotalNodos*10 runs from 0 to just under 10.
            pgbstatus.Value = (i / TotalNodos * 10)
        Next i

        TotalArcos = 0
        ' With TotalArcos 0 this is ReDim Preserve Arcos(-1), an empty array, so arcs are rebuilt
        ' from nothing and grow by one element each.
        ReDim Preserve Arcos(TotalArcos - 1)

        For i = 0 To NodosMatriz - 1
            For j = 0 To NodosMatriz - 1
                ' Cell (i,j) becomes an arc from node j to node i when any enabled attribute holds
                ' a value other than the absent marker.
                If (MatrizMinArco(i, j) <> -999999999999999999.0F And Grafico.minArco = True) Or (MatrizMaxArco(i, j) <> -999999999999999999.0F And Grafico.maxArco = True) Or (MatrizCostArco(i, j) <> -999999999999999999.0F And Grafico.costArco = True) Then
                    TotalArcos = TotalArcos + 1
                    ReDim Preserve Arcos(TotalArcos - 1)
                    ' Absent attributes are not copied, leaving that field of the new element at
                    ' its default.
                    If MatrizMinArco(i, j) <> -999999999999999999.0F Then Arcos(TotalArcos - 1).Min = MatrizMinArco(i, j)
                    If MatrizMaxArco(i, j) <> -999999999999999999.0F Then Arcos(TotalArcos - 1).Max = MatrizMaxArco(i, j)
                    If MatrizCostArco(i, j) <> -999999999999999999.0F Then Arcos(TotalArcos - 1).Coste = MatrizCostArco(i, j)
                    Arcos(TotalArcos - 1).Nd1 = j
                    Arcos(TotalArcos - 1).Nd2 = i
                    Arcos(TotalArcos - 1).B = False
                    Arcos(TotalArcos - 1).Texto = ""
                    Arcos(TotalArcos - 1).Col = Grafico.ColArco
                    Arcos(TotalArcos - 1).Grosor = Grafico.TrazoArco
                    Arcos(TotalArcos - 1).EstiloFlechaArco = Grafico.EstiloFlechaArco
                End If
                ' Example: NodosMatriz 4, i = 2 gives 10 + 0.5*90 = 55.
                pgbstatus.Value = 10 + ((i * NodosMatriz) / (NodosMatriz * NodosMatriz) * 90)
            Next j
        Next i

        pgbstatus.Visible = False

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Info As String
        Dim RevInfo As String
        Dim DerInfo As String
        Dim frm As New frmSplash
        Info = FileVersionInfo.GetVersionInfo( _
              System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart
        Info = Info & "." & FileVersionInfo.GetVersionInfo( _
              System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart
        Info = Info & "." & FileVersionInfo.GetVersionInfo( _
              System.Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart

        RevInfo = FileVersionInfo.GetVersionInfo( _
            System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName
        DerInfo = FileVersionInfo.GetVersionInfo( _
            System.Reflection.Assembly.GetExecutingAssembly.Location).LegalCopyright

        Me.Text = RevInfo & " - v. " & Info & "  " & DerInfo

        frm.Visible = True

        Call OpcionesporDefecto()

        Call Posiciona_BHs()


    End Sub


End Class
