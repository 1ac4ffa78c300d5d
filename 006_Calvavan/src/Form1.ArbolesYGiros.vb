' Reacts when the shortest-path and spanning-tree components finish by recoloring the arcs they
' chose, and provides the graph layouts and geometric moves used on the drawing. Each finish
' handler follows the same order: snapshot the graph into the previous copy, reset every arc to
' black, highlight the arcs named by the returned 0/1 matrix, redraw, snapshot into the solution
' copy, then show the result box. OrdenaenArbol, OrdenaenArbol2 and OrdenaRadial share one walk:
' pick a root, assign breadth-first levels along arc direction, rank nodes within each level, then
' place them by level and rank. GiraGrafo and ContraeGrafo move only selected nodes around a
' chosen center, then save an undo step and redraw.
Imports System.Drawing.Drawing2D
Imports BellmanFord, Kruskal, Prim, FordFulkerson, FloydWarshall, Dijkstra


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Funciones de apoyo"


    ''' <summary>
    ''' Marks the Bellman-Ford result with the path color and width. Cell (i, j) of the matrix equal
    ''' to 1 selects the arc whose Nd1 is i and Nd2 is j.
    ''' </summary>
    Private Sub BellmanFord1_Fin(ByVal TextoRespuesta As String, ByVal MatrizArcosMinimos As System.Array) Handles BellmanFord1.Fin
        txtResultadosAlgoritmo = ""
        txtResultadosAlgoritmo = TextoRespuesta
        AlgoritmoMILP = False
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        ' Taken before any recoloring, so the previous copy keeps the colors the graph had before
        ' this result.
        CopiaGrafoPrevio()

        'Coloreamos el dibujo de los arcos iniciales con el color de los arcos.
        For n = 0 To TotalArcos - 1
            Arcos(n).Col = Color.Black
            Arcos(n).Grosor = Grafico.TrazoArco
        Next
        ' Kruskal and Prim set this flag True; only this handler sets it False.
        Grafico.BArco = False

        ' Both dimensions are walked to their upper bounds, so matrix row and column indexes are
        ' used directly as node indexes.
        For i = 0 To UBound(MatrizArcosMinimos, 1)
            For j = 0 To UBound(MatrizArcosMinimos, 2)
                If MatrizArcosMinimos(i, j) = 1 Then
                    For n = 0 To TotalArcos - 1
                        If Arcos(n).Nd1 = i And Arcos(n).Nd2 = j Then
                            Arcos(n).Col = CFGColorCaminos
                            Arcos(n).Grosor = CFGTrazoCaminos
                            ' Only the first arc from i to j in array order is highlighted, so a
                            ' second parallel arc between the same nodes stays black.
                            Exit For
                        End If
                    Next

                End If
            Next
        Next

        DibujaGrafo()
        ModoGrafico()

        ' Taken after coloring and drawing, so the solution copy holds the highlighted state.
        CopiaGrafoSolucion()
        MuestraCajaSolucion()
    End Sub

    ''' <summary>
    ''' Resizes NodosSol and ArcosSol to the current counts and assigns each element from Nodos and
    ''' Arcos. With zero nodes or arcs the ReDim bound is -1, which gives an empty array.
    ''' </summary>
    Public Sub CopiaGrafoSolucion()
        ReDim NodosSol(TotalNodos - 1)
        ReDim ArcosSol(TotalArcos - 1)

        Dim i As Long
        Dim j As Long

        For i = 0 To TotalNodos - 1
            NodosSol(i) = Nodos(i)
        Next

        For j = 0 To TotalArcos - 1
            ArcosSol(j) = Arcos(j)
        Next

    End Sub

    ''' <summary>
    ''' Same as CopiaGrafoSolucion but fills NodosPrev and ArcosPrev. The finish handlers call it
    ''' before changing any arc color.
    ''' </summary>
    Public Sub CopiaGrafoPrevio()
        ReDim NodosPrev(TotalNodos - 1)
        ReDim ArcosPrev(TotalArcos - 1)

        Dim i As Long
        Dim j As Long

        For i = 0 To TotalNodos - 1
            NodosPrev(i) = Nodos(i)
        Next

        For j = 0 To TotalArcos - 1
            ArcosPrev(j) = Arcos(j)
        Next

    End Sub


    ''' <summary>
    ''' Shows the error text from the Kruskal component in a warning box; the graph is left
    ''' unchanged.
    ''' </summary>
    Private Sub Kruskal1_Fallo(ByVal TextoError As String) Handles Kruskal1.Fallo
        MsgBox(TextoError, MsgBoxStyle.Exclamation, "Error en el proceso Kruskal")
    End Sub

    ''' <summary>
    ''' Marks the Kruskal spanning tree. It follows the same steps as the Bellman-Ford handler but
    ''' uses the tree color and width.
    ''' </summary>
    Private Sub Kruskal1_Fin(ByVal TextoRespuesta As String, ByVal MatrizArcosMinimos As System.Array) Handles Kruskal1.Fin
        txtResultadosAlgoritmo = ""
        txtResultadosAlgoritmo = TextoRespuesta
        AlgoritmoMILP = False
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim sim As Integer
        CopiaGrafoPrevio()

        'Coloreamos el dibujo de los arcos iniciales con el color de los arcos.
        For n = 0 To TotalArcos - 1
            Arcos(n).Col = Color.Black
            Arcos(n).Grosor = Grafico.TrazoArco
        Next
        Grafico.BArco = True

        For i = 0 To UBound(MatrizArcosMinimos, 1)
            For j = 0 To UBound(MatrizArcosMinimos, 2)
                If MatrizArcosMinimos(i, j) = 1 Then
                    For n = 0 To TotalArcos - 1
                        If Arcos(n).Nd1 = i And Arcos(n).Nd2 = j Then
                            Arcos(n).Col = CFGColorArboles
                            Arcos(n).Grosor = CFGTrazoArboles
                            ' A negative result means there is no arc in the opposite direction.
                            ' Otherwise the reverse arc is colored too, so an undirected edge
                            ' stored as two arcs shows up as one tree edge.
                            sim = BuscaArcoSimetrico(n)
                            If sim >= 0 Then
                                Arcos(sim).Col = CFGColorArboles
                                Arcos(sim).Grosor = CFGTrazoArboles
                            End If
                            Exit For
                        End If
                    Next
                End If
            Next
        Next

        DibujaGrafo()
        ModoGrafico()
        CopiaGrafoSolucion()
        MuestraCajaSolucion()

    End Sub

    ''' <summary>
    ''' Lays nodes out as a layered tree. With horizontal set, levels become columns and ranks
    ''' become rows; otherwise levels are rows and ranks are columns.
    ''' </summary>
    Public Sub OrdenaenArbol(ByVal horizontal As Boolean)
        ' Fewer than three nodes or no arcs leaves every node where it is.
        If TotalNodos < 3 Or TotalArcos < 1 Then
            Exit Sub
        End If
        Dim i As Long
        Dim j As Long
        Dim ni As Long
        Dim g() As Double
        Dim f() As Integer
        Dim k As Long
        Dim np As Long
        Dim delX As Single
        Dim delY As Single
        Dim hijo As Integer
        Dim v() As Boolean
        Dim sn As Boolean
        Dim nd1 As Integer
        Dim nd2 As Integer
        Dim ncol As Integer
        Dim u As Long

        Dim ab(TotalNodos - 1) As Long ' almacena arcos
        Dim pc() As Long ' almacena profundidad
        Dim ns As Long ' suma profundidad
        Dim h As Long ' nodos con grados positivos
        Dim m As Double


        ReDim v(TotalNodos - 1)
        ReDim f(TotalNodos - 1)

        ReDim pc(TotalNodos - 1)

        ' ab holds in-degree minus out-degree: an arc's source loses 1 and its target gains 1. For
        ' arcs 0→1 and 0→2, node 0 gets -2 and nodes 1 and 2 get +1 each.
        For i = 0 To TotalArcos - 1
            nd1 = Arcos(i).Nd1
            nd2 = Arcos(i).Nd2
            ab(nd1) -= 1
            ab(nd2) += 1
        Next

        'nodos con grados positivos
        h = 0
        ' h counts the distinct nodes touched by at least one arc. The level loop stops once that
        ' many nodes have been expanded.
        For i = 0 To TotalArcos - 1
            nd1 = Arcos(i).Nd1
            nd2 = Arcos(i).Nd2
            If v(nd1) = False Then
                v(nd1) = True
                h += 1
            End If
            If v(nd2) = False Then
                v(nd2) = True
                h += 1
            End If
        Next


        'busca arbol
        For i = 0 To TotalNodos - 1
            v(i) = False
        Next


        ' menor 'grado'

        m = 999999999999999999
        ncol = -1
        sn = False

        ' Every v is False at this point, so this scans all nodes. The strict < keeps the lowest
        ' index among nodes sharing the smallest balance, so a pure source such as node 0 above
        ' (balance -2) is preferred.
        For i = 0 To TotalNodos - 1
            If v(i) = False Then
                If ab(i) < m Then
                    ncol = i
                    m = ab(i)
                End If
            End If
        Next

        ReDim g(TotalNodos - 1)

        'coloca en 0 los 'cero grado'
        k = 0

        ' Every pass writes the same node ncol, so only that node becomes the root, at level 0
        ' with key 1, however many nodes share the minimum.
        For i = 0 To TotalNodos - 1
            If ab(i) = m Then
                f(ncol) = k
                v(ncol) = True
                g(ncol) = 1
            End If
        Next


        'coloca en 'niveles 1 al N' los nodos que no tienen
        'ninguna vertice para llegar a ellos
        ni = 0

        ' Breadth-first expansion along arc direction only, from Nd1 to Nd2. A node is claimed by
        ' the first parent reached on the level above, so each node gets one level even when the
        ' graph has cycles.
        While ni < h
            sn = False
            np = 0
            For j = 0 To TotalNodos - 1
                ' Nodes never reached keep f = 0 from the ReDim but stay unvisited, so they are
                ' never expanded.
                If f(j) = k And v(j) = True Then
                    ncol = j
                    ni += 1
                    For i = 0 To TotalArcos - 1
                        If Arcos(i).Nd1 = ncol And Not v(Arcos(i).Nd2) Then
                            f(Arcos(i).Nd2) = k + 1
                            v(Arcos(i).Nd2) = True
                            ' Each child's key is its parent's key times 10 plus a counter that
                            ' runs across the whole level, so sorting keys on the next level keeps
                            ' children grouped in their parents' order. For example, root 1 has
                            ' children 10 and 11, and a child of 11 found third on the next level
                            ' gets 112. The key grows tenfold per level, so it is a Double: past
                            ' about 15 levels the counter no longer changes it, and ties keep node
                            ' order.
                            g(Arcos(i).Nd2) = g(Arcos(i).Nd1) * 10 + np
                            np += 1
                            sn = True
                        End If
                    Next
                End If
            Next
            ' A level that produced no new children ends the walk even if ni has not reached h,
            ' for example when some nodes cannot be reached from the root.
            If Not sn Then
                Exit While
            End If
            k += 1
        End While

        'cuenta cantidad de vértices por nivel de profundidad
        For j = 0 To TotalNodos - 1
            ' Unreached nodes still count at level 0 because their f is still 0.
            pc(f(j)) += 1
        Next

        'calcular ancho del árbol y grado de profundidad
        ns = 0

        ' After this loop, ns is the number of non-empty levels and k is the deepest one. v is
        ' cleared again for the ranking pass.
        For i = 0 To TotalNodos - 1
            If pc(i) > 0 Then
                k = i
                ns += 1
            End If
            v(i) = False
        Next


        ' Replaces each node's key with its rank 0, 1, 2, … inside its level, taking the smallest
        ' key first. For example, keys 10 and 11 on level 1 become ranks 0 and 1. On level 0,
        ' unreached nodes have key 0, so they rank ahead of the root, whose key is 1.
        For i = 0 To TotalNodos - 1
            u = 0
            ni = 0
            While ni < pc(i)
                m = 999999999999999999
                ncol = -1
                sn = False
                For j = 0 To TotalNodos - 1
                    If f(j) = i AndAlso Not v(j) Then
                        ' The ncol = -1 test makes sure the first candidate is always taken,
                        ' whatever its key. The strict < keeps the lower node index when keys tie.
                        If g(j) < m OrElse ncol = -1 Then
                            ncol = j
                            m = g(j)
                            sn = True
                        End If
                    End If
                Next
                If sn Then
                    v(ncol) = True
                    g(ncol) = u
                    u += 1
                    ni += 1
                End If
            End While
        Next

        Dim anchoArbol As Single
        Dim profundidadArbol As Single


        ' np counts only non-empty levels, so np - 1 is the compact position of the level. Each
        ' node sits in the middle of its level band and of its rank slot.
        np = 0
        For i = 0 To k Step 1
            If pc(i) > 0 Then
                np += 1
                If horizontal Then
                    profundidadArbol = Grafico.TapizY / pc(i)
                    anchoArbol = Grafico.TapizX / ns
                Else
                    profundidadArbol = Grafico.TapizY / ns
                    anchoArbol = Grafico.TapizX / pc(i)
                End If

                For j = 0 To TotalNodos - 1
                    If f(j) = i Then
                        If horizontal Then
                            ' For example, with TapizX = 800 and ns = 4, each column is 200 wide,
                            ' so a node on the third non-empty level gets X = 100 + 200 * 2 = 500.
                            Nodos(j).X = anchoArbol / 2 + anchoArbol * (np - 1)
                            Nodos(j).Y = profundidadArbol / 2 + profundidadArbol * g(j)
                        Else
                            Nodos(j).X = anchoArbol / 2 + anchoArbol * g(j)
                            Nodos(j).Y = profundidadArbol / 2 + profundidadArbol * (np - 1)
                        End If
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds the same level and rank layout as OrdenaenArbol, then moves each parent's X to the
    ''' average X of its children, working from the bottom level up.
    ''' </summary>
    Public Sub OrdenaenArbol2(ByVal horizontal As Boolean)
        If TotalNodos < 3 Or TotalArcos < 1 Then
            Exit Sub
        End If
        Dim i As Long
        Dim j As Long
        Dim ni As Long
        Dim g() As Double
        Dim f() As Integer
        Dim k As Long
        Dim np As Integer
        Dim delX As Single
        Dim delY As Single
        Dim hijo As Integer
        Dim v() As Boolean
        Dim sn As Boolean
        Dim nd1 As Integer
        Dim nd2 As Integer
        Dim ncol As Integer
        Dim u As Long

        Dim ab(TotalNodos - 1) As Long ' almacena arcos
        Dim pc() As Long ' almacena profundidad
        Dim np2 As Single ' suma profundidad
        Dim h As Long ' nodos con grados positivos
        Dim m As Double


        ReDim v(TotalNodos - 1)
        ReDim f(TotalNodos - 1)

        ReDim pc(TotalNodos - 1)


        For i = 0 To TotalArcos - 1
            nd1 = Arcos(i).Nd1
            nd2 = Arcos(i).Nd2
            ab(nd1) -= 1
            ab(nd2) += 1
        Next

        'nodos con grados positivos
        h = 0
        For i = 0 To TotalArcos - 1
            nd1 = Arcos(i).Nd1
            nd2 = Arcos(i).Nd2
            If v(nd1) = False Then
                v(nd1) = True
                h += 1
            End If
            If v(nd2) = False Then
                v(nd2) = True
                h += 1
            End If
        Next

        'busca arbol
        For i = 0 To TotalNodos - 1
            v(i) = False
        Next


        ' menor 'grado'
        m = 999999999999999999
        ncol = -1
        sn = False

        For i = 0 To TotalNodos - 1
            If v(i) = False Then
                If ab(i) < m Then
                    ncol = i
                    m = ab(i)
                End If
            End If
        Next

        ReDim g(TotalNodos - 1)

        'coloca en 0 los 'cero grado'
        k = 0

        For i = 0 To TotalNodos - 1
            If ab(i) = m Then
                f(ncol) = k
                v(ncol) = True
                g(ncol) = 1
            End If
        Next


        'coloca en 'niveles 1 al N' los nodos que no tienen ninguna vertice para llegar a ellos
        ni = 0

        While ni < h
            sn = False
            np = 0
            For j = 0 To TotalNodos - 1
                If f(j) = k And v(j) = True Then
                    ncol = j
                    ni += 1
                    For i = 0 To TotalArcos - 1
                        If Arcos(i).Nd1 = ncol And Not v(Arcos(i).Nd2) Then
                            f(Arcos(i).Nd2) = k + 1
                            v(Arcos(i).Nd2) = True
                            g(Arcos(i).Nd2) = g(Arcos(i).Nd1) * 10 + np
                            np += 1
                            sn = True
                        End If
                    Next
                End If
            Next
            If Not sn Then
                Exit While
            End If
            k += 1
        End While

        'cuenta cantidad de vértices por nivel de profundidad
        For j = 0 To TotalNodos - 1
            pc(f(j)) += 1
        Next

        'calcular ancho del árbol y grado de profundidad
        np2 = 0

        For i = 0 To TotalNodos - 1
            If pc(i) > 0 Then
                k = i
                np2 += 1
            End If
            v(i) = False
        Next


        For i = 0 To TotalNodos - 1
            u = 0
            ni = 0
            While ni < pc(i)
                m = 999999999999999999
                ncol = -1
                sn = False
                For j = 0 To TotalNodos - 1
                    If f(j) = i AndAlso Not v(j) Then
                        If g(j) < m OrElse ncol = -1 Then
                            ncol = j
                            m = g(j)
                            sn = True
                        End If
                    End If
                Next
                If sn Then
                    v(ncol) = True
                    g(ncol) = u
                    u += 1
                    ni += 1
                End If
            End While
        Next

        Dim anchoArbol As Single
        Dim profundidadArbol As Single

        np = 0
        For i = 0 To k Step 1
            If pc(i) > 0 Then
                np += 1
                If horizontal Then
                    profundidadArbol = Grafico.TapizY / pc(i)
                    anchoArbol = Grafico.TapizX / np2
                Else
                    profundidadArbol = Grafico.TapizY / np2
                    anchoArbol = Grafico.TapizX / pc(i)
                End If
                For j = 0 To TotalNodos - 1
                    If f(j) = i Then
                        If horizontal Then
                            Nodos(j).X = anchoArbol / 2 + anchoArbol * (np - 1)
                            Nodos(j).Y = profundidadArbol / 2 + profundidadArbol * g(j)
                        Else
                            Nodos(j).X = anchoArbol / 2 + anchoArbol * g(j)
                            Nodos(j).Y = profundidadArbol / 2 + profundidadArbol * (np - 1)
                        End If
                    End If
                Next
            End If
        Next

        'ordena verticalmente los padres centrado con respecto a los hijos
        For i = 0 To TotalNodos - 1
            ' Nodes on the deepest level k are fixed first; they anchor the averaging for the
            ' levels above.
            v(i) = False
            If f(i) = k Then
                v(i) = True
            End If
        Next

        np = 0
        ' At step i, parents on level i - 1 are placed from their children on level i. Those
        ' children were placed and marked at step i + 1, so each average already uses centered
        ' children. At i = 0 the code looks for level -1, which matches no node.
        For i = k To 0 Step -1
            If pc(i) > 0 Then
                np += 1
                For j = 0 To TotalNodos - 1
                    If f(j) = i - 1 And v(j) = False Then
                        delX = 0
                        np2 = 0
                        For hijo = 0 To TotalArcos - 1
                            ' Only marked children on a deeper level count. This skips arcs that
                            ' point back up the tree or across the same level.
                            If Arcos(hijo).Nd1 = j And v(Arcos(hijo).Nd2) AndAlso f(Arcos(hijo).Nd2) > f(Arcos(hijo).Nd1) Then
                                delX += Nodos(Arcos(hijo).Nd2).X
                                np2 += 1

                            End If
                        Next
                        ' A parent with no qualifying children keeps the X it got from its rank
                        ' slot. It is still marked, so it can anchor the level above.
                        If np2 > 0 Then
                            Nodos(j).X = delX / np2
                        End If
                        v(j) = True
                    End If
                Next
            End If
        Next
        ' After the final positions are computed, FormatoAjustar(True, False) is called.
        FormatoAjustar(True, False)
    End Sub

    ''' <summary>
    ''' Uses the same level and rank computation but places levels on arcs of growing radius. Rank
    ''' along the level sets the angle within a quarter turn (0 to π/2), measured from the origin.
    ''' </summary>
    Public Sub OrdenaRadial()
        If TotalNodos < 3 Or TotalArcos < 1 Then
            Exit Sub
        End If
        Dim i As Long
        Dim j As Long
        Dim ni As Long
        Dim g() As Double
        Dim f() As Integer
        Dim k As Long
        Dim np As Integer
        Dim v() As Boolean
        Dim sn As Boolean
        Dim nd1 As Integer
        Dim nd2 As Integer
        Dim ncol As Integer
        Dim u As Long
        Dim rx As Single

        Dim ab(TotalNodos - 1) As Long ' almacena arcos
        Dim pc() As Long ' almacena profundidad
        Dim np2 As Single ' suma profundidad
        Dim h As Long ' nodos con grados positivos
        Dim m As Double

        ReDim v(TotalNodos - 1)
        ReDim f(TotalNodos - 1)

        ReDim pc(TotalNodos - 1)

        For i = 0 To TotalArcos - 1
            nd1 = Arcos(i).Nd1
            nd2 = Arcos(i).Nd2
            ab(nd1) -= 1
            ab(nd2) += 1
        Next

        'nodos con grados positivos
        h = 0
        For i = 0 To TotalArcos - 1
            nd1 = Arcos(i).Nd1
            nd2 = Arcos(i).Nd2
            If v(nd1) = False Then
                v(nd1) = True
                h += 1
            End If
            If v(nd2) = False Then
                v(nd2) = True
                h += 1
            End If
        Next

        'busca arbol
        For i = 0 To TotalNodos - 1
            v(i) = False
        Next

        ' menor 'grado'
        m = 999999999999999999
        ncol = -1
        sn = False

        For i = 0 To TotalNodos - 1
            If v(i) = False Then
                If ab(i) < m Then
                    ncol = i
                    m = ab(i)
                End If
            End If
        Next

        ReDim g(TotalNodos - 1)

        'coloca en 0 los 'cero grado'
        k = 0

        For i = 0 To TotalNodos - 1
            If ab(i) = m Then
                f(ncol) = k
                v(ncol) = True
                g(ncol) = 1
            End If
        Next

        'coloca en 'niveles 1 al N' los nodos que no tienen ninguna vertice para llegar a ellos
        ni = 0

        While ni < h
            sn = False
            np = 0
            For j = 0 To TotalNodos - 1
                If f(j) = k And v(j) = True Then
                    ncol = j
                    ni += 1
                    For i = 0 To TotalArcos - 1
                        If Arcos(i).Nd1 = ncol And Not v(Arcos(i).Nd2) Then
                            f(Arcos(i).Nd2) = k + 1
                            v(Arcos(i).Nd2) = True
                            g(Arcos(i).Nd2) = g(Arcos(i).Nd1) * 10 + np
                            np += 1
                            sn = True
                        End If
                    Next
                End If
            Next
            If Not sn Then
                Exit While
            End If
            k += 1
        End While

        'cuenta cantidad de vértices por nivel de profundidad
        For j = 0 To TotalNodos - 1
            pc(f(j)) += 1
        Next

        'calcular ancho del árbol y grado de profundidad
        np2 = 0

        For i = 0 To TotalNodos - 1
            If pc(i) > 0 Then
                k = i
                np2 += 1
            End If
            v(i) = False
        Next

        For i = 0 To TotalNodos - 1
            u = 0
            ni = 0
            While ni < pc(i)
                m = 999999999999999999
                ncol = -1
                sn = False
                For j = 0 To TotalNodos - 1
                    If f(j) = i AndAlso Not v(j) Then
                        If g(j) < m OrElse ncol = -1 Then
                            ncol = j
                            m = g(j)
                            sn = True
                        End If
                    End If
                Next
                If sn Then
                    v(ncol) = True
                    g(ncol) = u
                    u += 1
                    ni += 1
                End If
            End While
        Next

        Dim rpas As Single
        Dim ang As Single
        Dim anchoArbol As Single
        Dim profundidadArbol As Single

        Dim tradio As Single

        ' np starts at 1 and is raised before use, so the first non-empty level already sits at
        ' radius rx instead of at the origin.
        np = 1
        For i = 0 To k Step 1
            If pc(i) > 0 Then
                np += 1
                rx = Math.Min(Grafico.TapizX, Grafico.TapizY)
                ' Division binds tighter than +, so this is rx / np2, plus 1. For example, with
                ' TapizX = 800, TapizY = 600 and 3 levels, rx = 600 / 3 + 1 = 201.
                rx = rx / np2 + 1
                For j = 0 To TotalNodos - 1
                    If f(j) = i Then
                        anchoArbol = Grafico.TapizX / pc(i)
                        rpas = anchoArbol / 2 + anchoArbol * (g(j))
                        tradio = np - 1
                        profundidadArbol = rx * tradio
                        ' The slot center along a width of TapizX is scaled into 0..π/2. For
                        ' example, with TapizX = 800 and 4 nodes on a level, rank 0 has rpas = 100
                        ' and angle 100 * 0.5π / 800 = π/16.
                        ang = CSng(rpas * 0.5 * Math.PI / Grafico.TapizX)
                        Nodos(j).X = CSng(profundidadArbol * Math.Cos(ang))
                        Nodos(j).Y = CSng(profundidadArbol * Math.Sin(ang))
                    End If
                Next
            End If
        Next
        FormatoAjustar(True, False)
    End Sub

    ''' <summary>
    ''' Rotates the selected nodes around a center. "GT" uses the canvas center, and "GN" uses the
    ''' node at index Nd1S. Any other TipoGiro leaves cx and cy at their default 0, so the rotation
    ''' is around the origin.
    ''' </summary>
    Public Sub GiraGrafo(ByVal angulo As Single, ByVal TipoGiro As String)
        If Nd1S = -1 And TipoGiro = "GN" Then
            Exit Sub
        End If
        Dim rad As Single
        Dim ang As Single
        Dim i As Long
        Dim dx As Single, cx As Single
        Dim dy As Single, cy As Single

        If TipoGiro = "GT" Then
            cx = Grafico.TapizX / 2
            cy = Grafico.TapizY / 2
        End If

        If TipoGiro = "GN" Then
            If Nd1S <> -1 Then
                cx = Nodos(Nd1S).X
                cy = Nodos(Nd1S).Y
            Else
                cx = Grafico.TapizX / 2
                cy = Grafico.TapizY / 2
            End If
        End If

        For i = 0 To TotalNodos - 1
            ' With "GN", the pivot node is skipped so it stays fixed.
            If (TipoGiro = "GN" And Nd1S <> i) Or (TipoGiro <> "GN") Then
                If Nodos(i).Sel Then
                    dx = Nodos(i).X - cx
                    dy = Nodos(i).Y - cy
                    rad = CSng(Math.Sqrt(dx ^ 2 + dy ^ 2))
                    ' Atan only returns angles between -π/2 and π/2, so the four checks below turn
                    ' its result into an angle from 0 to 2π by quadrant. For example, dx = -1 and
                    ' dy = 1 give Atan = -π/4, which becomes π - π/4 = 3π/4. When dx is 0, the
                    ' Single division gives ±Infinity, and Atan returns ±π/2.
                    ang = CSng(Math.Atan(dy / dx))
                    If dy >= 0 And dx >= 0 Then
                        ang = Math.Abs(ang)
                    End If
                    If dy >= 0 And dx < 0 Then
                        ang = CSng(Math.PI - Math.Abs(ang))
                    End If
                    If dy < 0 And dx < 0 Then
                        ang = CSng(Math.PI + Math.Abs(ang))
                    End If
                    If dy < 0 And dx >= 0 Then
                        ang = CSng(2 * Math.PI - Math.Abs(ang))
                    End If

                    ' angulo is scaled down by 9000 to get radians, so angulo = 90 turns the nodes
                    ' by 0.01 rad per call.
                    ang = ang + angulo / 9000

                    Nodos(i).X = CSng(cx + rad * Math.Cos(ang))
                    Nodos(i).Y = CSng(cy + rad * Math.Sin(ang))
                End If
            End If
        Next

        ' The undo step is saved after all selected nodes have moved, so one call is one undo
        ' step.
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()

    End Sub

    ''' <summary>
    ''' Moves each selected node in a straight line toward the center by a fixed distance of
    ''' gradiente / 100 units; a negative gradiente moves it away. "CT" and "CN" choose the center
    ''' the same way as "GT" and "GN" in GiraGrafo.
    ''' </summary>
    Public Sub ContraeGrafo(ByVal gradiente As Single, ByVal Tipo As String)
        If Nd1S = -1 And Tipo = "CN" Then
            Exit Sub
        End If
        Dim rad As Single
        Dim ang As Single
        Dim i As Long
        Dim dx As Single, cx As Single
        Dim dy As Single, cy As Single

        If Tipo = "CT" Then
            cx = Grafico.TapizX / 2
            cy = Grafico.TapizY / 2
        End If

        If Tipo = "CN" Then
            If Nd1S <> -1 Then
                cx = Nodos(Nd1S).X
                cy = Nodos(Nd1S).Y
            Else
                cx = Grafico.TapizX / 2
                cy = Grafico.TapizY / 2
            End If
        End If

        For i = 0 To TotalNodos - 1
            If (Tipo = "CN" And Nd1S <> i) Or (Tipo <> "CN") Then
                If Nodos(i).Sel Then
                    dx = cx - Nodos(i).X
                    dy = cy - Nodos(i).Y
                    rad = CSng(Math.Sqrt(dx ^ 2 + dy ^ 2))
                    ' The tiny term keeps the division finite when a node lies exactly on the
                    ' center; such a node then does not move.
                    dx = CSng(dx / (rad + 0.00000001))
                    dy = CSng(dy / (rad + 0.00000001))
                    ' The step length does not depend on the node's distance. For example,
                    ' gradiente = 500 moves every selected node 5 units, so a node closer than
                    ' that passes through the center.
                    ang = gradiente / 100
                    Nodos(i).X += dx * ang
                    Nodos(i).Y += dy * ang
                End If
            End If
        Next

        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()

    End Sub

    ''' <summary>
    ''' Shows the error text from the Prim component in a warning box; the graph is left unchanged.
    ''' </summary>
    Private Sub Prim1_Fallo(ByVal TextoError As String) Handles Prim1.Fallo
        MsgBox(TextoError, MsgBoxStyle.Exclamation, "Error en el proceso Prim")
    End Sub

    ''' <summary>
    ''' Marks the Prim spanning tree in the same way as the Kruskal handler, including the reverse
    ''' arc of each chosen edge.
    ''' </summary>
    Private Sub Prim1_Fin(ByVal TextoRespuesta As String, ByVal MatrizArcosMinimos As System.Array) Handles Prim1.Fin
        txtResultadosAlgoritmo = ""
        txtResultadosAlgoritmo = TextoRespuesta
        AlgoritmoMILP = False
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim sim As Integer
        CopiaGrafoPrevio()

        'Coloreamos el dibujo de los arcos iniciales con el color de los arcos.
        For n = 0 To TotalArcos - 1
            Arcos(n).Col = Color.Black
            Arcos(n).Grosor = Grafico.TrazoArco
        Next
        Grafico.BArco = True

        For i = 0 To UBound(MatrizArcosMinimos, 1)
            For j = 0 To UBound(MatrizArcosMinimos, 2)
                If MatrizArcosMinimos(i, j) = 1 Then
                    For n = 0 To TotalArcos - 1
                        If Arcos(n).Nd1 = i And Arcos(n).Nd2 = j Then
                            Arcos(n).Col = CFGColorArboles
                            Arcos(n).Grosor = CFGTrazoArboles
                            ' As in the Kruskal handler, a non-negative index means there is a
                            ' reverse arc, and it gets the tree color too.
                            sim = BuscaArcoSimetrico(n)
                            If sim >= 0 Then
                                Arcos(sim).Col = CFGColorArboles
                                Arcos(sim).Grosor = CFGTrazoArboles
                            End If
                            Exit For
                        End If
                    Next
                End If
            Next
        Next

        DibujaGrafo()
        ModoGrafico()

        CopiaGrafoSolucion()
        MuestraCajaSolucion()
    End Sub

#End Region

End Class
