' Lays out the graph on its canvas and turns graph problems into solver runs whose results are
' drawn back onto the arcs. FormatoAjustar shifts the nodes into a margin-padded box and then
' either centres them or resizes the canvas. The FordFulkerson1 and FloydWarshall1 Fin handlers
' copy result matrices onto the arcs. Transbordo and TSP write an LP-format text model with one
' variable per arc, named by DaNombreArco, and pass the file to ResuelveFichero_CalvavanLP. Each
' then reads SolucionModeloLP by position to colour arcs and relabels variables in
' txtResultadosAlgoritmo. Every result path calls CopiaGrafoPrevio before changing arcs, then
' DibujaGrafo, ModoGrafico, CopiaGrafoSolucion and MuestraCajaSolucion.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "<: Algoritmos :>"

#End Region
#Region "Variables"
#End Region
#Region "<: Herramientas :>"
    ''' <summary>
    ''' Moves every node so that the bounding box of all node circles starts 50 units in from the
    ''' canvas origin. If Centrado is set, the box is instead centred in the current
    ''' Grafico.TapizX/TapizY. Otherwise the canvas is resized to the box plus both margins, with a
    ''' minimum of 100 per axis.
    ''' </summary>
    Public Sub FormatoAjustar(ByVal Centrado As Boolean, ByVal Redibuja As Boolean)
        Dim TapizX0 As Single, TapizY0 As Single, i As Integer
        Dim iniX As Single, iniY As Single, finX As Single, finY As Single
        Dim colX As Single, colY As Single, desGX As Single, desGY As Single
        ' With fewer than two nodes nothing is moved and the canvas keeps its size.
        If TotalNodos < 2 Then Exit Sub

        colX = 50.0!
        colY = 50.0!

        ' The bounds start at plus and minus 10^18, so the first node always replaces them.
        iniX = 10 ^ 18
        iniY = 10 ^ 18
        finX = -1 * 10 ^ 18
        finY = -1 * 10 ^ 18

        For i = 0 To TotalNodos - 1
            ' Each bound includes the node radius, so whole circles, not just centres, stay inside
            ' the margin.
            If Nodos(i).X - Nodos(i).Radio < iniX Then iniX = Nodos(i).X - Nodos(i).Radio
            If Nodos(i).Y - Nodos(i).Radio < iniY Then iniY = Nodos(i).Y - Nodos(i).Radio
            If Nodos(i).X + Nodos(i).Radio > finX Then finX = Nodos(i).X + Nodos(i).Radio
            If Nodos(i).Y + Nodos(i).Radio > finY Then finY = Nodos(i).Y + Nodos(i).Radio
        Next i

        ' Example: if the circle edges span X 20..210, then iniX=20, TapizX0=-30 and every node
        ' gains 30, putting the left edge at 50.
        TapizX0 = iniX - colX
        TapizY0 = iniY - colY
        If Centrado = True Then
            ' Half the spare canvas width. With TapizX=500 and a box width of 190+100=290,
            ' desGX=105, so TapizX0 becomes -135 and the left edge lands at 155.
            desGX = (Grafico.TapizX - (finX - iniX + 2 * colX)) / 2.0!
            desGY = (Grafico.TapizY - (finY - iniY + 2 * colY)) / 2.0!
            TapizX0 -= desGX
            TapizY0 -= desGY
        End If

        For i = 0 To TotalNodos - 1
            Nodos(i).X -= TapizX0
            Nodos(i).Y -= TapizY0
        Next i

        If Centrado = False Then
            ' In the non-centred example above, the width becomes 290. A box smaller than 100
            ' still gets a 100-unit canvas.
            If finX - iniX + 2 * colX >= 100 Then Grafico.TapizX = finX - iniX + 2 * colX Else Grafico.TapizX = CSng(100.0!)
            If finY - iniY + 2 * colY >= 100 Then Grafico.TapizY = finY - iniY + 2 * colY Else Grafico.TapizY = CSng(100.0!)
        End If

        ' Redibuja lets callers adjust positions repeatedly and repaint only once.
        If Redibuja = True Then
            DibujaGrafo()
            ModoGrafico()
        End If
    End Sub
