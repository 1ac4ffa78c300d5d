' Buttons that run analyses on the drawn graph; most turn the nodes and arcs in Nodos, Arcos,
' TotalNodos and TotalArcos into a label array and a square cost matrix. Each matrix-based handler
' assigns MatrizNodos and then MatrizArcos on an analysis component (FloydWarshall1, Dijkstra1,
' Kruskal1, Prim1 or FordFulkerson1) and only then calls its Inicio. Before that, these handlers
' check the arc cost or maximum display option and the node selection held in Nd1S and Nd2S, and
' stop with a message if a check fails. The routes handler fills VRP itself, runs its solving
' calls in a fixed order, and then recolours nodes and arcs and builds a text report. The
' remaining buttons call Transbordo, TSP or MTSP.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses 1.0E+18 for missing arcs and skips self-loops, so the diagonal also keeps 1.0E+18; then
    ''' calls Inicio(False).
    ''' </summary>
    Private Sub btnAnFloydWarshallmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnFloydWarshallmin.Click
        Dim i, j As Long

        ' Arc costs count only when the Coste option is on, so nothing runs without it.
        If (Grafico.costArco = False) Then
            MsgBox("Para ejecutar el Algoritmo de FloydWarshall (todos los camino mínimos) debe activar la opción Coste" + vbNewLine +
                    "de los arcos del grafo en el menú Formato/Opciones/Arcos.", MsgBoxStyle.Information, "Algoritmo de FloydWarshall")
        Else

            ' Index i in ls is node i, so row and column indices of cs refer to the same nodes as
            ' the labels.
            Dim ls(TotalNodos - 1) As String
            For i = 0 To TotalNodos - 1
                ls(i) = Nodos(i).Texto
            Next

            Dim cs(,) As Single
            ' The matrix is directed: an arc fills only cs(Nd1, Nd2). For example, an arc 0→2 with
            ' cost 5 sets cs(0,2)=5 while cs(2,0) stays 1.0E+18. If two arcs share the same
            ' ordered pair, the later one in Arcos wins.
            ReDim cs(0 To TotalNodos - 1, 0 To TotalNodos - 1)
            For i = 0 To TotalNodos - 1
                For j = 0 To TotalNodos - 1
                    cs(i, j) = 1.0E+18F ' Se considera infinito
                Next
            Next

            For i = 0 To TotalArcos - 1
                ' Self-loops are skipped, so diagonal entries keep the 1.0E+18 value.
                If Arcos(i).Nd1 <> Arcos(i).Nd2 Then cs(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste
            Next

            ' Both matrices must be assigned before Inicio, which is called last.
            FloydWarshall1.MatrizNodos = ls
            FloydWarshall1.MatrizArcos = cs
            FloydWarshall1.Inicio(False)

        End If

    End Sub

    ''' <summary>
    ''' The INI settings are read again before the box is shown, so it shows what is stored on disk.
    ''' </summary>
    Private Sub btnAnalisisConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalisisConfiguracion.Click
        CajaConfiguracion.LeeFicheroINIConfiguracion()
        CajaConfiguracion.Visible = True

    End Sub

    ''' <summary>
    ''' Needs a start node in Nd1S, where -1 means none is selected, as well as the Coste option.
    ''' </summary>
    Private Sub btnAnDijkstraMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnDijkstraMin.Click
        Dim i, j As Long

        If Nd1S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de Dijkstra (Árbol mínimo) debe seleccionar" + vbNewLine +
                    "un nodo con el botón izquierdo del ratón.", MsgBoxStyle.Information, "Algoritmo de Dijkstra")
        Else

            If Grafico.costArco = False Then
                MsgBox("Para ejecutar el Algoritmo de Dijkstra (Árbol mínimo) debe activar la opción Coste" + vbNewLine +
                        "de los arcos del grafo en el menú Formato/Opciones/Arcos.", MsgBoxStyle.Information, "Algoritmo de Dijkstra")
            Else
                Dim ls(TotalNodos - 1) As String
                For i = 0 To TotalNodos - 1
                    ls(i) = Nodos(i).Texto
                Next

                Dim cs(,) As Single
                ReDim cs(0 To TotalNodos - 1, 0 To TotalNodos - 1)
                For i = 0 To TotalNodos - 1
                    For j = 0 To TotalNodos - 1
                        ' Here -1, not 1.0E+18, marks a missing arc in the matrix passed to
                        ' Dijkstra1.
                        cs(i, j) = -1 ' Se considera infinito
                    Next
                Next

                For i = 0 To TotalArcos - 1
                    ' A self-loop writes -1 on the diagonal, so loops are stored the same way as
                    ' missing arcs.
                    If Arcos(i).Nd1 = Arcos(i).Nd2 Then
                        cs(Arcos(i).Nd1, Arcos(i).Nd2) = -1
                    Else
                        cs(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste
                    End If
                Next

                Dijkstra1.MatrizNodos = ls
                Dijkstra1.MatrizArcos = cs
                ' Starts from the selected node; this call differs from the maximum-tree handler
                ' only in its last argument, False.
                Dijkstra1.Inicio(Nd1S, -1, False)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the same -1-marked matrix as the minimum handler and passes True as Inicio's last
    ''' argument.
    ''' </summary>
    Private Sub btnAnDijkstraMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnDijkstraMax.Click
        Dim i, j As Long

        If Nd1S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de Dijkstra (Árbol máximo) debe seleccionar" + vbNewLine +
                    "un nodo con el botón izquierdo del ratón.", MsgBoxStyle.Information, "Algoritmo de Dijkstra")
        Else

            If Grafico.costArco = False Then
                MsgBox("Para ejecutar el Algoritmo de Dijkstra (Árbol máximo) debe activar la opción Coste" + vbNewLine +
                        "de los arcos del grafo en el menú Formato/Opciones/Arcos.", MsgBoxStyle.Information, "Algoritmo de Dijkstra")
            Else
                Dim ls(TotalNodos - 1) As String
                For i = 0 To TotalNodos - 1
                    ls(i) = Nodos(i).Texto
                Next

                Dim cs(,) As Single
                ReDim cs(0 To TotalNodos - 1, 0 To TotalNodos - 1)
                For i = 0 To TotalNodos - 1
                    For j = 0 To TotalNodos - 1
                        cs(i, j) = -1 ' Se considera infinito
                    Next
                Next

                For i = 0 To TotalArcos - 1
                    If Arcos(i).Nd1 = Arcos(i).Nd2 Then
                        cs(Arcos(i).Nd1, Arcos(i).Nd2) = -1
                    Else
                        cs(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste
                    End If
                Next

                Dijkstra1.MatrizNodos = ls
                Dijkstra1.MatrizArcos = cs
                Dijkstra1.Inicio(Nd1S, -1, True)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses the same 1.0E+18 matrix as Floyd-Warshall and calls Inicio(False); no node selection is
    ''' required.
    ''' </summary>
    Private Sub btnAnKruskalMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnKruskalMin.Click
        Dim i, j As Long

        If Grafico.costArco = False Then
            MsgBox("Para ejecutar el Algoritmo de Kruskal (árbol de coste total mínimo) debe activar la opción Coste" + vbNewLine +
                    "de los arcos del grafo en el menú Formato/Opciones/Arcos.", MsgBoxStyle.Information, "Algoritmo de Kruskal")
        Else

            Dim ls(TotalNodos - 1) As String
            For i = 0 To TotalNodos - 1
                ls(i) = Nodos(i).Texto
            Next

            Dim cs(,) As Single
            ReDim cs(0 To TotalNodos - 1, 0 To TotalNodos - 1)
            For i = 0 To TotalNodos - 1
                For j = 0 To TotalNodos - 1
                    cs(i, j) = 1.0E+18F ' Se considera infinito
                Next
            Next

            For i = 0 To TotalArcos - 1
                If Arcos(i).Nd1 <> Arcos(i).Nd2 Then cs(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste
            Next

            Kruskal1.MatrizNodos = ls
            Kruskal1.MatrizArcos = cs
            Kruskal1.Inicio(False)

        End If

    End Sub

    ''' <summary>
    ''' Identical to the minimum Kruskal handler except for Inicio(True). Missing arcs still hold
    ''' +1.0E+18 here, while the Prim maximum handler uses -1.0E+18.
    ''' </summary>
    Private Sub btnAnKruskalMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnKruskalMax.Click
        Dim i, j As Long

        If Grafico.costArco = False Then
            MsgBox("Para ejecutar el Algoritmo de Kruskal (árbol de coste total máximo) debe activar la opción Coste" + vbNewLine +
                    "de los arcos del grafo en el menú Formato/Opciones/Arcos.", MsgBoxStyle.Information, "Algoritmo de Kruskal")
        Else

            Dim ls(TotalNodos - 1) As String
            For i = 0 To TotalNodos - 1
                ls(i) = Nodos(i).Texto
            Next

            Dim cs(,) As Single
            ReDim cs(0 To TotalNodos - 1, 0 To TotalNodos - 1)
            For i = 0 To TotalNodos - 1
                For j = 0 To TotalNodos - 1
                    cs(i, j) = 1.0E+18F ' Se considera infinito
                Next
            Next

            For i = 0 To TotalArcos - 1
                If Arcos(i).Nd1 <> Arcos(i).Nd2 Then cs(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste
            Next

            Kruskal1.MatrizNodos = ls
            Kruskal1.MatrizArcos = cs
            Kruskal1.Inicio(True)

        End If

    End Sub

    ''' <summary>
    ''' Builds the same 1.0E+18 matrix and calls Inicio(False) on Prim1.
    ''' </summary>
    Private Sub btnAnPrimMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnPrimMin.Click
        Dim i, j As Long

        If Grafico.costArco = False Then
            MsgBox("Para ejecutar el Algoritmo de Prim (árbol de coste total mínimo) debe activar la opción Coste" + vbNewLine +
                    "de los arcos del grafo en el menú Formato/Opciones/Arcos.", MsgBoxStyle.Information, "Algoritmo de Prim")
        Else

            Dim ls(TotalNodos - 1) As String
            For i = 0 To TotalNodos - 1
                ls(i) = Nodos(i).Texto
            Next

            Dim cs(,) As Single
            ReDim cs(0 To TotalNodos - 1, 0 To TotalNodos - 1)
            For i = 0 To TotalNodos - 1
                For j = 0 To TotalNodos - 1
                    cs(i, j) = 1.0E+18F ' Se considera infinito
                Next
            Next

            For i = 0 To TotalArcos - 1
                If Arcos(i).Nd1 <> Arcos(i).Nd2 Then cs(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste
            Next

            Prim1.MatrizNodos = ls
            Prim1.MatrizArcos = cs
            Prim1.Inicio(False)

        End If

    End Sub

    ''' <summary>
    ''' Differs from the minimum Prim handler in the sign of the missing-arc value and in
    ''' Inicio(True).
    ''' </summary>
    Private Sub btnAnPrimMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnPrimMax.Click
        Dim i, j As Long

        If Grafico.costArco = False Then
            MsgBox("Para ejecutar el Algoritmo de Prim (árbol de coste total máximo) debe activar la opción Coste" + vbNewLine +
                    "de los arcos del grafo en el menú Formato/Opciones/Arcos.", MsgBoxStyle.Information, "Algoritmo de Prim")
        Else

            Dim ls(TotalNodos - 1) As String
            For i = 0 To TotalNodos - 1
                ls(i) = Nodos(i).Texto
            Next

            Dim cs(,) As Single
            ReDim cs(0 To TotalNodos - 1, 0 To TotalNodos - 1)
            For i = 0 To TotalNodos - 1
                For j = 0 To TotalNodos - 1
                    ' Missing arcs and the diagonal start at -1.0E+18 instead of +1.0E+18.
                    cs(i, j) = -1.0E+18F ' Se considera infinito
                Next
            Next

            For i = 0 To TotalArcos - 1
                If Arcos(i).Nd1 <> Arcos(i).Nd2 Then cs(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste
            Next

            Prim1.MatrizNodos = ls
            Prim1.MatrizArcos = cs
            Prim1.Inicio(True)

        End If

    End Sub

    ''' <summary>
    ''' Needs a source in Nd1S (left button) and a sink in Nd2S (right button), checked in that
    ''' order. It also needs the Máximo option instead of Coste.
    ''' </summary>
    Private Sub btnAnFordFulkersonMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnFordFulkersonMax.Click
        Dim i, j As Long

        If Nd1S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de FordFulkerson (flujo máximo) debe seleccionar" + vbNewLine +
                    "un nodo origen con el botón izquierdo del ratón.", MsgBoxStyle.Information, "Algoritmo de FordFulkerson")
        ElseIf Nd2S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de FordFulkerson (flujo máximo) debe seleccionar" + vbNewLine +
                    "un nodo destino con el botón derecho del ratón.", MsgBoxStyle.Information, "Algoritmo de FordFulkerson")
        Else

            If Grafico.maxArco = False Then
                MsgBox("Para ejecutar el Algoritmo de FordFulkerson (flujo máximo) debe activar la opción Máximo" + vbNewLine +
                        "de los arcos del grafo en el menú Formato/Opciones/Arcos.", MsgBoxStyle.Information, "Algoritmo de FordFulkerson")
            Else
                Dim ls(TotalNodos - 1) As String
                For i = 0 To TotalNodos - 1
                    ls(i) = Nodos(i).Texto
                Next

                Dim cs(,) As Single
                ReDim cs(0 To TotalNodos - 1, 0 To TotalNodos - 1)
                For i = 0 To TotalNodos - 1
                    For j = 0 To TotalNodos - 1
                        ' Missing arcs and the diagonal hold -1.0E+18.
                        cs(i, j) = -1.0E+18F ' Se considera infinito
                    Next
                Next

                For i = 0 To TotalArcos - 1
                    ' Fills the matrix from each arc's Max value, not from Coste; self-loops are
                    ' skipped.
                    If Arcos(i).Nd1 <> Arcos(i).Nd2 Then cs(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Max
                Next

                FordFulkerson1.MatrizNodos = ls
                FordFulkerson1.MatrizArcos = cs
                ' Passes the source, the sink and True.
                FordFulkerson1.Inicio(Nd1S, Nd2S, True)

            End If
        End If

    End Sub

    Private Sub btnAnTransbordo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnTransbordo.Click
        ' All the work happens in Transbordo.
        Transbordo()
    End Sub

    Private Sub btnAnTSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnTSP.Click
        ' All the work happens in TSP.
        TSP()

    End Sub

    ' Algoritmos
    Private Sub btnAnMTSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnMTSP.Click
        ' A modal dialog asks for the number of travellers and the maximum number of clients, and
        ' MTSP then runs from Nd1S.
        Dim NumViajantes As Long
        Dim MaxClientes As Long

        Dim FormmTSP As New frmMTSP

        With FormmTSP
            .Text = "Calvavan - Datos para m-TSP"
            .udNumViajantes.Minimum = 1
            ' Travellers range from 1 to TotalNodos-1 and clients from 1 to TotalNodos. With 5
            ' nodes the ranges are 1–4 and 1–5, and the dialog opens at 1 and 5.
            .udNumViajantes.Maximum = TotalNodos - 1
            .udNumViajantes.Value = 1
            .udMaxClientes.Minimum = 1
            .udMaxClientes.Maximum = TotalNodos
            .udMaxClientes.Value = TotalNodos
            .ShowDialog()
        End With

        ' Any result other than OK leaves the handler without running MTSP.
        If FormmTSP.DialogResult = Windows.Forms.DialogResult.OK Then
            NumViajantes = FormmTSP.udNumViajantes.Value
            MaxClientes = FormmTSP.udMaxClientes.Value
            FormmTSP.Visible = False
        Else
            Exit Sub
        End If

        ' Repaints before the long MTSP call and shows a wait cursor until it returns.
        Refresh()
        Cursor = Cursors.WaitCursor

        MTSP(NumViajantes, Nd1S, MaxClientes)

        Cursor = Cursors.Default

    End Sub

    Private Sub btnAnRutas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnRutas.Click
        Dim nsel As Long
        Dim nini As Long
        Dim costeTotal As Single
        Dim tt As Date
        Dim t, i, j, n As Long
        Dim msg As String

        ' The guards run in order: Coste option, at least one arc, at least two nodes, at least
        ' two selected nodes. Each one exits before the cursor changes.
        If Grafico.costArco = False Then
            MsgBox("Para ejecutar el Algoritmo de Rutas (coste mínimo) debe activar la opción Coste" + vbNewLine +
                    "de los arcos del grafo en el menú Formato/Opciones/Arcos.", MsgBoxStyle.Information, "Algoritmo de Rutas")
            Exit Sub
        ElseIf TotalArcos = 0 Then
            MsgBox("Debe existir al menos un Arco entre dos Nodos para definir un grafo.", MsgBoxStyle.Information, "Algoritmo de Rutas")
            Exit Sub
        ElseIf TotalNodos < 2 Then
            MsgBox("Deben existir al menos dos Nodos y un Arco para definir un grafo.", MsgBoxStyle.Information, "Algoritmo de Rutas")
            Exit Sub
        ElseIf TotalNodosSel < 2 Then
            MsgBox("Debe seleccionar al menos dos Nodos para definir una ruta.", MsgBoxStyle.Information, "Algoritmo de Rutas")
            Exit Sub
        Else
            Cursor = Cursors.WaitCursor

            ' VRP gets its own copy of the node count and labels; later steps read and write VRP,
            ' not Nodos directly.
            VRP.TotalNodos = TotalNodos
            ReDim VRP.Nodos(0 To TotalNodos - 1)
            For i = 0 To TotalNodos - 1
                VRP.Nodos(i).Texto = Nodos(i).Texto
            Next

            ReDim VRP.Distancias(0 To TotalNodos - 1, 0 To TotalNodos - 1)
            ReDim VRP.CaminoMinimo(0 To TotalNodos - 1, 0 To TotalNodos - 1)
            For i = 0 To TotalNodos - 1
                For j = 0 To TotalNodos - 1
                    ' Unconnected pairs keep 1.0E+18 in Distancias.
                    VRP.Distancias(i, j) = 1.0E+18F
                Next
            Next

            For i = 0 To TotalArcos - 1
                ' A self-loop aborts the run, unlike the other handlers, which just skip it. The
                ' wait cursor is restored first because it was already set.
                If Arcos(i).Nd1 = Arcos(i).Nd2 Then
                    MsgBox("Para ejecutar el Algoritmo de Rutas (coste mínimo) debe" + vbNewLine +
                        "eliminar los arcos del grafo de origen-destino mismo nodo.", MsgBoxStyle.Information, "Algoritmo de Rutas")
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                ' Directed, as in the other matrices; a later arc between the same ordered pair
                ' overwrites an earlier one.
                VRP.Distancias(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste
            Next

            VRP.TotalArcos = TotalArcos
            ReDim VRP.Arcos(0 To TotalArcos - 1)
            For i = 0 To TotalArcos - 1
                VRP.Arcos(i).Coste = Arcos(i).Coste
                VRP.Arcos(i).Nd1 = Arcos(i).Nd1
                VRP.Arcos(i).Nd2 = Arcos(i).Nd2
                ' Every arc starts unmarked so that results from a previous run do not carry over.
                VRP.Arcos(i).Solucion = False
            Next

            ' Para obtener el primer nodo seleccionado que se usa como referencia para el efecto "reptante"
            nini = -1
            ' Only selected nodes get Visitar. nini keeps the first selected index in node order;
            ' for example, with nodes 3 and 7 selected, nini=3 and nsel=2.
            nsel = 0
            For i = 0 To TotalNodos - 1
                VRP.Nodos(i).Visitar = False
                VRP.Nodos(i).Solucion = False
                If Nodos(i).Sel = True Then
                    VRP.Nodos(i).Visitar = True
                    If nini = -1 Then nini = i
                    nsel = nsel + 1
                End If
            Next

            ' TotalNodosR is the number of selected nodes.
            VRP.TotalNodosR = nsel

            ' Only the three solving calls below are timed.
            tt = Now

            ' The order matters: shortest paths first, then the reduced graph, then the tour on
            ' that reduced graph.
            VRP.CalculaCaminosMinimos(False)
            VRP.ReduceGrafo()
            VRP.TSPGrafoR()

            ' DateDiff in seconds counts second boundaries crossed, so a run shorter than a second
            ' can report 0 or 1. The variable t is reused later as a loop counter, after its value
            ' has gone into msg.
            t = DateDiff(DateInterval.Second, tt, Now)

            ' Marking runs after timing; nini is the reference passed to MarcaRutas.
            VRP.MarcaCaminos()
            VRP.MarcaRutas(nini)

            ' CopiaGrafoPrevio below runs before any recolouring, so the stored graph keeps the
            ' colours from before this run.
            AlgoritmoMILP = False

            ' Se copian los resultados en el grafo previo para que se pueda restablecer mas adelante
            CopiaGrafoPrevio()

            ' Clears the previous report before the new text is built.
            txtResultadosAlgoritmo = ""

            msg = "DISTANCIA TOTAL MÍNIMA - ALGORITMO DE RUTAS" + vbNewLine +
                "------------------------------------------------------" + vbNewLine +
                vbNewLine
            msg = msg + "Tiempo de proceso = " + CStr(t) + " segundos" + vbNewLine +
                vbNewLine

            ' Se marcan los nodos para dibujar rutas
            For i = 0 To TotalNodos - 1
                ' Solution nodes turn light yellow, and the selected ones among them turn
                ' yellow-green.
                If VRP.Nodos(i).Solucion = True Then
                    Nodos(i).Col = Color.LightGoldenrodYellow
                    If VRP.Nodos(i).Visitar = True Then Nodos(i).Col = Color.YellowGreen
                End If
            Next

            ' Se marcan todos los arcos
            For i = 0 To TotalArcos - 1
                ' Every arc is reset to black at base thickness, so only route arcs stand out
                ' afterwards.
                Arcos(i).Col = Color.Black
                Arcos(i).Grosor = Grafico.TrazoArco
            Next

            ' For each route, adds its origin, cost, destination and text to msg and sums its
            ' cost. costeTotal starts at 0 as an uninitialised Single.
            For n = 0 To VRP.TotalRutas - 1
                ' Buscamos la ruta destino
                msg = msg + "Ruta (" + CStr(n + 1) + "): "
                msg = msg + Nodos(VRP.Rutas(n).Origen).Texto + " -- (" + CStr(VRP.Rutas(n).Coste) + ")--> " + Nodos(VRP.Rutas(n).Destino).Texto + vbNewLine
                msg = msg + VRP.Rutas(n).Texto + vbNewLine

                costeTotal = costeTotal + VRP.Rutas(n).Coste
                ' Se marcan los arcos de la ruta desde los arcos de los caminos de cada ruta
                For t = 0 To VRP.TotalCaminos - 1
                    If VRP.MatrizCaminosRutas(t, n) = True Then
                        For i = 0 To TotalArcos - 1
                            If VRP.MatrizArcosCaminos(i, t) = True Then
                                Arcos(i).Col = VRP.Rutas(n).Color
                                Arcos(i).Grosor = Grafico.TrazoArco + 1
                            End If
                        Next
                    End If
                Next
            Next

            msg = msg + vbNewLine
            ' The total is the sum of the route costs, not of distinct arcs, so a shared arc is
            ' counted once per route.
            msg = msg + "Distancia total = " + CStr(costeTotal) + " unidades" + vbNewLine
            msg = msg + vbNewLine

            ' The report is stored only after every route line and the total have been added.
            txtResultadosAlgoritmo = msg

            ' Se muestra el grafo
            DibujaGrafo()
            ' Redraws with the new colours, then switches to graph mode; after that the solution
            ' graph is copied and the result box and route trackbar are shown.
            ModoGrafico()

            ' Se copia el Grafo de Solución
            CopiaGrafoSolucion()

            ' Se muestra el control Resultados del Algoritmo
            MuestraCajaSolucion()
            ' Se muestra el trackbar
            MuestrackbRutas()

            ' Restores the cursor only on this success path; the early exits above handle their
            ' own cursor.
            Cursor = Cursors.Default

        End If
    End Sub

End Class
