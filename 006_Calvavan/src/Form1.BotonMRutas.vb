' Solves the m-routes problem for the drawn graph and shows the result. It checks the graph and
' the node selection, then copies nodes, arcs and a cost matrix into the shared VRP object. Next
' it asks the user for the number of travellers and the cap on clients per route, and runs
' shortest paths, graph reduction and the multi-route solver on VRP. Finally it reads back routes,
' paths and arc membership from VRP to recolour the form's nodes and arcs, builds a timed text
' report with the total distance, and redraws.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Dijkstra
Imports BellmanFord
Imports Kruskal
Imports Prim
Imports FordFulkerson
Imports FloydWarshall

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub btnAnMRutas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnMRutas.Click
        'Algoritmo de las m-rutas de coste mínimo en un grafo considerando
        'una forma particular del Algoritmo de Dijkstra para el cálculo
        'de caminos mínimos y los caminos resultantes redefinen un grafo
        'diferente, que es introducido en una función multirruta MILP
        '------------------------------------------------------------------
        Dim i, j, VM, M As Long
        Dim solText As String
        Dim viajantes As Long
        Dim TiempoS As Long
        Dim a As Single
        Dim TI As Date

        ' The origin is taken out of the selection count, so the check below counts only the other
        ' nodes. Because this runs before the validations, any early exit leaves the origin
        ' unselected.
        If Nd1S <> -1 AndAlso Nodos(Nd1S).Sel Then
            Nodos(Nd1S).Sel = False
            TotalNodosSel -= 1
        End If

        If Not Grafico.costArco Then
            MsgBox("Para ejecutar el Algoritmo de m-Rutas (coste mínimo) debe activar la opción Coste" & vbCrLf &
                "de los arcos del grafo en el menú Formato/Opciones/Arcos.",
                vbInformation + vbOKOnly, "Algoritmo de m-Rutas")
            Exit Sub
        End If

        If TotalArcos = 0 Then
            MsgBox("Debe existir al menos un Arco entre dos Nodos para definir un grafo.",
            vbInformation + vbOKOnly, "Algoritmo de m-Rutas")
            Exit Sub
        End If

        If TotalNodos < 2 Then
            MsgBox("Deben existir al menos dos Nodos y un Arco para definir un grafo.",
            vbInformation + vbOKOnly, "Algoritmo de m-Rutas")
            Exit Sub
        End If

        ' With the origin already removed from the count, at least two nodes besides the origin
        ' must be selected.
        If TotalNodosSel < 2 Then
            MsgBox("Debe seleccionar al menos dos Nodos para definir las ruta.",
            vbInformation + vbOKOnly, "Algoritmo de m-Rutas")
            Exit Sub
        End If

        If Nd1S = -1 Then
            MsgBox("Debe seleccionar el nodo Origen desde el que comienzan las ruta.",
            vbInformation + vbOKOnly, "Algoritmo de m-Rutas")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        VRP.TotalNodos = TotalNodos
        ReDim VRP.Nodos(TotalNodos - 1)

        For i = 0 To TotalNodos - 1
            VRP.Nodos(i).Texto = Nodos(i).Texto
        Next i

        'Creamos y damos valores iniciales a la matriz de distancias
        ReDim VRP.Distancias(TotalNodos - 1, TotalNodos - 1)
        ReDim VRP.CaminoMinimo(TotalNodos - 1, TotalNodos - 1)

        'Se asignan valores extremos a todos los elementos de esta matriz
        For i = 0 To TotalNodos - 1
            For VM = 0 To TotalNodos - 1
                ' Any ordered pair with no arc keeps this large single-precision value in the
                ' matrix.
                VRP.Distancias(i, VM) = 1000000000000000000.0!
            Next VM
        Next i

        'Se asigna al elemento [i, j] del Grafo, con i = origen, j = destino
        'el coste del arco. Los elementos [i,i] permanecen iguales a cero

        For j = 0 To TotalArcos - 1
            ' One self-loop arc aborts the whole run. The cursor is reset here because it was
            ' switched to the wait cursor above.
            If Arcos(j).Nd1 = Arcos(j).Nd2 Then
                MsgBox("Para ejecutar el Algoritmo de Rutas (coste mínimo) debe" & vbCrLf &
                    "eliminar los arcos del grafo de origen-destino mismo nodo.",
                    vbInformation + vbOKOnly, "Algoritmo de Rutas")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The cost is stored only in the Nd1 to Nd2 direction. If several arcs join the same
            ' ordered pair, the last one in Arcos sets the cost.
            VRP.Distancias(Arcos(j).Nd1, Arcos(j).Nd2) = Arcos(j).Coste
        Next j

        VRP.TotalArcos = TotalArcos
        ReDim VRP.Arcos(TotalArcos - 1)

        For j = 0 To TotalArcos - 1
            VRP.Arcos(j).Coste = Arcos(j).Coste
            VRP.Arcos(j).Nd1 = CInt(Arcos(j).Nd1)
            VRP.Arcos(j).Nd2 = CInt(Arcos(j).Nd2)
            ' Solution flags are cleared so that nothing from an earlier run is reported again.
            VRP.Arcos(j).Solucion = False
        Next j

        Me.Cursor = Cursors.Default

        VM = 0
        For i = 0 To TotalNodos - 1
            VRP.Nodos(i).Visitar = False
            VRP.Nodos(i).Solucion = False
            ' Visitar marks the nodes that the routes must cover, and VM counts them. For example,
            ' the origin plus three selected nodes gives TotalNodosR = 4, so both spin boxes allow
            ' values from 1 to 3.
            If Nodos(i).Sel Or i = Nd1S Then
                VRP.Nodos(i).Visitar = True
                VM = VM + 1
            End If
        Next i
        VRP.TotalNodosR = VM

        Dim frmMTSPdlg As New frmMTSP
        frmMTSPdlg.Text = "Calvavan - Datos para m-Rutas"
        frmMTSPdlg.udNumViajantes.Minimum = 1
        frmMTSPdlg.udNumViajantes.Maximum = VRP.TotalNodosR - 1
        frmMTSPdlg.udNumViajantes.Value = 1
        frmMTSPdlg.udMaxClientes.Minimum = 1
        frmMTSPdlg.udMaxClientes.Maximum = VRP.TotalNodosR - 1
        frmMTSPdlg.udMaxClientes.Value = VRP.TotalNodosR - 1

        frmMTSPdlg.ShowDialog()

        ' On cancel the method returns with nothing computed and the cursor already back to
        ' default.
        If frmMTSPdlg.DialogResult = DialogResult.OK Then
            viajantes = CLng(frmMTSPdlg.udNumViajantes.Value)
            M = CLng(frmMTSPdlg.udMaxClientes.Value)
            frmMTSPdlg.Visible = False
            frmMTSPdlg.Dispose()
        Else
            frmMTSPdlg.Dispose()
            Exit Sub
        End If

        Me.Refresh()

        'Comprobación iniciales
        If (M < 1) Or (M > (VRP.TotalNodosR - 1)) Then
            MsgBox("Valor de Max.Clientes incorrecto: debe ser mayor o igual que 1, y menor o igual que el total de nodos seleccionados." & vbCrLf &
            "Cambie el valor de m y vuelva a intentarlo.",
            vbInformation + vbOKOnly, "Algoritmo m-Rutas")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If

        'Comprobación iniciales
        If (viajantes < 1) Or (viajantes > (VRP.TotalNodosR - 1)) Then
            MsgBox("Valor de m incorrecto: m debe ser mayor o igual que 1, y menor o igual que el total de nodos seleccionados." & vbCrLf &
            "Cambie el valor de m y vuelva a intentarlo.",
            vbInformation + vbOKOnly, "Algoritmo m-Rutas")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Timing starts after the dialog closes, so only the solver calls are measured. DateDiff
        ' counts whole seconds, so short runs report 0.
        TI = Now
        VRP.CalculaCaminosMinimos(False)
        VRP.ReduceGrafo()
        ' The traveller count, the origin and the client cap go only to this last call. The two
        ' calls before it work only on the data already loaded into VRP.
        VRP.MTSPGrafoR(viajantes, Nd1S, M)
        TiempoS = DateDiff(DateInterval.Second, TI, Now)

        VRP.MarcaCaminos()  'Se marca como solución la primera ruta optima que es la única
        VRP.MarcaRutas(Nd1S)

        AlgoritmoMILP = False
        CopiaGrafoPrevio()

        'Escribir Solución
        txtResultadosAlgoritmo = ""
        solText = "DISTANCIA TOTAL MÍNIMA - ALGORITMO DE M-RUTAS" & vbCr & vbLf
        solText += "------------------------------------------------------" & vbCr & vbLf
        solText += vbCr & vbLf
        solText += "Tiempo de proceso = " & TiempoS & " segundos" & vbCr & vbLf & vbCr & vbLf

        ' Solution nodes are painted pale yellow. Those that had to be visited are overridden with
        ' YellowGreen.
        For i = 0 To TotalNodos - 1
            If VRP.Nodos(i).Solucion Then
                Nodos(i).Col = Color.LightGoldenrodYellow
                If VRP.Nodos(i).Visitar Then Nodos(i).Col = Color.YellowGreen
            End If
        Next i

        ' Every arc is reset to black and default width first, so arcs coloured by an earlier run
        ' lose their colour.
        For j = 0 To TotalArcos - 1
            Arcos(j).Col = Color.Black
            Arcos(j).Grosor = Grafico.TrazoArco
        Next j

        ' Each route adds a text line and its cost to the running total a. MatrizCaminosRutas(i,
        ' VM) tells whether path i belongs to route VM, and MatrizArcosCaminos(j, i) tells whether
        ' arc j lies on path i. Their combination selects the arcs to draw in the route colour,
        ' one unit thicker. An arc shared by two routes keeps the colour of the later one.
        For VM = 0 To VRP.TotalRutas - 1
            solText += "Ruta (" & VM + 1 & "): "
            solText += Nodos(VRP.Rutas(VM).Origen).Texto
            solText += " -- (" & VRP.Rutas(VM).Coste & ")--> "
            solText += Nodos(VRP.Rutas(VM).Destino).Texto
            solText += vbCr & vbLf
            solText += VRP.Rutas(VM).Texto
            solText += vbCr & vbLf
            a += VRP.Rutas(VM).Coste
            For i = 0 To VRP.TotalCaminos - 1
                If VRP.MatrizCaminosRutas(i, VM) Then
                    For j = 0 To TotalArcos - 1
                        If VRP.MatrizArcosCaminos(j, i) Then
                            Arcos(j).Col = VRP.Rutas(VM).Color
                            Arcos(j).Grosor = Grafico.TrazoArco + 1
                        End If
                    Next j
                End If
            Next i
        Next VM
        solText += vbCr & vbLf
        ' The total is the sum of the route costs accumulated in the loop above.
        solText += "Distancia total = " & a & " unidades" & vbCr & vbLf
        solText += vbCr & vbLf
        txtResultadosAlgoritmo = solText

        ' The graph is redrawn with the new colours before the solution copy is taken and the
        ' result box and route checkboxes are shown.
        DibujaGrafo()
        ModoGrafico()
        CopiaGrafoSolucion()
        MuestraCajaSolucion()
        MuestrackbRutas()

        Me.Cursor = Cursors.Default
    End Sub

End Class