#End Region

#Region "Flujo Máximo"
    'más información de FordFulkerson en http://es.wikipedia.org/wiki/Algoritmo_de_Ford-Fulkerson
    ' y en http://www.geeksforgeeks.org/ford-fulkerson-algorithm-for-maximum-flow-problem/
    ' y en http://dl.acm.org/citation.cfm?doid=321694.321699
    Private Sub FordFulkerson1_Fallo(TextoError As String) Handles FordFulkerson1.Fallo
        MsgBox(TextoError, vbExclamation, "Error en el proceso FordFulkerson")
    End Sub
    ''' <summary>
    ''' Loads a flow result onto the arcs. MatrizArcosMinimos(a, b) is read as the flow on the arc
    ''' from node a to node b and stored in that arc's Min, which is then shown instead of cost.
    ''' </summary>
    Private Sub FordFulkerson1_Fin(TextoRespuesta As String, MatrizArcosMinimos As Array) Handles FordFulkerson1.Fin
        Dim i As Integer, nodo1 As Integer, nodo2 As Integer
        txtResultadosAlgoritmo = "" : txtResultadosAlgoritmo = TextoRespuesta : AlgoritmoMILP = False
        ' The pre-solution graph is saved before any arc is recoloured or its Min overwritten.
        CopiaGrafoPrevio()
        ' Every arc is reset to the plain style first, so colours from an earlier run do not
        ' survive.
        For i = 0 To TotalArcos - 1
            Arcos(i).Col = Color.Black
            Arcos(i).Grosor = Grafico.TrazoArco
        Next i
        'dibuja grafo resultado Flujo Máximo FordFulkerson
        Grafico.BArco = False  'resalto mínimos de arcos
        Grafico.minArco = True
        Grafico.costArco = False
        ' For each matrix cell, only the first arc with matching end nodes is updated because of
        ' Exit For. Parallel arcs between the same pair keep their old Min.
        For nodo1 = 0 To UBound(MatrizArcosMinimos, 1)
            For nodo2 = 0 To UBound(MatrizArcosMinimos, 2)
                For i = 0 To TotalArcos - 1
                    If Arcos(i).Nd1 = nodo1 And Arcos(i).Nd2 = nodo2 Then
                        Arcos(i).Min = MatrizArcosMinimos(nodo1, nodo2)
                        ' Any positive flow is first marked as non-saturated.
                        If Arcos(i).Min > 0 Then
                            Arcos(i).Col = CFGColorFlujosNoSat
                            Arcos(i).Grosor = CFGTrazoFlujosNoSat
                        End If
                        ' This test runs after the previous one, so an arc whose flow equals its
                        ' capacity takes the saturated style instead.
                        If Arcos(i).Min = Arcos(i).Max Then
                            Arcos(i).Col = CFGColorFlujos
                            Arcos(i).Grosor = CFGTrazoFlujos
                        End If
                        Exit For
                    End If
                Next i
            Next nodo2
        Next nodo1
        DibujaGrafo()
        ModoGrafico()
        ' The solution copy is taken only after drawing, so it holds the recoloured arcs.
        CopiaGrafoSolucion()
        MuestraCajaSolucion()
    End Sub
#End Region


