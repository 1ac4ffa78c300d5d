''' <summary>
''' Computes best paths between every pair of nodes of a directed graph, reduces the graph to the
''' nodes to visit, and writes single-tour, multi-tour or capacitated multi-vehicle integer models
''' as LP text for a solver. It then turns the solver's 0/1 values back into caminos, which are
''' reduced arcs expanded onto the original graph, and into routes. All state lives in public arrays
''' shared by the methods, so they must run in order. First, Nodos, Arcos and Distancias are filled
''' and CalculaCaminosMinimos runs. Next, TotalNodosR is set, ReduceGrafo runs, and one model
''' builder runs. Finally, either MarcaCaminos then MarcaRutas, or MarcaCaminosCVRP then
''' MarcaRutasCVRP, read the results.
''' </summary>
Public Class ClaseVRP
    ''' <summary>
    ''' Sentinel value in Distancias. An entry equal to it or to cMinimo is treated as having no
    ''' arc, and it is never added during relaxation.
    ''' </summary>
    Private Const cMaximo As Single = 10 ^ 18
    Private Const cMinimo As Single = -10 ^ 18
    ''' <summary>
    ''' Directed arc from Nd1 to Nd2 with its cost. In Arcos the ends are Nodos indices; in ArcosR
    ''' they are NodosR indices. Solucion is set when the arc lies on a selected path.
    ''' </summary>
    Public Structure Arco
        Dim Nd1 As Integer
        Dim Nd2 As Integer
        Dim Coste As Single
        Dim Solucion As Boolean
    End Structure
    ''' <summary>
    ''' One reduced arc chosen by the solver, expanded back onto the original graph. Origen and
    ''' Destino are Nodos indices, Texto lists the nodes of the underlying best path, NumArcos
    ''' counts its original arcs, and Vehiculo is the vehicle index in CVRP results.
    ''' </summary>
    Public Structure Camino
        Dim Origen As Long
        Dim Destino As Long
        Dim Coste As Single
        Dim Texto As String
        Dim NumArcos As Long
        Dim Vehiculo As Long
    End Structure
    ''' <summary>
    ''' Visitar selects the node for the reduced graph. In NodosR, IdNGC holds the index of the
    ''' matching Nodos entry, which is how every reduced result is mapped back. Demanda feeds the
    ''' CVRP capacity rows.
    ''' </summary>
    Public Structure Nodo
        Dim IdNGC As Integer
        Dim Texto As String
        Dim Visitar As Boolean
        Dim Solucion As Boolean
        Dim Demanda As Single
        Dim Cliente As Long
    End Structure
    ''' <summary>
    ''' Tour assembled from Caminos. NumCaminos counts its caminos and Coste sums their costs.
    ''' </summary>
    Public Structure Ruta
        Dim Origen As Long
        Dim Destino As Long
        Dim Coste As Single
        Dim Texto As String
        Dim Color As System.Drawing.Color
        Dim NumCaminos As Long
        Dim Vehiculo As Long
    End Structure
    ''' <summary>
    ''' Original graph. The loops use TotalNodos and TotalArcos as the used lengths, not the array
    ''' bounds.
    ''' </summary>
    Public Nodos(1) As Nodo
    Public Arcos(1) As Arco
    Public TotalNodos As Long
    Public TotalArcos As Long
    ''' <summary>
    ''' Reduced graph over the nodes to visit, rebuilt by ReduceGrafo. TotalNodosR must be set
    ''' before that call because NodosR is sized from it.
    ''' </summary>
    Public NodosR(1) As Nodo
    Public ArcosR(1) As Arco
    Public TotalNodosR As Long
    Public TotalArcosR As Long
    ''' <summary>
    ''' All-pairs matrices indexed by Nodos position. Distancias starts with the direct arc costs,
    ''' or a sentinel where there is no arc, and is overwritten in place by the Floyd-Warshall pass.
    ''' CaminoMinimo(i, j) ends up holding the node just before j on the best path from i, or -1.
    ''' </summary>
    Public Distancias(0, 0) As Single
    Public CaminoMinimo(0, 0) As Long
    Public Caminos(1) As Camino
    Public Rutas(1) As Ruta
    Public TotalCaminos As Long
    Public TotalRutas As Long
    ''' <summary>
    ''' MatrizArcosCaminos(arc, camino) marks which original arcs make up each camino;
    ''' MatrizCaminosRutas(camino, route) marks which caminos make up each route. The growing item
    ''' is the last dimension, the only one ReDim Preserve can change.
    ''' </summary>
    Public MatrizArcosCaminos(0, 0) As Boolean
    Public MatrizCaminosRutas(0, 0) As Boolean
    Public OrdenArcoEnRuta(0, 0) As Long
    ''' <summary>
    ''' Position of a camino inside a route, or -1 when it is not placed there. Filled by
    ''' MarcaRutasCVRP.
    ''' </summary>
    Public OrdenCaminoEnRuta(0, 0) As Long
    ''' <summary>
    ''' NodoVehiculo(node, vehicle) is True when the solver sets y for that reduced node and
    ''' vehicle. It is indexed by Nodos position.
    ''' </summary>
    Public NodoVehiculo(0, 0) As Boolean
    ''' <summary>
    ''' Text accumulator shared by the recursive calls of TextoCaminoMinimo. Only the outermost call
    ''' clears it.
    ''' </summary>
    Private l As String

    ''' <summary>
    ''' Requires Distancias and CaminoMinimo sized TotalNodos by TotalNodos and Distancias
    ''' preloaded. maximo False looks for shortest paths and True for longest.
    ''' </summary>
    Sub CalculaCaminosMinimos(ByVal maximo As Boolean)
        ' Algoritmo de Floyd-Warshall en orden O(n^3)
        ' Halla los caminos mínimos entre cada par de nodos en un grafo
        ' de n nodos.

        Call AlgoritmoFloydWarshall(maximo)
    End Sub

    ''' <summary>
    ''' Relaxes every pair (i, j) through each intermediate node k in turn, keeping the better of
    ''' the current value and Distancias(i,k)+Distancias(k,j). Because CaminoMinimo stores the
    ''' predecessor of j, copying CaminoMinimo(k, j) on an improvement is enough to splice in the
    ''' path through k. Matrices are updated in place, so rows already improved for this k may feed
    ''' later pairs in the same pass.
    ''' </summary>
    Sub AlgoritmoFloydWarshall(ByVal maximo As Boolean)
        '---------------------------------------------------------------------------------
        ' Algoritmo de Floyd-Warshall en orden O(n^3)
        ' Halla los caminos mínimos entre cada par de nodos en un grafo
        ' de n nodos.
        '
        ' Parámetros de entrada:
        ' maximo : True si se buscan los caminos más largos
        '          False si se buscan los caminos más cortos
        '
        ' Parámetros de salida:
        ' Distancias = matriz con la longitud del camino mínimo entre cada par de nodos
        ' CaminoMinimo = camino minimo entre cada par de nodos en la notación de salto
        '                (long = NodoFinal)
        '---------------------------------------------------------------------------------
        Dim bucle As Boolean
        Dim i As Long
        Dim j As Long
        Dim k As Long
        Dim Distancia As Single

        '-----------------------------------------------------------------------
        ' Cálculo de la matriz de caminos mínimos y sus costes/distancias
        ' Se estudia si el camino (i,j) va pasando por los nodos de 0 a TotalNodos-1
        '-----------------------------------------------------------------------
        For k = 0 To TotalNodos - 1
            '----------------------------
            ' Inicialización caminos mínimos
            '----------------------------
            For i = 0 To TotalNodos - 1
                ' Initial predecessor: for a direct arc from i to k, the node before k is i
                ' itself. With no arc, or on the diagonal, -1 marks no path. The outer k and inner
                ' i loops together fill every cell.
                If Distancias(i, k) = cMaximo Or Distancias(i, k) = cMinimo Or i = k Then
                    CaminoMinimo(i, k) = -1
                Else
                    CaminoMinimo(i, k) = i
                End If
            Next i
        Next k

        '-----------------------------------------------------------------------
        ' Inicio algoritmo de Floyd-Warshall
        '-----------------------------------------------------------------------
        bucle = False
        ' The outer loop also stops once a cycle that keeps improving is detected. The current k
        ' still finishes for every i, later k values are skipped, and the matrices are left partly
        ' relaxed.
        k = 0
        Do While k <= TotalNodos - 1 And bucle = False
            For i = 0 To TotalNodos - 1
                '----------------------------
                'Revisión condiciones de salida: existe ciclo absorbente
                '----------------------------
                If Not Distancias(i, k) = cMaximo And Not Distancias(i, k) = cMinimo Then
                    '----------------------------
                    ' Mejoras en el camino de i hasta j a través de k
                    '----------------------------
                    For j = 0 To TotalNodos - 1
                        ' Pairs where either leg is a sentinel are skipped, so sentinels never
                        ' enter a sum and no path is invented through a missing arc.
                        If Not Distancias(k, j) = cMaximo And Not Distancias(k, j) = cMinimo Then
                            If maximo = False Then
                                Distancia = Distancias(i, k) + Distancias(k, j)
                                ' Example: Distancias(0,2)=4, Distancias(2,3)=5 and
                                ' Distancias(0,3)=12. With k=2 the sum 9 is smaller, so
                                ' Distancias(0,3) becomes 9 and CaminoMinimo(0,3) takes
                                ' CaminoMinimo(2,3), which is 2.
                                If Distancias(i, j) > Distancia Then
                                    Distancias(i, j) = Distancia
                                    CaminoMinimo(i, j) = CaminoMinimo(k, j)
                                End If
                            End If
                            If maximo = True Then
                                Distancia = Distancias(i, k) + Distancias(k, j)
                                ' Longest-path mode mirrors the test: a larger sum replaces the
                                ' current value.
                                If Distancias(i, j) < Distancia Then
                                    Distancias(i, j) = Distancia
                                    CaminoMinimo(i, j) = CaminoMinimo(k, j)
                                End If
                            End If
                        End If
                    Next j
                End If

                '----------------------------
                'Revisión del ciclo absorbente
                '----------------------------
                If maximo = False Then
                    ' A negative diagonal means a route from i back to itself with negative total,
                    ' which could be shortened without end. The flag ends the outer loop after
                    ' this k.
                    bucle = bucle Or Distancias(i, i) < 0
                End If
                If maximo = True Then
                    ' In longest mode a positive diagonal plays the same role, since such a cycle
                    ' could be lengthened without end.
                    bucle = bucle Or Distancias(i, i) > 0
                End If
            Next i
            k = k + 1
        Loop
    End Sub

    ''' <summary>
    ''' Builds the comma-separated node texts from i to j. It recurses on the predecessor of j until
    ''' it reaches i, then appends each node on the way back out. Example: CaminoMinimo(0,3)=2 and
    ''' CaminoMinimo(0,2)=0 give the calls (0,3), (0,2), (0,0), which append nodes 0, 2 and 3 in
    ''' that order.
    ''' </summary>
    Function TextoCaminoMinimo(ByVal i As Long, ByVal j As Long, ByVal reset As Boolean) As String
        '-------------------------------------------------------------------
        ' Identificación del texto en secuencia del camino mínimo de i a j
        ' entrada : i : nodo de origen
        '           j : nodo final
        '-------------------------------------------------------------------
        TextoCaminoMinimo = Nothing
        ' Callers pass True; the recursive call passes False, so inner calls keep appending to the
        ' same buffer.
        If reset = True Then l = ""
        If i = j Then
            '----------------------------
            ' Secuencia trivial
            '----------------------------
            If l.Length > 0 Then l = l + ", "
            ' Base case, reached when the walk has arrived back at the origin node.
            l = l & Nodos(i).Texto
        Else
            '----------------------------
            ' Método iterativo
            '----------------------------
            If CaminoMinimo(i, j) = -1 Then
                '----------------------------
                ' No existe camino mínimo
                '----------------------------
                l = l + "no existe camino"
                ' With no predecessor, the marker text is appended and the function returns. An
                ' enclosing call still appends its own node after it.
                TextoCaminoMinimo = l
                Exit Function
            End If
            ' The inner call's return value is ignored; its effect is what it appended to l.
            TextoCaminoMinimo(i, CaminoMinimo(i, j), False)
            If l.Length > 0 Then l = l + ", "
            l = l & Nodos(j).Texto
            TextoCaminoMinimo = l
        End If
    End Function

    ''' <summary>
    ''' Sets Solucion on every node of the stored best path from i to j. It uses the same
    ''' predecessor recursion as TextoCaminoMinimo, marking i at the base and each node on the way
    ''' back out.
    ''' </summary>
    Sub MarcaNodosSolucion(ByVal i As Long, ByVal j As Long)
        '-------------------------------------------------------------------------------
        ' MarcaNodosSolucion = Proceso de marcado de nodos solución
        ' Dado un conjunto de nodos solución a incluir en (i,j) entre nodo origen y
        ' finales i, y de todos los posibles caminos mínimos para los mismos
        '-------------------------------------------------------------------------------
        If i = j Then
            '----------------------------
            ' Marcado inicial
            '----------------------------
            Nodos(i).Solucion = True
        Else
            '----------------------------
            ' Método iterativo
            '----------------------------
            If CaminoMinimo(i, j) = -1 Then
                '----------------------------
                ' No existe camino mínimo
                '----------------------------
            End If
            ' Recurses on the predecessor of j first, so nodes are marked from i outward.
            Call MarcaNodosSolucion(i, CaminoMinimo(i, j))
            Nodos(j).Solucion = True
        End If
    End Sub

    ''' <summary>
    ''' Walks the best path from j back to i. At each step it marks the original arc from the
    ''' predecessor into j, records it in column camino of MatrizArcosCaminos, and counts it; the
    ''' count becomes the camino's NumArcos. Example with path 0 -&gt; 2 -&gt; 3, i=0, j=3: the
    ''' predecessor 2 differs from 0, so arc 2-&gt;3 is marked and j becomes 2. The predecessor of 2
    ''' is 0, so arc 0-&gt;2 is marked and the loop ends, returning 2.
    ''' </summary>
    Function MarcaArcosSolucion(ByVal i As Long, ByVal j As Long, ByVal camino As Long) As Long
        Dim nd1 As Long
        Dim nd2 As Long
        Dim k As Long
        Dim ArcosCamino As Long = 0
        '-------------------------------------------------------------------------------
        ' MarcaArcosSolucion = Proceso de marcado de arcos solución asociados a nodos solución
        ' Dado un conjunto de arcos solución incluidos en el camino mínimo (i,j)
        ' entre nodo origen y final, y de todos los posibles caminos mínimos para los mismos
        '-------------------------------------------------------------------------------
        Do
            nd1 = i
            nd2 = CaminoMinimo(i, j)
            ' When the predecessor is i, the remaining step is the first arc of the path, so the
            ' walk ends after marking it.
            If nd1 = nd2 Then
                For k = 0 To TotalArcos - 1
                    ' Only the first arc with these ends is marked; parallel arcs with the same
                    ' ends keep Solucion False.
                    If Arcos(k).Nd1 = i And Arcos(k).Nd2 = j Then
                        Arcos(k).Solucion = True
                        ArcosCamino = ArcosCamino + 1
                        MatrizArcosCaminos(k, camino) = True
                        Exit For
                    End If
                Next
                Exit Do
            ElseIf nd1 <> nd2 Then
                For k = 0 To TotalArcos - 1
                    If Arcos(k).Nd1 = CaminoMinimo(i, j) And Arcos(k).Nd2 = j Then
                        Arcos(k).Solucion = True
                        ArcosCamino = ArcosCamino + 1
                        MatrizArcosCaminos(k, camino) = True
                        Exit For
                    End If
                Next
                ' j is a ByVal copy, so moving it toward i does not change the caller's value.
                j = CaminoMinimo(i, j)
            End If
        Loop
        Return ArcosCamino
    End Function

    ''' <summary>
    ''' Reads a solved TSP or m-TSP model and turns each reduced arc set to 1 into a Camino. Solver
    ''' values are numbered from 1 in the order that arcs with distinct ends appear in ArcosR, which
    ''' is the order TSPGrafoR and MTSPGrafoR wrote them, and cont follows that numbering. Each
    ''' selected arc is expanded to its best path in the original graph for the text, the node flags
    ''' and the arc flags.
    ''' </summary>
    Sub MarcaCaminos()
        '-------------------------------------------------------------------------------
        ' Identificación de caminos no unitarios asociados a arcos solución
        ' Se han de definir las filas (caminos) de la matriz MatrizArcosCaminos
        '-------------------------------------------------------------------------------
        Dim i As Long
        Dim txt As String
        Dim cont As Long

        ' The list starts empty but with a one-slot array, so the matrix has a valid last
        ' dimension and the first ReDim Preserve below resizes to exactly one element.
        TotalCaminos = 0
        ReDim Caminos(TotalCaminos)
        ReDim MatrizArcosCaminos(TotalArcos - 1, TotalCaminos)
        cont = 0
        For i = 0 To TotalArcosR - 1
            If ArcosR(i).Nd1 <> ArcosR(i).Nd2 Then
                cont = cont + 1
                ' Only a value exactly equal to 1 selects the arc.
                If SolucionModeloLP(cont) = 1 Then
                    ArcosR(i).Solucion = True

                    TotalCaminos = TotalCaminos + 1
                    ReDim Preserve Caminos(TotalCaminos - 1)
                    ' Only the last dimension can change with ReDim Preserve, which is why caminos
                    ' are columns here.
                    ReDim Preserve MatrizArcosCaminos(TotalArcos - 1, TotalCaminos - 1)
                    ' Reduced indices are translated to Nodos indices through IdNGC, because the
                    ' path helpers read CaminoMinimo and Distancias, which are indexed by original
                    ' node.
                    Caminos(TotalCaminos - 1).Origen = NodosR(ArcosR(i).Nd1).IdNGC
                    Caminos(TotalCaminos - 1).Destino = NodosR(ArcosR(i).Nd2).IdNGC
                    Caminos(TotalCaminos - 1).Coste = ArcosR(i).Coste
                    txt = TextoCaminoMinimo(NodosR(ArcosR(i).Nd1).IdNGC, NodosR(ArcosR(i).Nd2).IdNGC, True)
                    Caminos(TotalCaminos - 1).Texto = txt
                    Call MarcaNodosSolucion(NodosR(ArcosR(i).Nd1).IdNGC, NodosR(ArcosR(i).Nd2).IdNGC)
                    ' The new camino's column index is passed so its arcs land in the matching
                    ' column of MatrizArcosCaminos.
                    Caminos(TotalCaminos - 1).NumArcos = MarcaArcosSolucion(NodosR(ArcosR(i).Nd1).IdNGC, NodosR(ArcosR(i).Nd2).IdNGC, TotalCaminos - 1)
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Chains caminos into closed tours that start at origen. From the current node it takes the
    ''' first unused camino leaving it, moves to that camino's destination, and stops when back at
    ''' origen. Each pass of the outer loop is one route, repeated until every camino has been
    ''' placed, so an m-TSP result gives one route per tour. Example: caminos 5-&gt;2, 2-&gt;7 and
    ''' 7-&gt;5 with origen 5 give one route of three caminos whose cost is the sum of the three.
    ''' </summary>
    Sub MarcaRutas(ByVal origen As Long)
        '-------------------------------------------------------------------------------
        ' Identificación de rutas con la matriz MatrizCaminosRutas
        ' Se han de definir las filas (rutas) de dicha matriz
        '-------------------------------------------------------------------------------
        Dim i As Long
        Dim j As Long
        Dim k As Long
        Dim Coste As Single
        Dim Encontrado As Boolean

        ' Flags caminos already placed in a route, so a second tour out of origen starts with a
        ' different camino.
        Dim MarcadoNodoOrigen(TotalCaminos - 1) As Boolean
        Dim TotalNodosEnRuta As Long
        Dim ColorRuta As System.Drawing.Color
        Dim NodosProgramados As Long

        TotalRutas = 0
        ReDim Rutas(TotalRutas)
        ReDim MatrizCaminosRutas(TotalCaminos - 1, TotalRutas)

        NodosProgramados = 0
        ' NodosProgramados counts placed caminos, not nodes.
        Do While NodosProgramados < TotalCaminos
            TotalRutas = TotalRutas + 1

            ReDim Preserve MatrizCaminosRutas(TotalCaminos - 1, TotalRutas - 1)
            ReDim Preserve Rutas(TotalRutas - 1)
            ' The first 25 routes take colors from Form1.CFGColorRutas indexed from 1. Later
            ' routes get random alpha, red, green and blue values, each from 0 to 254 because Int
            ' truncates Rnd()*255.
            If TotalRutas <= 25 Then
                ColorRuta = Form1.CFGColorRutas(TotalRutas)
            Else
                ColorRuta = Color.FromArgb(Int(Rnd() * 255), Int(Rnd() * 255), Int(Rnd() * 255), Int(Rnd() * 255))
            End If
            Rutas(TotalRutas - 1).Color = ColorRuta
            TotalNodosEnRuta = 0
            Coste = 0
            Encontrado = False
            ' i keeps the starting node for the closing test while j walks along the tour.
            i = origen
            Rutas(TotalRutas - 1).Origen = origen
            j = i
            Do While Encontrado = False
                For k = 0 To TotalCaminos - 1
                    ' Caminos leaving the current node are tried in list order, and the first
                    ' unused one wins.
                    If Caminos(k).Origen = j And MarcadoNodoOrigen(k) = False Then
                        MarcadoNodoOrigen(k) = True
                        MatrizCaminosRutas(k, TotalRutas - 1) = True
                        TotalNodosEnRuta = TotalNodosEnRuta + 1
                        NodosProgramados = NodosProgramados + 1
                        Coste = Coste + Caminos(k).Coste
                        j = Caminos(k).Destino
                        Rutas(TotalRutas - 1).Destino = Caminos(k).Destino
                        Rutas(TotalRutas - 1).Texto += vbTab + Caminos(k).Texto + vbCrLf
                        ' A route is closed only when it returns to the node it started from.
                        If j = i Then
                            Encontrado = True
                        Else
                            Encontrado = False
                        End If
                        Exit For
                    End If
                Next
            Loop
            Rutas(TotalRutas - 1).NumCaminos = TotalNodosEnRuta
            Rutas(TotalRutas - 1).Coste = Coste
        Loop
        ' A single route is always drawn green, replacing its palette color.
        If TotalRutas = 1 Then
            Rutas(TotalRutas - 1).Color = System.Drawing.Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Builds the reduced graph: one NodosR entry per node with Visitar set, in Nodos order, and an
    ''' arc for every ordered pair of distinct reduced nodes that has a path, costed with its
    ''' Distancias value. It must run after the path computation because it reads CaminoMinimo and
    ''' Distancias. Arcs come out ordered by origin and then destination, which fixes the variable
    ''' order the model builders write and the result readers assume.
    ''' </summary>
    Public Sub ReduceGrafo()
        Dim i, j, k As Integer
        Dim cont As Integer

        ' Sized from TotalNodosR, which the caller sets beforehand to the number of nodes with
        ' Visitar set.
        ReDim NodosR(TotalNodosR - 1)
        cont = 0
        For i = 0 To TotalNodos - 1
            If Nodos(i).Visitar = True Then
                ' IdNGC keeps the original index, the link used whenever reduced results are
                ' mapped back.
                NodosR(cont).IdNGC = i
                NodosR(cont).Texto = Nodos(i).Texto
                NodosR(cont).Demanda = Nodos(i).Demanda
                cont = cont + 1
            End If
        Next

        ReDim ArcosR(0)
        TotalArcosR = 0
        k = -1
        For i = 0 To TotalNodosR - 1
            For j = 0 To TotalNodosR - 1
                ' A CaminoMinimo value above -1 means a path exists in the original graph.
                ' Unreachable pairs get no arc and therefore no model variable, and self-pairs are
                ' never created.
                If i <> j And CaminoMinimo(NodosR(i).IdNGC, NodosR(j).IdNGC) > -1 Then
                    k = k + 1
                    ReDim Preserve ArcosR(k)
                    ArcosR(k).Coste = Distancias(NodosR(i).IdNGC, NodosR(j).IdNGC)
                    ' Arc ends are reduced indices, not Nodos indices.
                    ArcosR(k).Nd1 = i
                    ArcosR(k).Nd2 = j
                    ArcosR(k).Solucion = False
                    ' TotalArcosR follows k, so it stays correct however many pairs are skipped.
                    ' With no arcs it stays 0 while ArcosR keeps one unused slot.
                    TotalArcosR = k + 1
                End If
            Next
        Next
    End Sub

    Function DaNombreArcoR(ByVal k As Long) As String
        '---------------------------------------------------------------------------------
        ' Calcula el nombre del arco de ArcosR asociado a k
        '---------------------------------------------------------------------------------

        Dim txt As String

        ' Variable name from the arc's reduced end indices; for example, an arc from reduced node
        ' 2 to 5 gives x_2_5. CVRPGrafoR appends a vehicle suffix to it.
        txt = "x_" & CStr(ArcosR(k).Nd1) & "_" & CStr(ArcosR(k).Nd2)

        DaNombreArcoR = txt
    End Function

    ''' <summary>
    ''' Writes and solves a single-tour model over the reduced graph, with one binary x per arc. It
    ''' minimizes total cost, requires every node to be entered once and left once, and adds order
    ''' variables u that rule out tours not passing through node 0. The text is built in txt1,
    ''' stored as CalvavanLP~.lp in the current directory, and passed to ResuelveFichero_CalvavanLP.
    ''' MarcaCaminos then reads the results.
    ''' </summary>
    Public Sub TSPGrafoR()
        Dim i, j, k As Integer
        Dim NumArcos As Long
        Dim ContArcos As Long
        Dim TotalArcosEntrada(), TotalArcosSalida() As Long
        Dim GrafoArcos(,) As Single
        Dim NumRestricciones As Long
        Dim txt1, txt2 As String

        ReDim TotalArcosEntrada(TotalNodosR - 1)
        ReDim TotalArcosSalida(TotalNodosR - 1)
        NumArcos = 0
        ' GrafoArcos(a, b) holds the ArcosR index of the arc from a to b, or -1. With duplicate
        ' pairs the later arc wins.
        ReDim GrafoArcos(TotalNodosR - 1, TotalNodosR - 1)
        For i = 0 To TotalNodosR - 1
            TotalArcosEntrada(i) = 0
            TotalArcosSalida(i) = 0
            For j = 0 To TotalNodosR - 1
                GrafoArcos(i, j) = -1
            Next
        Next

        For k = 0 To TotalArcosR - 1
            If ArcosR(k).Nd1 <> ArcosR(k).Nd2 Then
                GrafoArcos(ArcosR(k).Nd1, ArcosR(k).Nd2) = k
                ' Going by the code, TotalArcosEntrada(n) counts arcs whose Nd1 is n, meaning arcs
                ' leaving n. TotalArcosSalida(n) counts arcs ending at n.
                TotalArcosEntrada(ArcosR(k).Nd1) += 1
                TotalArcosSalida(ArcosR(k).Nd2) += 1
            End If
        Next
        ' NumArcos ends as the number of arcs with distinct ends and is used later to place commas
        ' in the int list. A node with no arc out or no arc in cannot lie on a tour, so the user
        ' is told and no model is written.
        For i = 0 To TotalNodosR - 1
            NumArcos += TotalArcosEntrada(i)
            If TotalArcosEntrada(i) = 0 Or TotalArcosSalida(i) = 0 Then
                MsgBox("En este grafo existen nodos a visitar no conectados completamente." & vbCrLf _
                    & "Elimine los nodos sueltos, o conéctelos con al menos" & vbCrLf _
                    & "un arco de entrada y otro de salida.", MsgBoxStyle.Information, _
                    "Algoritmo de Rutas")
                Exit Sub
            End If
        Next
        txt1 = ""
        txt2 = ""
        '---------------------------------------------------------------------
        ' Escritura de la función objetivo
        '---------------------------------------------------------------------
        txt1 = "min: "
        For k = 0 To TotalArcosR - 1
            If ArcosR(k).Nd1 <> ArcosR(k).Nd2 Then
                ' Each term is the coefficient written directly before the variable name; for
                ' example, a cost of 12.5 on arc 0->3 gives " +12.5x_0_3". A negative cost carries
                ' its own minus sign from ToString.
                If ArcosR(k).Coste >= 0 Then txt2 = " +" & ArcosR(k).Coste.ToString
                If ArcosR(k).Coste < 0 Then txt2 = ArcosR(k).Coste.ToString
                txt1 = txt1 & txt2 & DaNombreArcoR(k)
            End If
        Next
        txt1 = txt1 & ";" & vbCrLf
        txt1 = txt1 & vbCrLf
        '--------------------------------------------------------------------
        ' Restricciones ida y vuelta a los nodos
        ' Asume que no hay más de un arco: nd1->nd2
        '--------------------------------------------------------------------
        NumRestricciones = 0
        ' For every node, the arcs into it sum to 1 and the arcs out of it sum to 1. A side with
        ' no arcs is skipped so no empty row is written.
        For i = 0 To TotalNodosR - 1
            If TotalArcosSalida(i) > 0 Then
                '------------ Suma unitaria de los arcos de entrada
                NumRestricciones += 1
                txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                For j = 0 To TotalNodosR - 1
                    ' GrafoArcos(j, i) scans column i, that is, arcs ending at node i.
                    If GrafoArcos(j, i) > -1 Then
                        txt1 = txt1 & " +" & DaNombreArcoR(GrafoArcos(j, i))
                    End If
                Next
                txt1 = txt1 & " = 1"
                txt1 = txt1 & ";" & vbCrLf
            End If
            If TotalArcosEntrada(i) > 0 Then
                '------------ Suma unitaria de los arcos de salida
                NumRestricciones += 1
                txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                For j = 0 To TotalNodosR - 1
                    If GrafoArcos(i, j) > -1 Then
                        txt1 = txt1 & " +" & DaNombreArcoR(GrafoArcos(i, j))
                    End If
                Next
                txt1 = txt1 & " = 1"
                txt1 = txt1 & ";" & vbCrLf
            End If
        Next

        txt1 = txt1 & vbCrLf
        '--------------------------------------------------------------------
        ' Restricciones del ciclo que pasa por todos los nodos
        '--------------------------------------------------------------------
        For i = 1 To TotalNodosR - 1
            ' Ordering rows for each arc leaving a node other than node 0: u_a - u_b + n x_ab <= n
            ' - 1, with n = TotalNodosR. With x_ab = 1 this forces u_b >= u_a + 1, so labels rise
            ' along the tour, and a cycle avoiding node 0 cannot satisfy its rows. Example with n
            ' = 4 and arc 1->2: "u1 -u2 +4x_1_2 <= 3".
            If TotalArcosEntrada(i) > 0 Then
                For j = 0 To TotalNodosR - 1
                    If GrafoArcos(i, j) > -1 Then
                        k = GrafoArcos(i, j)
                        NumRestricciones += 1
                        txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                        txt1 = txt1 & "u" & ArcosR(k).Nd1.ToString
                        txt1 = txt1 & " -u" & ArcosR(k).Nd2.ToString
                        txt1 = txt1 & " +" & TotalNodosR.ToString & DaNombreArcoR(k)
                        txt1 = txt1 & " <= "
                        ' The right-hand side is a Long joined with &, which turns it into text.
                        txt1 = txt1 & (TotalNodosR - 1)
                        txt1 = txt1 & ";" & vbCrLf
                    End If
                Next
            End If

        Next

        txt1 = txt1 & vbCrLf
        ' Decimal commas from a culture-specific ToString are turned into points here. This
        ' happens before the int list and its comma separators are appended, so those separators
        ' are kept.
        txt1 = txt1.Replace(",", ".")

        '--------------------------------------------------------------------
        ' Restricciones de entre 0 y 1 en las variables
        '--------------------------------------------------------------------
        For k = 0 To TotalArcosR - 1
            ' The bounds 0 <= x <= 1 are written as separate rows for every ArcosR entry.
            NumRestricciones += 1
            txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
            txt1 = txt1 & DaNombreArcoR(k)
            txt1 = txt1 & " <= 1"
            txt1 = txt1 & ";" & vbCrLf
        Next
        For k = 0 To TotalArcosR - 1
            NumRestricciones += 1
            txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
            txt1 = txt1 & DaNombreArcoR(k)
            txt1 = txt1 & " >= 0"
            txt1 = txt1 & ";" & vbCrLf
        Next
        '--------------------------------------------------------------------
        ' Restricciones de integridad
        '--------------------------------------------------------------------
        txt1 = txt1 & vbCrLf
        txt1 = txt1 & "int "
        ContArcos = 0
        For k = 0 To TotalArcosR - 1
            If ArcosR(k).Nd1 <> ArcosR(k).Nd2 Then
                ContArcos = ContArcos + 1
                txt1 = txt1 & DaNombreArcoR(k)
                ' No comma follows the last variable, because ContArcos reaches NumArcos on it.
                ' Example with three arcs: "int x_0_1, x_0_2, x_1_0;".
                If ContArcos < NumArcos Then txt1 = txt1 & ", "
            End If
        Next
        txt1 = txt1 & ";" & vbCrLf

        '-----------------------------------------------------------
        ' Almacenamiento del fichero de la función objetivo
        '-----------------------------------------------------------
        Call EscribeFicheroTexto(CurDir() & "\CalvavanLP~.lp", "")
        ' The model is stored under the current directory and then passed to
        ' ResuelveFichero_CalvavanLP together with a problem title.
        Call EscribeFicheroTexto(CurDir() & "\CalvavanLP~.lp", txt1)
        Call ResuelveFichero_CalvavanLP(CurDir() & "\CalvavanLP~.lp", "PROBLEMA DEL VIAJANTE DE COMERCIO (grafo reducido)")
    End Sub

    ''' <summary>
    ''' Same model as TSPGrafoR, except that NumViajantes tours all start and end at NodoOrigen. The
    ''' origin is left out of the once-in and once-out rows and instead has exactly NumViajantes
    ''' arcs in and out. The ordering rows use MaxClientes and skip arcs touching the origin.
    ''' MarcaCaminos reads the results back.
    ''' </summary>
    Public Sub MTSPGrafoR(ByVal NumViajantes As Long, ByVal NodoOrigen As Long, ByVal MaxClientes As Long)
        Dim i, j, k As Integer
        Dim NumArcos As Long
        Dim ContArcos As Long
        Dim TotalArcosEntrada(), TotalArcosSalida() As Long
        Dim GrafoArcos(,) As Single
        Dim NumRestricciones As Long
        Dim txt1, txt2 As String

        ReDim TotalArcosEntrada(TotalNodosR - 1)
        ReDim TotalArcosSalida(TotalNodosR - 1)
        NumArcos = 0
        ReDim GrafoArcos(TotalNodosR - 1, TotalNodosR - 1)
        For i = 0 To TotalNodosR - 1
            TotalArcosEntrada(i) = 0
            TotalArcosSalida(i) = 0
            For j = 0 To TotalNodosR - 1
                GrafoArcos(i, j) = -1
            Next
            ' NodoOrigen arrives as a Nodos index and is turned into its NodosR index here. If it
            ' is not a node to visit, it keeps its original value.
            If NodosR(i).IdNGC = NodoOrigen Then NodoOrigen = i
        Next
        For k = 0 To TotalArcosR - 1
            If ArcosR(k).Nd1 <> ArcosR(k).Nd2 Then
                GrafoArcos(ArcosR(k).Nd1, ArcosR(k).Nd2) = k
                TotalArcosEntrada(ArcosR(k).Nd1) += 1
                TotalArcosSalida(ArcosR(k).Nd2) += 1
            End If
        Next
        For i = 0 To TotalNodosR - 1
            NumArcos += TotalArcosEntrada(i)
            If TotalArcosEntrada(i) = 0 Or TotalArcosSalida(i) = 0 Then
                MsgBox("En este grafo existen nodos a visitar no conectados completamente." & vbCrLf _
                    & "Elimine los nodos sueltos, o conéctelos con al menos" & vbCrLf _
                    & "un arco de entrada y otro de salida.", MsgBoxStyle.Information, _
                    "Algoritmo de m-Rutas")
                Exit Sub
            End If
        Next
        txt1 = ""
        txt2 = ""
        '---------------------------------------------------------------------
        ' Escritura de la función objetivo
        '---------------------------------------------------------------------
        txt1 = "min: "
        For k = 0 To TotalArcosR - 1
            If ArcosR(k).Nd1 <> ArcosR(k).Nd2 Then
                If ArcosR(k).Coste >= 0 Then txt2 = " +" & ArcosR(k).Coste.ToString
                If ArcosR(k).Coste < 0 Then txt2 = ArcosR(k).Coste.ToString
                txt1 = txt1 & txt2 & DaNombreArcoR(k)
            End If
        Next
        txt1 = txt1 & ";" & vbCrLf
        txt1 = txt1 & vbCrLf
        '--------------------------------------------------------------------
        ' Restricciones ida y vuelta a los nodos
        ' Asume que no hay más de un arco: nd1->nd2
        '--------------------------------------------------------------------
        NumRestricciones = 0
        ' Unlike TSPGrafoR, the rows are written in two passes, all incoming rows first and then
        ' all outgoing rows, and the origin is left out of both.
        For j = 0 To TotalNodosR - 1
            If TotalArcosSalida(j) > 0 AndAlso j <> NodoOrigen Then
                '------------ Suma unitaria de los arcos de entrada
                NumRestricciones += 1
                txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                For i = 0 To TotalNodosR - 1
                    If GrafoArcos(i, j) > -1 Then
                        txt1 = txt1 & " +" & DaNombreArcoR(GrafoArcos(i, j))
                    End If
                Next
                txt1 = txt1 & " = 1"
                txt1 = txt1 & ";" & vbCrLf
            End If
        Next
        For i = 0 To TotalNodosR - 1
            If TotalArcosEntrada(i) > 0 AndAlso i <> NodoOrigen Then
                '------------ Suma unitaria de los arcos de salida
                NumRestricciones += 1
                txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                For j = 0 To TotalNodosR - 1
                    If GrafoArcos(i, j) > -1 Then
                        txt1 = txt1 & " +" & DaNombreArcoR(GrafoArcos(i, j))
                    End If
                Next
                txt1 = txt1 & " = 1"
                txt1 = txt1 & ";" & vbCrLf
            End If
        Next

        txt1 = txt1 & vbCrLf
        '---------------------------------------------------------------------
        ' Restricciones de entrada/salida de viajantes en el nodo origen
        '---------------------------------------------------------------------
        NumRestricciones += 1
        ' Origin rows: arcs into the origin sum to NumViajantes, then arcs out of it sum to
        ' NumViajantes. With 3 salesmen, exactly three chosen arcs enter the origin and three
        ' leave it.
        txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
        For i = 0 To TotalNodosR - 1
            If i <> NodoOrigen Then
                j = NodoOrigen
                If GrafoArcos(i, j) > -1 Then
                    txt1 = txt1 & " +" & DaNombreArcoR(GrafoArcos(i, j))
                End If
            End If
        Next
        txt1 = txt1 & " = " & NumViajantes
        txt1 = txt1 & ";" & vbCrLf

        NumRestricciones += 1
        txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
        For j = 0 To TotalNodosR - 1
            If j <> NodoOrigen Then
                i = NodoOrigen
                If GrafoArcos(i, j) > -1 Then
                    txt1 = txt1 & " +" & DaNombreArcoR(GrafoArcos(i, j))
                End If
            End If
        Next
        txt1 = txt1 & " = " & NumViajantes
        txt1 = txt1 & ";" & vbCrLf


        txt1 = txt1 & vbCrLf
        '--------------------------------------------------------------------
        ' Restricciones del ciclo que pasa por todos los nodos
        '--------------------------------------------------------------------
        For i = 0 To TotalNodosR - 1
            ' Ordering rows for arcs between two non-origin nodes: u_a - u_b + M x_ab <= M - 1,
            ' with M = MaxClientes, so a chosen arc raises the label by at least 1. Example with
            ' MaxClientes 5 and arc 2->4: "u2 -u4 +5x_2_4 <= 4".
            If TotalArcosEntrada(i) > 0 Then
                For j = 0 To TotalNodosR - 1
                    If i <> NodoOrigen And j <> NodoOrigen Then
                        If GrafoArcos(i, j) > -1 Then
                            k = GrafoArcos(i, j)
                            NumRestricciones += 1
                            txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                            txt1 = txt1 & "u" & ArcosR(k).Nd1.ToString
                            txt1 = txt1 & " -u" & ArcosR(k).Nd2.ToString
                            txt1 = txt1 & " +" & MaxClientes.ToString & DaNombreArcoR(k)
                            txt1 = txt1 & " <= "
                            txt1 = txt1 & (MaxClientes - 1)
                            txt1 = txt1 & ";" & vbCrLf
                        End If
                    End If
                Next
            End If
        Next

        txt1 = txt1 & vbCrLf
        txt1 = txt1.Replace(",", ".")

        '--------------------------------------------------------------------
        ' Restricciones del ciclo que pasa por todos los nodos
        '--------------------------------------------------------------------
        For i = 0 To TotalNodosR - 1
            ' Lower bound 0 on every non-origin label; the origin has no label row.
            If i <> NodoOrigen Then
                NumRestricciones += 1
                txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                txt1 = txt1 & "u" & i
                txt1 = txt1 & " >= 0"
                txt1 = txt1 & ";" & vbCrLf
            End If
        Next
        txt1 = txt1 & vbCrLf
        '--------------------------------------------------------------------
        ' Restricciones de entre 0 y 1 en las variables
        '--------------------------------------------------------------------
        For k = 0 To TotalArcosR - 1
            NumRestricciones += 1
            txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
            txt1 = txt1 & DaNombreArcoR(k)
            txt1 = txt1 & " <= 1"
            txt1 = txt1 & ";" & vbCrLf
        Next
        For k = 0 To TotalArcosR - 1
            NumRestricciones += 1
            txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
            txt1 = txt1 & DaNombreArcoR(k)
            txt1 = txt1 & " >= 0"
            txt1 = txt1 & ";" & vbCrLf
        Next
        '--------------------------------------------------------------------
        ' Restricciones de integridad
        '--------------------------------------------------------------------
        txt1 = txt1 & vbCrLf
        txt1 = txt1 & "int "
        ContArcos = 0
        For k = 0 To TotalArcosR - 1
            If ArcosR(k).Nd1 <> ArcosR(k).Nd2 Then
                ContArcos = ContArcos + 1
                txt1 = txt1 & DaNombreArcoR(k)
                If ContArcos < NumArcos Then txt1 = txt1 & ", "
            End If
        Next
        txt1 = txt1 & ";" & vbCrLf

        '-----------------------------------------------------------
        ' Almacenamiento del fichero de la función objetivo
        '-----------------------------------------------------------
        Call EscribeFicheroTexto(CurDir() & "\CalvavanLP~.lp", "")
        Call EscribeFicheroTexto(CurDir() & "\CalvavanLP~.lp", txt1)
        Call ResuelveFichero_CalvavanLP(CurDir() & "\CalvavanLP~.lp", "PROBLEMA DEL M-VIAJANTES DE COMERCIO (grafo reducido)")
    End Sub

    ''' <summary>
    ''' Writes and solves a capacitated multi-vehicle model. Each arc gets one binary x per vehicle
    ''' v, named x_a_b_v, and each reduced node i gets y_i_v, which is 1 when vehicle v visits it.
    ''' Rows tie each vehicle's arcs at a node to its y, cap each vehicle's total demand at its
    ''' capacity, and use load labels u_i_v that rise along each route. FuncionObjetivo selects the
    ''' objective and Opciones whether the origin uses exactly or at most NumVehiculos vehicles.
    ''' CapacidadVehiculo, CFVehiculo and CVVehiculo are indexed by vehicle from 0.
    ''' </summary>
    Public Sub CVRPGrafoR(ByVal NodoOrigen As Long, ByVal NumVehiculos As Long, ByVal CapacidadVehiculo() As Single, _
                          ByVal CFVehiculo() As Single, ByVal CVVehiculo() As Single, ByVal FuncionObjetivo As Integer, ByVal Opciones As Integer)
        Dim i, j, k As Integer
        Dim NumArcos As Long
        Dim ContArcos As Long
        Dim TotalArcosEntrada(), TotalArcosSalida() As Long
        Dim GrafoArcos(,) As Single
        Dim NumRestricciones As Long
        Dim txt1, txt2 As String
        Dim kmax As Single
        ReDim TotalArcosEntrada(TotalNodosR - 1)
        ReDim TotalArcosSalida(TotalNodosR - 1)
        NumArcos = 0
        ReDim GrafoArcos(TotalNodosR - 1, TotalNodosR - 1)
        For i = 0 To TotalNodosR - 1
            TotalArcosEntrada(i) = 0
            TotalArcosSalida(i) = 0
            For j = 0 To TotalNodosR - 1
                GrafoArcos(i, j) = -1
            Next
            ' As in MTSPGrafoR, the origin is converted from a Nodos index to its NodosR index.
            If NodosR(i).IdNGC = NodoOrigen Then NodoOrigen = i
        Next
        ' kmax is reused later to hold arc indices when the load rows are written.
        kmax = -10 ^ 30
        For k = 0 To TotalArcosR - 1
            If ArcosR(k).Nd1 <> ArcosR(k).Nd2 Then
                GrafoArcos(ArcosR(k).Nd1, ArcosR(k).Nd2) = k
                TotalArcosEntrada(ArcosR(k).Nd1) += 1
                TotalArcosSalida(ArcosR(k).Nd2) += 1
                If kmax < ArcosR(k).Coste Then kmax = ArcosR(k).Coste
            End If
        Next
        For i = 0 To TotalNodosR - 1
            NumArcos += TotalArcosEntrada(i)
            If TotalArcosEntrada(i) = 0 Or TotalArcosSalida(i) = 0 Then
                MsgBox("En este grafo existen nodos a visitar no conectados completamente." & vbCrLf _
                    & "Elimine los nodos sueltos, o conéctelos con al menos" & vbCrLf _
                    & "un arco de entrada y otro de salida.", MsgBoxStyle.Information, _
                    "Problema de Rutas (CVRP)")
                Exit Sub
            End If
        Next
        txt1 = ""
        txt2 = ""
        '---------------------------------------------------------------------
        ' Escritura de la función objetivo
        '---------------------------------------------------------------------
        If FuncionObjetivo = 1 Then
            ' Objective 1: each arc's cost is repeated on every vehicle's copy of that arc.
            txt1 = "min: "
            For k = 0 To TotalArcosR - 1
                If ArcosR(k).Nd1 <> ArcosR(k).Nd2 Then
                    If ArcosR(k).Coste >= 0 Then txt2 = " +" & ArcosR(k).Coste.ToString
                    If ArcosR(k).Coste < 0 Then txt2 = ArcosR(k).Coste.ToString
                    For i = 0 To NumVehiculos - 1
                        txt1 = txt1 & txt2 & DaNombreArcoR(k) & "_" & i.ToString
                    Next
                End If
            Next
            txt1 = txt1 & ";" & vbCrLf
            txt1 = txt1 & vbCrLf
        End If
        '---------------------------------------------------------------------
        ' Escritura de la función objetivo
        '---------------------------------------------------------------------
        If FuncionObjetivo = 2 Then
            txt1 = "min: "
            For k = 0 To TotalArcosR - 1
                If ArcosR(k).Nd1 <> ArcosR(k).Nd2 Then
                    ' Objective 2: arcs leaving the origin get the fixed coefficient 1e010 for
                    ' every vehicle instead of their cost; other arcs keep their cost.
                    If ArcosR(k).Nd1 = NodoOrigen Then
                        txt2 = " +1e010"
                    Else
                        If ArcosR(k).Coste >= 0 Then txt2 = " +" & ArcosR(k).Coste.ToString
                        If ArcosR(k).Coste < 0 Then txt2 = ArcosR(k).Coste.ToString
                    End If
                    For i = 0 To NumVehiculos - 1
                        txt1 = txt1 & txt2 & DaNombreArcoR(k) & "_" & i.ToString
                    Next
                End If
            Next
            txt1 = txt1 & ";" & vbCrLf
            txt1 = txt1 & vbCrLf
        End If
        '---------------------------------------------------------------------
        ' Escritura de la función objetivo
        '---------------------------------------------------------------------
        If FuncionObjetivo = 3 Or FuncionObjetivo = 4 Then
            ' Objectives 3 and 4 add each vehicle's fixed cost CFVehiculo on y_origin_v. Objective
            ' 4 also scales each arc cost by the vehicle's CVVehiculo; for example, cost 8 with
            ' CVVehiculo 1.5 gives " +12x_a_b_v". Any other FuncionObjetivo leaves txt1 empty, so
            ' no objective line is written.
            txt1 = "min: "
            For k = 0 To TotalArcosR - 1
                If ArcosR(k).Nd1 <> ArcosR(k).Nd2 Then
                    If FuncionObjetivo = 3 Then
                        If ArcosR(k).Coste >= 0 Then txt2 = " +" & ArcosR(k).Coste.ToString
                        If ArcosR(k).Coste < 0 Then txt2 = ArcosR(k).Coste.ToString
                        For i = 0 To NumVehiculos - 1
                            txt1 = txt1 & txt2 & DaNombreArcoR(k) & "_" & i.ToString
                        Next
                    End If
                    If FuncionObjetivo = 4 Then
                        For i = 0 To NumVehiculos - 1
                            ' The product is turned into text implicitly, so its decimal separator
                            ' is also corrected by the later Replace.
                            If ArcosR(k).Coste * CVVehiculo(i) >= 0 Then txt2 = " +" & ArcosR(k).Coste * CVVehiculo(i)
                            If ArcosR(k).Coste * CVVehiculo(i) < 0 Then txt2 = ArcosR(k).Coste * CVVehiculo(i)
                            txt1 = txt1 & txt2 & DaNombreArcoR(k) & "_" & i.ToString
                        Next
                    End If
                End If
            Next
            ' Las y de los nodos anteriores al origen aparecen antes con coeficiente 0, para que
            ' las columnas sigan el orden nodo a nodo que lee MarcaCaminosCVRP
            For j = 0 To NodoOrigen - 1
                For i = 0 To NumVehiculos - 1
                    txt1 = txt1 & " +0y_" & j.ToString & "_" & i.ToString
                Next
            Next
            For i = 0 To NumVehiculos - 1
                If CFVehiculo(i) >= 0 Then txt2 = " +" & CFVehiculo(i).ToString
                If CFVehiculo(i) < 0 Then txt2 = CFVehiculo(i).ToString
                txt1 = txt1 & txt2 & "y_" & NodoOrigen.ToString & "_" & i.ToString
            Next
            txt1 = txt1 & ";" & vbCrLf
            txt1 = txt1 & vbCrLf
        End If
        '--------------------------------------------------------------------
        ' Restricciones de entrada/salida de cada vehículos en el nodo ORIGEN
        '--------------------------------------------------------------------
        NumRestricciones = 0
        ' One row per node. For non-origin nodes the y values over all vehicles sum to 1, so each
        ' node is served by exactly one vehicle. At the origin they sum to NumVehiculos with
        ' Opciones 1, or to at most NumVehiculos with Opciones 2. For objectives 1 and 2 these
        ' rows are where y columns first appear, in node-then-vehicle order.
        For i = 0 To TotalNodosR - 1
            '------------ Suma unitaria de vehículos que atraviesan los nodos que no son el origen
            NumRestricciones += 1
            txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
            For j = 0 To NumVehiculos - 1
                txt1 = txt1 & " +y_" & i.ToString & "_" & j.ToString
            Next
            If i <> NodoOrigen Then
                txt1 = txt1 & " = 1"
            Else
                If Opciones = 1 Then
                    txt1 = txt1 & " = " & NumVehiculos.ToString
                End If
                If Opciones = 2 Then
                    txt1 = txt1 & " <= " & NumVehiculos.ToString
                End If
            End If
            txt1 = txt1 & ";" & vbCrLf
        Next
        txt1 = txt1 & vbCrLf

        '----------------------------------------------------------------------
        'Restricciones de entrada/salida de cada vehículo en cada nodo
        '----------------------------------------------------------------------
        For i = 0 To TotalNodosR - 1
            ' Per vehicle, the arcs leaving node i sum to y_i_v, and the next block makes the arcs
            ' entering it sum to y_i_v. A vehicle that visits a node therefore leaves and enters
            ' it once, and one that does not uses none of its arcs.
            If TotalArcosEntrada(i) > 0 Then
                For j = 0 To NumVehiculos - 1
                    '------------ Suma unitaria de los arcos de entrada
                    NumRestricciones += 1
                    txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                    For k = 0 To TotalNodosR - 1
                        If GrafoArcos(i, k) > -1 Then
                            ' The vehicle index is appended to the arc name, giving a column per
                            ' arc and vehicle.
                            txt1 = txt1 & " +" & DaNombreArcoR(GrafoArcos(i, k)) & "_" & j.ToString
                        End If
                    Next
                    txt1 = txt1 & " = y_" & i.ToString & "_" & j.ToString
                    txt1 = txt1 & ";" & vbCrLf
                Next
            End If
        Next
        txt1 = txt1 & vbCrLf

        For i = 0 To TotalNodosR - 1
            If TotalArcosSalida(i) > 0 Then
                For j = 0 To NumVehiculos - 1
                    '------------ Suma unitaria de los arcos de salida
                    NumRestricciones += 1
                    txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                    For k = 0 To TotalNodosR - 1
                        If GrafoArcos(k, i) > -1 Then
                            txt1 = txt1 & " +" & DaNombreArcoR(GrafoArcos(k, i)) & "_" & j.ToString
                        End If
                    Next
                    txt1 = txt1 & " = y_" & i.ToString & "_" & j.ToString
                    txt1 = txt1 & ";" & vbCrLf
                Next
            End If
        Next
        txt1 = txt1 & vbCrLf

        '-------------------------------------------------------------------------------------------
        'Restricciones de capacidad de los vehículos
        '-------------------------------------------------------------------------------------------
        For j = 0 To NumVehiculos - 1
            ' Capacity row per vehicle: the sum of Demanda times y over all nodes, origin
            ' included, must not exceed CapacidadVehiculo(v). Example: demands 4 and 5 fit a
            ' capacity of 10, but adding a third node with demand 3 would not.
            NumRestricciones += 1
            txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
            For i = 0 To TotalNodosR - 1
                If NodosR(i).Demanda >= 0 Then txt2 = " +" & NodosR(i).Demanda.ToString
                If NodosR(i).Demanda < 0 Then txt2 = NodosR(i).Demanda.ToString
                txt1 = txt1 & txt2 & "y_" & i.ToString & "_" & j.ToString & " "
            Next
            txt1 = txt1 & " <= " & CapacidadVehiculo(j).ToString
            txt1 = txt1 & ";" & vbCrLf
        Next

        For i = 0 To TotalNodosR - 1
            If TotalArcosEntrada(i) > 0 Then
                For j = 0 To TotalNodosR - 1
                    If i <> NodoOrigen And j <> NodoOrigen Then
                        If GrafoArcos(i, j) > -1 Then
                            For k = 0 To NumVehiculos - 1
                                ' Load rows are written only for vehicles able to carry both end
                                ' demands together; for other vehicles this arc gets no load row.
                                If NodosR(i).Demanda + NodosR(j).Demanda <= CapacidadVehiculo(k) Then

                                    kmax = GrafoArcos(i, j)
                                    NumRestricciones += 1
                                    txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                                    ' Load link: u_a_v - u_b_v + Q x_ab_v <= Q - d_b, where Q is
                                    ' the vehicle's capacity. With x = 1 it becomes u_b_v >= u_a_v
                                    ' + d_b, so the load grows along the route. Example with Q =
                                    ' 10, d_b = 3 and arc 1->2 of vehicle 0: "u_1_0 -u_2_0
                                    ' +10x_1_2_0 <= 7".
                                    txt1 = txt1 & "u_" & ArcosR(kmax).Nd1.ToString & "_" & k.ToString
                                    txt1 = txt1 & " -u_" & ArcosR(kmax).Nd2.ToString & "_" & k.ToString
                                    txt1 = txt1 & " +" & CapacidadVehiculo(k) & DaNombreArcoR(kmax) & "_" & k.ToString
                                    txt1 = txt1 & " <= "
                                    txt1 = txt1 & (CapacidadVehiculo(k) - NodosR(j).Demanda)
                                    txt1 = txt1 & ";" & vbCrLf


                                    ' Bounds d_a <= u_a_v <= Q and d_b <= u_b_v <= Q follow. They
                                    ' are repeated for every qualifying arc touching the node, so
                                    ' the same bound can appear many times.
                                    NumRestricciones += 1
                                    txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                                    txt1 = txt1 & "u_" & ArcosR(kmax).Nd1.ToString & "_" & k.ToString
                                    txt1 = txt1 & " <= " & CapacidadVehiculo(k).ToString
                                    txt1 = txt1 & ";" & vbCrLf
                                    NumRestricciones += 1
                                    txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                                    txt1 = txt1 & "u_" & ArcosR(kmax).Nd1.ToString & "_" & k.ToString
                                    txt1 = txt1 & " >= " & NodosR(ArcosR(kmax).Nd1).Demanda.ToString
                                    txt1 = txt1 & ";" & vbCrLf


                                    NumRestricciones += 1
                                    txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                                    txt1 = txt1 & "u_" & ArcosR(kmax).Nd2.ToString & "_" & k.ToString
                                    txt1 = txt1 & " <= " & CapacidadVehiculo(k).ToString
                                    txt1 = txt1 & ";" & vbCrLf

                                    NumRestricciones += 1
                                    txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                                    txt1 = txt1 & "u_" & ArcosR(kmax).Nd2.ToString & "_" & k.ToString
                                    txt1 = txt1 & " >= " & NodosR(ArcosR(kmax).Nd2).Demanda.ToString
                                    txt1 = txt1 & ";" & vbCrLf
                                End If
                            Next
                        End If
                    End If
                Next
            End If

        Next
        txt1 = txt1 & vbCrLf
        txt1 = txt1 & vbCrLf
        ' Decimal commas become points before the int list is appended, so the commas separating
        ' that list are kept.
        txt1 = txt1.Replace(",", ".")
        txt1 = txt1 & vbCrLf

        '-------------------------------------------------------------------------------------------
        ' Restricciones que limitan el uso de un arco por un vehículo ha sólo una vez
        '-------------------------------------------------------------------------------------------
        For j = 0 To NumVehiculos - 1
            ' Each vehicle's arc copies are bounded between 0 and 1, covering every ArcosR entry.
            For i = 0 To TotalArcosR - 1
                NumRestricciones += 1
                txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                txt1 = txt1 & DaNombreArcoR(i) & "_" & j.ToString
                txt1 = txt1 & " <= 1"
                txt1 = txt1 & ";" & vbCrLf
            Next
            For i = 0 To TotalArcosR - 1
                NumRestricciones += 1
                txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                txt1 = txt1 & DaNombreArcoR(i) & "_" & j.ToString
                txt1 = txt1 & " >= 0"
                txt1 = txt1 & ";" & vbCrLf
            Next
        Next
        txt1 = txt1 & vbCrLf

        '-------------------------------------------------------------------------------------------
        ' Restricciones que limitan el uso de un vehículo ha sólo un nodo una vez
        '-------------------------------------------------------------------------------------------
        For j = 0 To NumVehiculos - 1
            ' The same 0 and 1 bounds apply to every y_i_v.
            For i = 0 To TotalNodosR - 1
                NumRestricciones += 1
                txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                txt1 = txt1 & "y_" & i.ToString & "_" & j.ToString
                txt1 = txt1 & " <= 1"
                txt1 = txt1 & ";" & vbCrLf
            Next
            For i = 0 To TotalNodosR - 1
                NumRestricciones += 1
                txt1 = txt1 & "r" & NumRestricciones.ToString & ": "
                txt1 = txt1 & "y_" & i.ToString & "_" & j.ToString
                txt1 = txt1 & " >= 0"
                txt1 = txt1 & ";" & vbCrLf
            Next
        Next
        txt1 = txt1 & vbCrLf

        '--------------------------------------------------------------------
        ' Restricciones de integridad
        '--------------------------------------------------------------------
        txt1 = txt1 & "int "
        ' The int list has all y first, each followed by a comma, then the x copies. The last x
        ' gets no comma because ContArcos reaches NumArcos times NumVehiculos on it.
        For j = 0 To NumVehiculos - 1
            For i = 0 To TotalNodosR - 1
                txt1 = txt1 & "y_" & i.ToString & "_" & j.ToString & ", "
            Next
        Next
        ContArcos = 0

        For k = 0 To TotalArcosR - 1
            If ArcosR(k).Nd1 <> ArcosR(k).Nd2 Then
                For i = 0 To NumVehiculos - 1
                    ContArcos = ContArcos + 1
                    txt1 = txt1 & DaNombreArcoR(k) & "_" & i.ToString
                    If ContArcos < NumArcos * NumVehiculos Then txt1 = txt1 & ", "
                Next
            End If
        Next
        txt1 = txt1 & ";" & vbCrLf
        '-----------------------------------------------------------
        ' Almacenamiento del fichero de la función objetivo
        '-----------------------------------------------------------
        Call EscribeFicheroTexto(CurDir() & "\CalvavanLP~.lp", "")
        Call EscribeFicheroTexto(CurDir() & "\CalvavanLP~.lp", txt1)
        ' The file is stored and solved exactly as in the other builders; MarcaCaminosCVRP reads
        ' the result.
        Call ResuelveFichero_CalvavanLP(CurDir() & "\CalvavanLP~.lp", "PROBLEMA DE RUTAS CON VEHÍCULOS CAPACITADOS (CVRP) (grafo reducido)")
    End Sub

    ''' <summary>
    ''' Reads the solved CVRP model back. Solution values are numbered from 1, with x columns first
    ''' in origin, destination, vehicle order and then y columns in node, vehicle order. Each x set
    ''' to 1 becomes a Camino tagged with its vehicle and expanded onto the original graph as in
    ''' MarcaCaminos. The y values fill NodoVehiculo by original node index.
    ''' </summary>
    Public Sub MarcaCaminosCVRP(ByVal NumVehiculos As Long, ByVal FuncionObjetivo As Integer)
        '-------------------------------------------------------------------------------
        ' Identificación de caminos no unitarios asociados a arcos solución
        ' Se han de definir las filas (caminos) de la matriz MatrizArcosCaminos
        '-------------------------------------------------------------------------------
        Dim i As Long
        Dim j, k As Long
        ' This local l is separate from the class field l used by TextoCaminoMinimo.
        Dim l As Long
        Dim txt As String
        Dim cont As Long

        TotalCaminos = 0
        ReDim Caminos(TotalCaminos)
        ReDim MatrizArcosCaminos(TotalArcos - 1, TotalCaminos)
        ' Rebuilt at TotalNodos by NumVehiculos, so entries for nodes outside NodosR stay False.
        ReDim NodoVehiculo(TotalNodos - 1, NumVehiculos - 1)
        If FuncionObjetivo = 1 _
        Or FuncionObjetivo = 2 _
        Or FuncionObjetivo = 3 _
        Or FuncionObjetivo = 4 Then
            cont = 0
            For i = 0 To TotalNodosR - 1
                ' Pairs are walked in the same origin-then-destination order ReduceGrafo used to
                ' build ArcosR, which matches the column order of the x variables.
                For j = 0 To TotalNodosR - 1
                    If i <> j Then
                        ' A pair with no ArcosR entry has no x variables in the model, so it is
                        ' skipped and cont advances once per arc.
                        For k = 0 To TotalArcosR - 1
                            If i = ArcosR(k).Nd1 And j = ArcosR(k).Nd2 Then Exit For
                        Next
                        If k = TotalArcosR Then Continue For
                        ' One column per vehicle for this arc; cont advances for each vehicle even
                        ' when the value is 0.
                        For l = 0 To NumVehiculos - 1
                            cont = cont + 1
                            If SolucionModeloLP(cont) = 1 Then
                                ArcosR(k).Solucion = True

                                TotalCaminos = TotalCaminos + 1
                                ReDim Preserve Caminos(TotalCaminos - 1)
                                ReDim Preserve MatrizArcosCaminos(TotalArcos - 1, TotalCaminos - 1)
                                Caminos(TotalCaminos - 1).Origen = NodosR(ArcosR(k).Nd1).IdNGC
                                Caminos(TotalCaminos - 1).Destino = NodosR(ArcosR(k).Nd2).IdNGC
                                Caminos(TotalCaminos - 1).Coste = ArcosR(k).Coste
                                txt = TextoCaminoMinimo(NodosR(ArcosR(k).Nd1).IdNGC, NodosR(ArcosR(k).Nd2).IdNGC, True)
                                Caminos(TotalCaminos - 1).Texto = txt
                                ' The vehicle index lets MarcaRutasCVRP group caminos by vehicle.
                                Caminos(TotalCaminos - 1).Vehiculo = l
                                Call MarcaNodosSolucion(NodosR(ArcosR(k).Nd1).IdNGC, NodosR(ArcosR(k).Nd2).IdNGC)
                                Caminos(TotalCaminos - 1).NumArcos = MarcaArcosSolucion(NodosR(ArcosR(k).Nd1).IdNGC, NodosR(ArcosR(k).Nd2).IdNGC, TotalCaminos - 1)
                            End If
                        Next
                    End If
                Next
            Next
            ' After the last x column, cont continues into the y columns, and a value of 1 means
            ' that vehicle visits the node.
            For i = 0 To TotalNodosR - 1
                For j = 0 To NumVehiculos - 1
                    cont = cont + 1
                    If SolucionModeloLP(cont) = 1 Then
                        NodoVehiculo(NodosR(i).IdNGC, j) = True
                    Else
                        NodoVehiculo(NodosR(i).IdNGC, j) = False
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds one route per vehicle that owns at least one camino. It collects distinct vehicle
    ''' numbers in order of first appearance, sums each vehicle's caminos into NumCaminos and Coste,
    ''' and marks them in MatrizCaminosRutas. It then orders each vehicle's caminos by following
    ''' them from origen, storing positions 0, 1, 2 and so on in OrdenCaminoEnRuta, and builds each
    ''' route's text in that order.
    ''' </summary>
    Public Sub MarcaRutasCVRP(ByVal origen As Long)
        '-------------------------------------------------------------------------------
        ' Identificación de rutas con la matriz MatrizCaminosRutas
        ' Se han de definir las filas (rutas) de dicha matriz
        '-------------------------------------------------------------------------------
        Dim i As Long
        Dim j, k As Long
        Dim Coste As Single
        Dim Encontrado As Boolean

        Dim MarcadoNodoOrigen() As Boolean
        Dim TotalNodosEnRuta As Long
        Dim ColorRuta As System.Drawing.Color
        Dim ch As Long
        Dim Vehiculos(0) As Integer
        Dim ch2 As Long
        Dim ch3 As Long
        Dim NumVehiculos As Long
        Dim SiVehiculo As Boolean
        Dim p As Long
        Dim nd1 As Long
        ' Vehiculos collects the distinct vehicle numbers, and ch3 is its length while it is being
        ' built.
        Vehiculos(0) = -1
        ch3 = 0
        For j = 0 To TotalCaminos - 1
            ch = Caminos(j).Vehiculo
            If ch3 = 0 Then
                Vehiculos(0) = ch
                ch3 = 1
            Else
                SiVehiculo = False
                For ch2 = 0 To ch3 - 1
                    If ch = Vehiculos(ch2) Then
                        SiVehiculo = True
                        Exit For
                    End If
                Next
                If SiVehiculo = False Then
                    ch3 = ch3 + 1
                    ReDim Preserve Vehiculos(ch3 - 1)
                    Vehiculos(ch3 - 1) = ch
                End If
            End If
        Next
        ' The route index equals the vehicle's position in Vehiculos.
        NumVehiculos = ch3
        TotalRutas = ch3
        ReDim Rutas(TotalRutas - 1)
        ReDim MatrizCaminosRutas(TotalCaminos - 1, TotalRutas - 1)
        ' A value of -1 means the camino is not placed in that route; only caminos reached by the
        ' walk below get a position.
        ReDim OrdenCaminoEnRuta(TotalCaminos - 1, TotalRutas - 1)
        For i = 0 To TotalCaminos - 1
            For j = 0 To TotalRutas - 1
                OrdenCaminoEnRuta(i, j) = -1
            Next
        Next

        ReDim MarcadoNodoOrigen(TotalCaminos - 1)
        ch3 = -1
        For j = 0 To NumVehiculos - 1
            Coste = 0
            TotalNodosEnRuta = 0
            For i = 0 To TotalCaminos - 1
                If Caminos(i).Vehiculo = Vehiculos(j) Then
                    TotalNodosEnRuta = TotalNodosEnRuta + 1
                    Coste = Coste + Caminos(i).Coste
                End If
            Next
            ' Every listed vehicle owns at least one camino, so this branch runs each time and ch3
            ' matches j.
            If TotalNodosEnRuta > 0 Then
                ch3 = ch3 + 1
                Rutas(ch3).NumCaminos = TotalNodosEnRuta
                Rutas(ch3).Coste = Coste
                ' Colors come from Form1.CFGColorRutas at index ch3 + 1 while ch3 is at most 25;
                ' beyond that, random ARGB values are used as in MarcaRutas.
                If ch3 <= 25 Then
                    ColorRuta = Form1.CFGColorRutas(ch3 + 1)
                Else
                    ColorRuta = Color.FromArgb(Int(Rnd() * 255), Int(Rnd() * 255), Int(Rnd() * 255), Int(Rnd() * 255))
                End If
                Rutas(ch3).Color = ColorRuta
                Rutas(ch3).Vehiculo = Vehiculos(j)

                ' Marks this vehicle's caminos in the route's column of MatrizCaminosRutas.
                For i = 0 To TotalCaminos - 1
                    If Caminos(i).Vehiculo = Rutas(ch3).Vehiculo Then
                        MatrizCaminosRutas(i, ch3) = True
                    End If
                Next
            End If
        Next

        ' Walk for each route: from origen, take the first unmarked camino of this vehicle leaving
        ' the current node, give it the next position, and continue from its destination. The walk
        ' stops once NumCaminos positions have been given. The j loop caps the attempts at
        ' TotalCaminos; if the chain breaks, the caminos not reached keep -1. Example: caminos
        ' 0->4 and 4->0 of one vehicle with origen 0 get positions 0 and 1.
        For ch3 = 0 To TotalRutas - 1
            nd1 = -1
            i = origen
            k = 0
            For j = 0 To TotalCaminos - 1
                Encontrado = False
                For p = 0 To TotalCaminos - 1
                    ' MarcadoNodoOrigen is shared by all routes, and the vehicle test keeps each
                    ' walk on its own caminos.
                    If Caminos(p).Origen = i And MarcadoNodoOrigen(p) = False And Caminos(p).Vehiculo = Rutas(ch3).Vehiculo Then
                        nd1 = nd1 + 1
                        OrdenCaminoEnRuta(p, ch3) = nd1
                        k = k + 1
                        MarcadoNodoOrigen(p) = True
                        i = Caminos(p).Destino
                        If k >= Rutas(ch3).NumCaminos Then Encontrado = True
                        Exit For
                    End If
                Next
                If Encontrado = True Then Exit For
            Next
            ' Origen and Destino default to origen, then take the start of position 0 and the end
            ' of the last position when those exist.
            Rutas(ch3).Origen = origen
            Rutas(ch3).Destino = origen
            For i = 0 To TotalCaminos - 1
                If OrdenCaminoEnRuta(i, ch3) = 0 Then
                    Rutas(ch3).Origen = Caminos(i).Origen
                End If
                If OrdenCaminoEnRuta(i, ch3) = Rutas(ch3).NumCaminos - 1 Then
                    Rutas(ch3).Destino = Caminos(i).Destino
                End If
            Next
        Next

        '--------------------------------------------------------------------
        'Identificación del texto de cada ruta en función del orden de caminos
        'secuenciales
        '--------------------------------------------------------------------
        For ch3 = 0 To TotalRutas - 1
            ' Texts are appended in position order, each preceded by a line break, so the route
            ' reads as consecutive best paths.
            For nd1 = 0 To Rutas(ch3).NumCaminos - 1
                For p = 0 To TotalCaminos - 1
                    If OrdenCaminoEnRuta(p, ch3) = nd1 Then
                        Rutas(ch3).Texto = Rutas(ch3).Texto & vbCrLf & Caminos(p).Texto
                    End If
                Next
            Next
        Next

    End Sub

End Class
