' Builds a mixed-integer linear model for the m travelling salesmen problem on the current graph,
' solves it and paints the resulting routes. MTSP indexes the arcs in a node-by-node matrix,
' checks the inputs, then writes the objective, the degree constraints, the MTZ ordering
' constraints and the bounds as lp-format text. That text is saved to a file in the current
' directory and passed to ResuelveFichero_CalvavanLP. SolucionModeloLP is then read by position to
' mark the chosen arcs, which are walked from Nd1S to split them into routes whose distances are
' appended to txtResultadosAlgoritmo.
Imports Calvavan.Form1
Imports Dijkstra
Imports Kruskal
Imports Prim
Imports BellmanFord
Imports FordFulkerson
Imports FloydWarshall

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Modulo m-TSP: problema de m-Viajantes de Comercio (Distancia mínima, restricción MTZ)"


#End Region

#Region "Cas M-TSP"

    ''' <summary>
    ''' NumViajantes is the number of arcs that must leave and enter NodoOrigen, and MaxClientes is
    ''' the big-M coefficient of the ordering constraints. Results go to shared form state (Arcos
    ''' colours and widths, txtResultadosAlgoritmo, TiempoModelado, AlgoritmoMILP), not to a return
    ''' value.
    ''' </summary>
    Public Sub MTSP(ByVal NumViajantes As Long, ByVal NodoOrigen As Long, ByVal MaxClientes As Long)
        Dim n As Integer
        Dim m As Integer
        Dim k As Integer
        Cursor = Cursors.WaitCursor

        'Calculamos el modelo lineal LP
        Dim DistMatrix(TotalNodos - 1, TotalNodos - 1) As Long
        Dim n1 As Integer
        Dim n2 As Long
        Dim sFuncionObjetivo As String
        Dim numRestr As Long
        Dim GradoNodoE() As Long
        Dim GradoNodoS() As Long
        ReDim GradoNodoE(TotalNodos - 1)
        ReDim GradoNodoS(TotalNodos - 1)
        'Inicialización
        n2 = 0
        For m = 0 To TotalNodos - 1
            GradoNodoE(m) = 0
            GradoNodoS(m) = 0
            For k = 0 To TotalNodos - 1
                ' A cell holds the index of the arc from row node to column node, not a distance;
                ' -1 means no such arc.
                DistMatrix(m, k) = -1
            Next
        Next

        'Construimos Matriz de Distancias
        For m = 0 To TotalArcos - 1
            ' Self-loops are left out of the matrix, the degree counts, the objective and the
            ' integer list. With two parallel arcs between the same nodes, the later index
            ' overwrites the earlier one in the matrix, but both are counted in the degrees.
            If Arcos(m).Nd1 <> Arcos(m).Nd2 Then
                ' GradoNodoE counts arcs leaving a node and GradoNodoS counts arcs entering it.
                DistMatrix(Arcos(m).Nd1, Arcos(m).Nd2) = m
                GradoNodoE(Arcos(m).Nd1) += 1
                GradoNodoS(Arcos(m).Nd2) += 1
            End If
        Next

        ' Each failed check restores the arrow cursor and leaves before any model text is built.
        If NodoOrigen < 0 Or NodoOrigen > TotalNodos - 1 Then
            MsgBox("Nodo Origen incorrecto." & vbNewLine & "Seleccione un nodo origen del grafo y vuelva a intentarlo.", vbInformation, "Problema m-TSP")
            Cursor = Cursors.Arrow
            Exit Sub
        End If

        If MaxClientes < 1 Or MaxClientes > TotalNodos Then
            MsgBox("Valor de Max.Clientes incorrecto: debe ser mayor o igual que 1, y menor o igual que el Total de Nodos." & vbNewLine & "Cambie el valor de m y vuelva a intentarlo.", vbInformation, "Problema m-TSP")
            Cursor = Cursors.Arrow
            Exit Sub
        End If

        If NumViajantes < 1 Or NumViajantes > TotalNodos Then
            MsgBox("Valor de m incorrecto: m debe ser mayor o igual que 1, y menor o igual que el Total de Nodos." & vbNewLine & "Cambie el valor de m y vuelva a intentarlo.", vbInformation, "Problema m-TSP")
            Cursor = Cursors.Arrow
            Exit Sub
        End If

        For m = 0 To TotalNodos - 1
            ' n2 ends up as the number of non-loop arcs, which is later used to place commas in
            ' the int declaration.
            n2 = n2 + GradoNodoE(m)
            ' Every node needs at least one outgoing and one incoming arc, or the constraints
            ' equating its in-flow and out-flow to 1 could not hold.
            If GradoNodoE(m) = 0 Or GradoNodoS(m) = 0 Then
                MsgBox("En este grafo existen nodos no conectados completamente." & vbNewLine & "Elimine los nodos sueltos, o conéctelos con al menos" & vbNewLine & "un arco de entrada y otro de salida.", vbInformation, "Problema m-TSP")
                Cursor = Cursors.Arrow
                Exit Sub
            End If
        Next
        If Not Grafico.costArco Then
            MsgBox("Para resolver el Problema m-Viajantes de Comercio (distancia mínima) mediante" & vbNewLine & "MILP debe activar las opciones de Coste, de los arcos del grafo en el menú" & vbNewLine & " Formato/Opciones/Arcos.", vbInformation, "Problema m-TSP")
            Cursor = Cursors.Arrow
            Exit Sub
        End If

        Dim FechHoraIni As DateTime = Now
        Dim sAux As String

        sFuncionObjetivo = ""
        sAux = ""

        'FUNCION OBJETIVO
        sFuncionObjetivo = "min: "
        For m = 0 To TotalArcos - 1
            If Arcos(m).Nd1 <> Arcos(m).Nd2 Then
                ' Non-negative costs get an explicit plus sign, while negative ones carry their
                ' own minus from ToString. For example, cost 5 gives " +5" and cost -2 gives "-2",
                ' each followed directly by the arc variable name.
                If Arcos(m).Coste >= 0 Then sAux = " +" & Arcos(m).Coste.ToString
                If Arcos(m).Coste < 0 Then sAux = Arcos(m).Coste.ToString
                sFuncionObjetivo = sFuncionObjetivo & sAux & DaNombreArco(m)
            End If
        Next
        sFuncionObjetivo &= ";" & vbNewLine

        'RESTRICCIONES
        sFuncionObjetivo &= vbNewLine

        'RestriccionB
        numRestr = 0
        For m = 0 To TotalNodos - 1
            ' For each node other than the origin, the arcs entering it must sum to exactly 1, so
            ' it is visited once.
            If GradoNodoS(m) > 0 AndAlso m <> NodoOrigen Then
                numRestr = numRestr + 1
                sFuncionObjetivo = sFuncionObjetivo & "r" & numRestr.ToString & ": "
                For n = 0 To TotalNodos - 1
                    If DistMatrix(n, m) > -1 Then
                        sFuncionObjetivo = sFuncionObjetivo & " +" & DaNombreArco(DistMatrix(n, m))
                    End If
                Next
                sFuncionObjetivo &= " = 1"
                sFuncionObjetivo &= ";" & vbNewLine
            End If
        Next

        'RestriccionC
        For m = 0 To TotalNodos - 1
            ' Likewise, the arcs leaving each non-origin node must sum to 1.
            If GradoNodoE(m) > 0 AndAlso m <> NodoOrigen Then
                numRestr = numRestr + 1
                sFuncionObjetivo = sFuncionObjetivo & "r" & numRestr.ToString & ": "
                For n = 0 To TotalNodos - 1
                    If DistMatrix(m, n) > -1 Then
                        sFuncionObjetivo = sFuncionObjetivo & " +" & DaNombreArco(DistMatrix(m, n))
                    End If
                Next
                sFuncionObjetivo &= " = 1"
                sFuncionObjetivo &= ";" & vbNewLine
            End If
        Next
        sFuncionObjetivo &= vbNewLine

        'RestriccionD
        numRestr = numRestr + 1
        ' The arcs entering the origin must sum to NumViajantes, so every salesman returns there.
        sFuncionObjetivo = sFuncionObjetivo & "r" & numRestr.ToString & ": "
        For m = 0 To TotalNodos - 1
            If m <> NodoOrigen Then
                n = NodoOrigen
                If DistMatrix(m, n) > -1 Then
                    sFuncionObjetivo = sFuncionObjetivo & " +" & DaNombreArco(DistMatrix(m, n))
                End If
            End If
        Next
        sFuncionObjetivo = sFuncionObjetivo & " = " & NumViajantes
        sFuncionObjetivo &= ";" & vbNewLine

        'RestriccionE
        numRestr = numRestr + 1
        ' The arcs leaving the origin must also sum to NumViajantes, giving exactly that many
        ' routes.
        sFuncionObjetivo = sFuncionObjetivo & "r" & numRestr.ToString & ": "
        For n = 0 To TotalNodos - 1
            If n <> NodoOrigen Then
                m = NodoOrigen
                If DistMatrix(m, n) > -1 Then
                    sFuncionObjetivo = sFuncionObjetivo & " +" & DaNombreArco(DistMatrix(m, n))
                End If
            End If
        Next
        sFuncionObjetivo = sFuncionObjetivo & " = " & NumViajantes
        sFuncionObjetivo &= ";" & vbNewLine
        sFuncionObjetivo &= vbNewLine

        ' These are the MTZ constraints u_i - u_j + M·x_ij <= M - 1, with M = MaxClientes, written
        ' for every arc between two non-origin nodes. With M = 4 and x_ij = 1, this gives u_j >=
        ' u_i + 1, which rules out cycles that avoid the origin. With x_ij = 0, it relaxes to u_i
        ' - u_j <= 3.
        For n1 = 0 To TotalNodos - 1
            If GradoNodoE(n1) > 0 Then
                For n = 0 To TotalNodos - 1
                    If Not n = NodoOrigen And Not n1 = NodoOrigen Then
                        If DistMatrix(n1, n) > -1 Then
                            m = DistMatrix(n1, n)
                            numRestr = numRestr + 1
                            sFuncionObjetivo = sFuncionObjetivo & "r" & numRestr.ToString & ": "
                            sFuncionObjetivo = sFuncionObjetivo & "u" & Arcos(m).Nd1.ToString & " -u" & Arcos(m).Nd2.ToString & " +" & MaxClientes.ToString & DaNombreArco(m)
                            sFuncionObjetivo = sFuncionObjetivo & " <= "
                            sFuncionObjetivo = sFuncionObjetivo & MaxClientes - 1
                            sFuncionObjetivo &= ";" & vbNewLine
                        End If
                    End If
                Next
            End If
        Next
        sFuncionObjetivo &= vbNewLine

        'Entero
        For n1 = 0 To TotalNodos - 1
            ' The order variables u exist only for non-origin nodes and are bounded below by zero.
            If Not n1 = NodoOrigen Then
                numRestr = numRestr + 1
                sFuncionObjetivo = sFuncionObjetivo & "r" & numRestr.ToString & ": "
                sFuncionObjetivo = sFuncionObjetivo & "u" & n1
                sFuncionObjetivo = sFuncionObjetivo & " >= 0"
                sFuncionObjetivo &= ";" & vbNewLine
            End If
        Next
        ' The Replace that follows turns locale decimal commas in the costs into dots. It runs
        ' before the int line is written, so the commas that separate that list are kept.
        sFuncionObjetivo &= vbNewLine

        'Binario
        sFuncionObjetivo = sFuncionObjetivo.Replace(",", ".")
        ' These two loops bound every arc variable between 0 and 1, including self-loops. Together
        ' with the int declaration, this makes the variables binary.
        For m = 0 To TotalArcos - 1
            numRestr = numRestr + 1
            sFuncionObjetivo = sFuncionObjetivo & "r" & numRestr.ToString & ": "
            sFuncionObjetivo = sFuncionObjetivo & DaNombreArco(m)
            sFuncionObjetivo = sFuncionObjetivo & " <= 1"
            sFuncionObjetivo &= ";" & vbNewLine
        Next

        For m = 0 To TotalArcos - 1
            numRestr = numRestr + 1
            sFuncionObjetivo = sFuncionObjetivo & "r" & numRestr.ToString & ": "
            sFuncionObjetivo = sFuncionObjetivo & DaNombreArco(m)
            sFuncionObjetivo = sFuncionObjetivo & " >= 0"
            sFuncionObjetivo &= ";" & vbNewLine
        Next
        sFuncionObjetivo &= vbNewLine

        sFuncionObjetivo &= "int "
        numRestr = 0
        For m = 0 To TotalArcos - 1
            If Arcos(m).Nd1 <> Arcos(m).Nd2 Then
                numRestr = numRestr + 1
                sFuncionObjetivo = sFuncionObjetivo & DaNombreArco(m)
                ' Because n2 counts the same non-loop arcs, no comma follows the last name. For
                ' example, with 3 arcs the list is "a, b, c".
                If numRestr < n2 Then
                    sFuncionObjetivo = sFuncionObjetivo & ", "
                End If
            End If
        Next
        sFuncionObjetivo = sFuncionObjetivo & ";" & vbNewLine

        Dim FechHoraFin As DateTime = Now
        Dim TimeNow As TimeSpan = FechHoraFin.Subtract(FechHoraIni)


        ' The modelling time is stored in whole seconds.
        TiempoModelado = DateDiff(DateInterval.Second, FechHoraIni, Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

        Call EscribeFicheroTexto(CurDir() & "\CalvavanLP~.lp", "")
        Call EscribeFicheroTexto(CurDir() & "\CalvavanLP~.lp", sFuncionObjetivo)

        ' The title passed with the file shows the number of salesmen, the origin node's text and
        ' MaxClientes.
        Call ResuelveFichero_CalvavanLP(CurDir() & "\CalvavanLP~.lp", "PROBLEMA DE " & NumViajantes & "-VIAJANTES DE COMERCIO (" & Nodos(NodoOrigen).Texto & "=Origen, " & MaxClientes & "=Max.Clientes)")

        AlgoritmoMILP = True

        Call CopiaGrafoPrevio()

        Dim ArcosSolución() As Boolean
        Dim ArcosRuta() As Boolean
        Dim cont As Long
        cont = 0
        ReDim ArcosSolución(TotalArcos - 1)
        ReDim ArcosRuta(TotalArcos - 1)
        Dim NumNodos As Long
        'Pasamos la el resultado a los Arcos
        Dim sB As String
        Dim sC As String
        For m = 0 To TotalArcos - 1
            Arcos(m).Col = Color.Black
            Arcos(m).Grosor = Grafico.TrazoArco
            sB = DaNombreArco(m) & "                 "
            sC = DaNombreArco(m) & ":: " & Nodos(Arcos(m).Nd1).Texto & " --> " & Nodos(Arcos(m).Nd2).Texto & " = "
            ' In the solver text, the padded arc name is replaced by a label that shows the arc's
            ' end nodes.
            txtResultadosAlgoritmo = txtResultadosAlgoritmo.Replace(sB, sC)
            ArcosSolución(m) = False
            ArcosRuta(m) = False
            If Arcos(m).Nd1 <> Arcos(m).Nd2 Then
                cont = cont + 1
                ' cont counts only non-loop arcs, in arc order. This matches the order in which
                ' they were written into the objective, so the solution value at position cont is
                ' read for arc m on that assumption.
                If SolucionModeloLP(cont) = 1 Then
                    Arcos(m).Col = CFGColorRutas(1)
                    Arcos(m).Grosor = CFGTrazoRutas
                    ArcosRuta(m) = True
                    ' NumNodos counts chosen arcs, and the route walk below stops when all of them
                    ' have been consumed.
                    NumNodos = NumNodos + 1
                End If
            End If
        Next

        'BUSCO LOS ARCOS DE LA RUTA DE SOLUCIÓN AL PROBLEMA M-TSP
        Dim NumRuta As Long
        NumRuta = 0
        Dim ND As Long
        ' The walk starts at Nd1S, and a route is closed when an arc arrives back at Nd1S.
        ND = Nd1S
        Dim NDF As Long
        Dim aid As Color
        aid = Color.Green
        Dim NAC As Long
        Dim CosteRuta As Single
        Dim CosteTotal As Single
        NAC = 0
        txtResultadosAlgoritmo &= vbNewLine & "Rutas Solución:" & vbNewLine
        CosteRuta = 0
        CosteTotal = 0
        ' Each pass takes the first unused chosen arc leaving ND, marks it used, paints it, adds
        ' its cost and moves ND to its head. Exit For restarts the scan from arc 0 at the new
        ' node.
        While NAC < NumNodos
            For m = 0 To TotalArcos - 1
                If Not ArcosSolución(m) And ArcosRuta(m) And Arcos(m).Nd1 = ND Then
                    ND = Arcos(m).Nd2
                    NDF = Arcos(m).Nd2
                    ArcosSolución(m) = True
                    Arcos(m).Col = aid
                    CosteRuta = CosteRuta + Arcos(m).Coste
                    CosteTotal = CosteTotal + Arcos(m).Coste
                    ' A route header is printed only when the arc leaves Nd1S, that is, at the
                    ' start of each route.
                    If Arcos(m).Nd1 = Nd1S Then txtResultadosAlgoritmo &= "Ruta (" & NumRuta + 1 & "): "
                    txtResultadosAlgoritmo &= Nodos(Arcos(m).Nd1).Texto & ", "
                    ' On return to Nd1S, the route's distance is printed and its running total is
                    ' reset, while CosteTotal keeps accumulating.
                    If NDF = Nd1S Then
                        txtResultadosAlgoritmo &= Nodos(Arcos(m).Nd2).Texto & vbNewLine
                        txtResultadosAlgoritmo &= "Distancia = " & CosteRuta & vbNewLine & vbNewLine
                        CosteRuta = 0
                        ' The first route is drawn green, and route k+1 uses CFGColorRutas(k) up
                        ' to 25. Beyond that, the colour is random, including its alpha.
                        If NumRuta + 1 <= 25 Then
                            aid = CFGColorRutas(NumRuta + 1)
                        Else
                            aid = Color.FromArgb(Int(Rnd() * 255), Int(Rnd() * 255), Int(Rnd() * 255), Int(Rnd() * 255))
                        End If
                        NumRuta = NumRuta + 1
                    End If
                    NAC = NAC + 1
                    Exit For
                End If
            Next
        End While
        txtResultadosAlgoritmo &= "Distancia total = " & CosteTotal & vbNewLine

        ' Once the arcs are recoloured, the graph is redrawn and the solution state is saved
        ' before the result box is shown.
        Call DibujaGrafo()
        Call ModoGrafico()

        Call CopiaGrafoSolucion()

        Call MuestraCajaSolucion()

        Cursor = Cursors.Default

    End Sub

#End Region

End Class