#Region "Floyd"
    Private Sub FloydWarshall1_Fallo(TextoError As String) Handles FloydWarshall1.Fallo
        MsgBox(TextoError, vbExclamation, "Error en el proceso FloydWarshall")
    End Sub
    ''' <summary>
    ''' Draws a shortest-path result: a matrix cell equal to 1 marks the arc from node1 to node2 as
    ''' part of the path. Costs stay visible on the arcs.
    ''' </summary>
    Private Sub FloydWarshall1_Fin(TextoRespuesta As String, MatrizArcosMinimos As Array) Handles FloydWarshall1.Fin
        Dim i As Integer, nodo1 As Integer, nodo2 As Integer

        txtResultadosAlgoritmo = "" : txtResultadosAlgoritmo = TextoRespuesta : AlgoritmoMILP = False
        CopiaGrafoPrevio()
        For i = 0 To TotalArcos - 1
            Arcos(i).Col = Color.Black
            Arcos(i).Grosor = Grafico.TrazoArco
        Next i

        'dibuja el camino con menor coste en el grafo
        Grafico.BArco = False  'resalto mínimos de arcos
        Grafico.costArco = True
        For nodo1 = 0 To UBound(MatrizArcosMinimos, 1)
            For nodo2 = 0 To UBound(MatrizArcosMinimos, 2)
                ' Cells with any other value leave the arc in the plain style set above.
                If MatrizArcosMinimos(nodo1, nodo2) = 1 Then
                    For i = 0 To TotalArcos - 1
                        If Arcos(i).Nd1 = nodo1 And Arcos(i).Nd2 = nodo2 Then
                            Arcos(i).Grosor = CFGTrazoCaminos
                            Arcos(i).Col = CFGColorCaminos
                            Exit For
                        End If
                    Next i
                End If
            Next nodo2
        Next nodo1
        DibujaGrafo()
        ModoGrafico()
        CopiaGrafoSolucion()
        MuestraCajaSolucion()
    End Sub
#End Region

#Region "<:Transbordo Min coste:>"
#Region "<: Flujo Máximo Fordfulkerson :>"
    ''' <summary>
    ''' Builds and solves a min-cost transshipment LP. It has one flow variable per arc, a flow
    ''' balance row per node, optional Min/Max bounds and non-negativity. Arcs carrying positive
    ''' flow are then highlighted and the solver report is relabelled with node names.
    ''' </summary>
    Public Sub Transbordo()
        Dim NumArcos As Long
        Dim k As Integer, i As Integer, j As Integer
        Dim Rest As String, coste As String
        Dim tiempo As TimeSpan, tact As DateTime
        ' ArcoArco(a, b) holds the index of the arc from a to b, or -1 if there is none. When
        ' several arcs join the same pair, the last one listed wins.
        Dim ArcoArco(TotalNodos - 1, TotalNodos - 1) As Long
        Dim nr As Long
        Dim EntranteArco(TotalNodos - 1) As Long
        Dim SaliendoArco(TotalNodos - 1) As Long
        Dim a1 As String
        Dim a2 As String
        Dim total_suministro As Single
        Dim total_demanda As Single
        NumArcos = 0
        For i = 0 To TotalNodos - 1
            EntranteArco(i) = 0 : SaliendoArco(i) = 0
            For j = 0 To TotalNodos - 1
                ArcoArco(i, j) = -1
            Next j
        Next i

        For k = 0 To TotalArcos - 1
            ArcoArco(Arcos(k).Nd1, Arcos(k).Nd2) = k
            ' EntranteArco counts arcs leaving the node (Nd1) and SaliendoArco counts arcs
            ' arriving (Nd2), whatever the names suggest. A node is rejected below only when both
            ' counts are zero.
            EntranteArco(Arcos(k).Nd1) += 1
            SaliendoArco(Arcos(k).Nd2) += 1
        Next k

        For i = 0 To TotalNodos - 1
            NumArcos += EntranteArco(i)
            If EntranteArco(i) = 0 And SaliendoArco(i) = 0 Then
                MsgBox("En este grafo existen nodos no conectados." + vbCrLf + "Elimine los nodos sueltos o conéctelos.", vbInformation, "Problema de Transbordo")
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
        Next i

        If Grafico.costArco = False Then
            MsgBox("Para resolver el problema de Transbordo (coste mínimo) mediante LP" + vbCrLf + "debe activar las opciones de Coste, de los arcos del grafo en " + vbCrLf + "el menú Formato/Opciones/Arcos.", vbInformation, "Transbordo - LP")
            Exit Sub
        End If
        If Grafico.costNodo = False Then
            MsgBox("Para resolver el problema de Transbordo (coste mínimo) mediante LP" + vbCrLf + "debe activar la opción Valor de los nodos del grafo en el menú " + vbCrLf + "Formato/Opciones/Nodos.", vbInformation, "Transbordo - LP")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        'control de equilibrio del recurso en el grafo - suministro >= demanda
        For i = 0 To TotalNodos - 1
            If Nodos(i).Valor < 0 Then total_suministro += -Nodos(i).Valor
            If Nodos(i).Valor > 0 Then total_demanda += Nodos(i).Valor
        Next i
        ' Example: values -8, 3, 0, 4 give supply 8 and demand 7, so the model is built. Values -5
        ' and 6 stop here.
        If total_suministro < total_demanda Then
            MsgBox("Parece que este problema de Transbordo no está equilibrado. Recuerde que:" + vbCrLf _
            + "El suministro total debe ser >= demanda total." + vbCrLf _
            + "El suministro se indica como valor del nodo con signo menos (-)." + vbCrLf _
            + "La demanda se indica como valor del nodo con signo más (+)." + vbCrLf _
            + "El transbordo se indica como valor del nodo con un cero (0).", vbInformation, "Transbordo - LP")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If
        If Grafico.minArco = False Then
            MsgBox("En este problema de Transbordo (coste mínimo) mediante LP" + vbCrLf + "no se considerará la restricción de flujo mínimo en los arcos.", vbInformation, "Transbordo - LP")
        End If
        If Grafico.maxArco = False Then
            MsgBox("En este problema de Transbordo (coste mínimo) mediante LP" + vbCrLf + "no se considerará la restricción de flujo máximo en los arcos.", vbInformation, "Transbordo - LP")
        End If

        tact = Now

        coste = ""
        Rest = "min: "
        ' Objective terms: a non-negative cost gets an explicit " +", while a negative cost
        ' already carries its minus sign from ToString. Example: cost 3 on the arc from 0 to 2
        ' adds " +3x_0_2".
        For k = 0 To TotalArcos - 1
            If Arcos(k).Coste >= 0 Then coste = " +" & Arcos(k).Coste.ToString
            If Arcos(k).Coste < 0 Then coste = Arcos(k).Coste.ToString
            Rest = Rest & coste & DaNombreArco(k)
        Next k
        Rest = Rest + ";" + vbCrLf
        Rest = Rest + vbCrLf
        'restricciones de suministro -------
        nr = 0
        For i = 0 To TotalNodos - 1
            nr += 1 : Rest = Rest & "r" & nr.ToString & ": "
            For j = 0 To TotalNodos - 1
                ' Each node row is inflow minus outflow >= node value. A supply node with value -5
                ' may therefore ship out up to 5 net, and a demand node with value 3 must receive
                ' at least 3 net.
                If ArcoArco(j, i) > -1 Then Rest = Rest & " +" & DaNombreArco(ArcoArco(j, i))
                If ArcoArco(i, j) > -1 Then Rest = Rest & " -" & DaNombreArco(ArcoArco(i, j))
            Next j
            Rest = Rest & " >= " + Nodos(i).Valor.ToString
            Rest = Rest + ";" + vbCrLf
        Next i
        Rest = Rest + vbCrLf

        'Flujos disponibles en arcos para cada camino
        For k = 0 To TotalArcos - 1
            If Arcos(k).Min > Arcos(k).Max Then
                MsgBox("Asegúrese de que para todos los arcos del grafo, las " + vbCrLf _
                   + "capacidades mínimas sean <= capacidades máximas.", vbInformation, "Problema de Transbordo")
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' An arc with Min equal to Max becomes one equality row if either bound option is on.
            ' Otherwise each enabled bound gets its own row.
            If Arcos(k).Min = Arcos(k).Max Then
                If Grafico.minArco Or Grafico.maxArco Then
                    nr += 1 : Rest = Rest & "r" & nr.ToString & ": "
                    Rest = Rest + DaNombreArco(k) + " =" + Arcos(k).Min.ToString
                    Rest = Rest + ";" + vbCrLf
                End If
            Else
                If Grafico.minArco Then
                    nr += 1 : Rest = Rest & "r" & nr.ToString & ": "
                    Rest = Rest + DaNombreArco(k) + " >=" + Arcos(k).Min.ToString
                    Rest = Rest + ";" + vbCrLf
                End If
                If Grafico.maxArco Then
                    nr += 1 : Rest = Rest & "r" & nr.ToString & ": "
                    Rest = Rest + DaNombreArco(k) + " <=" + Arcos(k).Max.ToString
                    Rest = Rest + ";" + vbCrLf
                End If
            End If
        Next k
        Rest = Rest + vbCrLf
        ' Explicit non-negativity rows for every flow variable.
        For k = 0 To TotalArcos - 1
            nr += 1 : Rest = Rest & "r" & nr.ToString & ": "
            Rest = Rest + DaNombreArco(k) + " >=0;" + vbCrLf
        Next k


        ' Numbers written with a comma decimal separator by the current culture are turned into
        ' dots, since the LP text is written with dots.
        Rest = Rest.Replace(",", ".")
        tiempo = Now.Subtract(tact)
        ' Takes the whole TimeSpan in seconds, the unit the report shows, rounded. 1.25 s gives 1.
        TiempoModelado = tiempo.TotalSeconds
        ' Writing an empty string first clears the previous model file before the new text is
        ' written.
        EscribeFicheroTexto(CurDir() + "\CalvavanLP~.lp", "")
        EscribeFicheroTexto(CurDir() + "\CalvavanLP~.lp", Rest)
        ResuelveFichero_CalvavanLP(CurDir() + "\CalvavanLP~.lp", "PROBLEMA DEL TRANSBORDO")

        AlgoritmoMILP = True
        CopiaGrafoPrevio()
        'dibuja camino con menor coste en el grafo
        nr = 0
        ' The value at position k+1 is taken as arc k's flow. This relies on variables being
        ' numbered in the order they first appear in the objective, which is arc order.
        For k = 0 To TotalArcos - 1
            Arcos(k).Col = Color.Black
            Arcos(k).Grosor = Grafico.TrazoArco
            nr += 1
            If SolucionModeloLP(nr) > 0.0# Then
                Arcos(k).Col = CFGColorFlujos
                Arcos(k).Grosor = CFGTrazoFlujos
            End If
        Next k
        For i = 0 To TotalNodos - 1
            For j = 0 To TotalNodos - 1
                If ArcoArco(j, i) > -1 Then
                    ' Replaces a variable name followed by 17 spaces in the solver report with
                    ' "name:: from --> to = ", giving readable arc labels. Each pair is visited
                    ' from both ends, and the second replacement finds nothing left to change.
                    a1 = DaNombreArco(ArcoArco(j, i)) + "                 " : a2 = DaNombreArco(ArcoArco(j, i)) & ":: " & Nodos(j).Texto & " --> " & Nodos(i).Texto & " = "
                    txtResultadosAlgoritmo = txtResultadosAlgoritmo.Replace(a1, a2)
                End If
                If ArcoArco(i, j) > -1 Then
                    a1 = DaNombreArco(ArcoArco(i, j)) + "                 " : a2 = DaNombreArco(ArcoArco(i, j)) & ":: " & Nodos(i).Texto & " --> " & Nodos(j).Texto & " = "
                    txtResultadosAlgoritmo = txtResultadosAlgoritmo.Replace(a1, a2)
                End If
            Next j
        Next i
        DibujaGrafo()
        ModoGrafico()
        CopiaGrafoSolucion()
        MuestraCajaSolucion()
        Me.Cursor = Cursors.Default
    End Sub
#End Region
#End Region

#Region "TSP"
    ''' <summary>
    ''' Arc k is named from its end node indices, so the arc from node 2 to node 5 is x_2_5.
    ''' Parallel arcs share one name.
    ''' </summary>
    Public Function DaNombreArco(ByVal k As Long) As String
        'devuelve el nombre del arco, para cada variable (arco) entera
        DaNombreArco = "x_" + CStr(Arcos(k).Nd1) + "_" + CStr(Arcos(k).Nd2)
    End Function

    ''' <summary>
    ''' Returns 0 whatever the arguments are.
    ''' </summary>
    Private Function abortfunc(ByVal lp As Integer, ByVal aborthandle As Integer) As Integer
        abortfunc = 0
    End Function

    ''' <summary>
    ''' Builds and solves the travelling salesman problem as an integer LP. Binary arc variables
    ''' have exactly one arc in and one arc out per node, and ordering variables u are used to cut
    ''' subtours. Chosen arcs are then drawn as the route.
    ''' </summary>
    Public Sub TSP()
        Dim i As Integer, j As Integer, k As Integer, nc As Long, ka As Long, nv As Long
        Dim NumArcos As Long
        Dim Rest As String, coste As String
        Dim tiempo As TimeSpan, tact As DateTime
        Dim ArcoArco(TotalNodos - 1, TotalNodos - 1) As Long
        Dim nr As Long
        Dim EntranteArco(TotalNodos - 1) As Long
        Dim SaliendoArco(TotalNodos - 1) As Long
        Dim a1 As String
        Dim a2 As String

        Me.Cursor = Cursors.WaitCursor

        NumArcos = 0
        For i = 0 To TotalNodos - 1
            EntranteArco(i) = 0 : SaliendoArco(i) = 0
            For j = 0 To TotalNodos - 1
                ArcoArco(i, j) = -1
            Next j
        Next i

        For k = 0 To TotalArcos - 1
            ' Self-loops are left out of the index table and the counts, so they can never satisfy
            ' a node's in/out requirement.
            If Arcos(k).Nd1 <> Arcos(k).Nd2 Then
                ArcoArco(Arcos(k).Nd1, Arcos(k).Nd2) = k
                EntranteArco(Arcos(k).Nd1) += 1
                SaliendoArco(Arcos(k).Nd2) += 1
            End If
        Next k

        For i = 0 To TotalNodos - 1
            NumArcos += EntranteArco(i)
            ' Unlike Transbordo, every node must have at least one arc leaving it and one arc
            ' arriving, or no tour can exist.
            If EntranteArco(i) = 0 Or SaliendoArco(i) = 0 Then
                MsgBox("En este grafo existen nodos no conectados completamente." + vbCrLf + "Elimine los nodos sueltos, o conéctelos con al menos" + vbCrLf + "un arco de entrada y otro de salida.", vbInformation, "Problema del Viajante de Comercio")
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
        Next i

        If Grafico.costArco = False Then
            MsgBox("Para resolver el Problema del Viajante de Comercio (distancia mínima) mediante" + vbCrLf + "MILP debe activar las opciones de Coste, de los arcos del grafo " + _
             "en el menú" + vbCrLf + " Formato/Opciones/Arcos.", vbInformation, "Problema del Viajante de Comercio")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If

        tact = Now

        Rest = ""
        coste = ""
        Rest = "min: "
        'Restricción de coste
        For k = 0 To TotalArcos - 1
            ' Self-loops get no objective term.
            If Arcos(k).Nd1 <> Arcos(k).Nd2 Then
                If Arcos(k).Coste >= 0 Then coste = " +" & Arcos(k).Coste.ToString
                If Arcos(k).Coste < 0 Then coste = Arcos(k).Coste.ToString
                Rest = Rest & coste & DaNombreArco(k)
            End If
        Next k
        Rest = Rest + ";" + vbCrLf
        Rest = Rest + vbCrLf
        'restricciones de entrada a nodos -------
        nr = 0
        For i = 0 To TotalNodos - 1
            ' For each node that has arriving arcs, their variables sum to 1. For each node that
            ' has leaving arcs, their variables also sum to 1.
            If SaliendoArco(i) > 0 Then
                nr += 1 : Rest = Rest & "r" & nr.ToString & ": "
                For j = 0 To TotalNodos - 1
                    If ArcoArco(j, i) > -1 Then
                        Rest = Rest & " +" & DaNombreArco(ArcoArco(j, i)) 'arco entrante j,i
                    End If
                Next j
                Rest = Rest & " = 1"
                Rest = Rest + ";" + vbCrLf
            End If
            If EntranteArco(i) > 0 Then
                nr += 1 : Rest = Rest & "r" & nr.ToString & ": "
                For j = 0 To TotalNodos - 1
                    If ArcoArco(i, j) > -1 Then
                        Rest = Rest & " +" & DaNombreArco(ArcoArco(i, j)) 'arco saliente i,j
                    End If
                Next j
                Rest = Rest & " = 1"
                Rest = Rest + ";" + vbCrLf
            End If
        Next i
        Rest = Rest + vbCrLf

        'restricciones de eliminación de subtours
        'para cada nodo intermedio excepto el origen
        For i = 1 To TotalNodos - 1
            If EntranteArco(i) > 0 Then
                'ka es k (arco desde i hasta j)
                For j = 0 To TotalNodos - 1
                    If ArcoArco(i, j) > -1 Then
                        ka = ArcoArco(i, j)
                        nr += 1 : Rest = Rest & "r" & nr.ToString & ": "
                        'u desde el nodo i hasta el nodo j
                        Rest = Rest + "u" + Arcos(ka).Nd1.ToString + " -u" + Arcos(ka).Nd2.ToString
                        Rest = Rest + " +" & TotalNodos.ToString & DaNombreArco(ka)
                        Rest = Rest & " <= " & TotalNodos - 1
                        Rest = Rest + ";" + vbCrLf
                    End If
                Next
            End If
        Next
        Rest = Rest + vbCrLf
        ' This replacement runs before the int list is written, so the commas that separate the
        ' integer variables are kept.
        Rest = Rest.Replace(",", ".")

        'disponibilidad de los arcos para los caminos
        For k = 0 To TotalArcos - 1
            ' Bounds of 0..1 are written for every arc, self-loops included. Together with the int
            ' declaration, this makes each non-loop variable binary.
            nr += 1 : Rest = Rest & "r" & nr.ToString & ": "
            Rest = Rest + DaNombreArco(k)
            Rest = Rest & " <= 1"
            Rest = Rest + ";" + vbCrLf
        Next k
        For k = 0 To TotalArcos - 1
            nr += 1 : Rest = Rest & "r" & nr.ToString & ": "
            Rest = Rest + DaNombreArco(k)
            Rest = Rest & " >= 0"
            Rest = Rest + ";" + vbCrLf
        Next k
        'restricciones de enteros
        Rest = Rest + vbCrLf
        Rest = Rest + "int "
        nc = 0
        For k = 0 To TotalArcos - 1
            If Arcos(k).Nd1 <> Arcos(k).Nd2 Then
                nc += 1
                Rest = Rest + DaNombreArco(k)
                ' NumArcos equals the number of non-loop arcs, so no comma follows the last name.
                ' Example: three arcs give "int x_0_1, x_1_2, x_2_0;".
                If nc < NumArcos Then Rest = Rest & ", "
            End If
        Next k
        Rest = Rest & ";" + vbCrLf

        tiempo = Now.Subtract(tact)
        ' The modelling time is stored as the number of second boundaries crossed between tact and
        ' now.
        TiempoModelado = DateDiff(DateInterval.Second, tact, Now)
        EscribeFicheroTexto(CurDir() + "\CalvavanLP~.lp", "")
        EscribeFicheroTexto(CurDir() + "\CalvavanLP~.lp", Rest)
        ResuelveFichero_CalvavanLP(CurDir() + "\CalvavanLP~.lp", "PROBLEMA DEL VIAJANTE DE COMERCIO")

        AlgoritmoMILP = True
        CopiaGrafoPrevio()
        'dibuja camino con menor coste en el grafo
        nv = 0
        For k = 0 To TotalArcos - 1
            Arcos(k).Col = Color.Black
            Arcos(k).Grosor = Grafico.TrazoArco
            ' Every arc's variable label in the report is expanded to include its node names, as
            ' in Transbordo.
            a1 = DaNombreArco(k) + "                 " : a2 = DaNombreArco(k) & ":: " & Nodos(Arcos(k).Nd1).Texto & " --> " & Nodos(Arcos(k).Nd2).Texto & " = "
            txtResultadosAlgoritmo = txtResultadosAlgoritmo.Replace(a1, a2)

            If Arcos(k).Nd1 <> Arcos(k).Nd2 Then
                ' nv advances only for non-loop arcs, so it matches the variable positions as they
                ' first appear in the objective.
                nv = nv + 1
                ' Only a value exactly equal to 1 is drawn as a route arc.
                If SolucionModeloLP(nv) = 1 Then
                    Arcos(k).Col = CFGColorRutas(1)
                    Arcos(k).Grosor = CFGTrazoRutas
                End If
            End If
        Next k

        DibujaGrafo()
        ModoGrafico()
        CopiaGrafoSolucion()
        MuestraCajaSolucion()
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
