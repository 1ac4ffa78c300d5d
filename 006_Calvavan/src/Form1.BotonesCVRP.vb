' Solves a capacitated vehicle routing problem (CVRP) on the form's graph, shows the editor for
' the VRP-XML data, and transposes the arc matrices. The CVRP handler first validates the graph
' and the CajaVRPXML dataset (depot, clients, fleet) and exits at the first failure. It then
' copies nodes, demands, distances and arcs into the VRP object and reads the goal and fleet
' options from a frmCVRP dialog. Next it runs VRP's shortest-path, reduction, solve and marking
' steps in that order. Finally it builds a text report from the VRP results, recolors Nodos and
' Arcos, and hands the report to the form's display routines through txtResultadosAlgoritmo.
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '*****************************************************************************************
    '*****************************************************************************************
    '*****************************************************************************************
    '************************** PROBLEMA DE RUTAS CON CAPACIDAD ******************************
    '*****************************************************************************************
    '*****************************************************************************************
    '*****************************************************************************************

    Private Sub btnAnRutasCVRP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnRutasCVRP.Click
        '******************************************************
        '****** Resuelve el problema CVRP con restricciones 
        '******************************************************

        If Not Grafico.costArco Then
            ' The checks run in this order and each one exits at its first failure, so later
            ' checks can assume arcs exist, there are at least two nodes, and the fleet table has
            ' rows.
            MsgBox("Para resolver el Problema de Rutas (CVRP) debe activar la opción Coste" _
            & vbCrLf & "de los arcos del grafo en el menú Formato/Opciones/Arcos.", MsgBoxStyle.Information, _
            "Problema de Rutas (CVRP)")
            Exit Sub
        ElseIf TotalArcos = 0 Then
            MsgBox("Debe existir al menos un Arco entre dos Nodos para definir un grafo.", MsgBoxStyle.Information, _
                    "Problema de Rutas (CVRP)")
            Exit Sub
        ElseIf TotalNodos < 2 Then
            MsgBox("Deben existir al menos dos Nodos y un Arco para definir un grafo.", MsgBoxStyle.Information, _
            "Problema de Rutas (CVRP)")
            Exit Sub
        ElseIf CajaVRPXML.StatusBar1.Items.Item(0).Text = "" Then
            MsgBox("Debe existir una estructura de datos VRP-XML. Acceda al menú y edite los datos necesarios.", MsgBoxStyle.Information, _
            "Problema de Rutas (CVRP)")
            Exit Sub
        ElseIf CajaVRPXML.BindingContext(CajaVRPXML.dsVRP_XML, "Vehiculos").Count < 1 Then
            MsgBox("Debe existir una flota con al menos un vehículo en la estructura de datos VRP-XML. Acceda al menú y edite los datos necesarios.", _
            MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
            Exit Sub
        End If



        Dim i, j As Long
        ' i holds the fleet size. It sizes the vehicle arrays below and is passed as the vehicle
        ' count to CVRPGrafoR and MarcaCaminosCVRP.
        i = CajaVRPXML.BindingContext(CajaVRPXML.dsVRP_XML, "Vehiculos").Count

        If CajaVRPXML.BindingContext(CajaVRPXML.dsVRP_XML, "Clientes").Count < 1 Then
            MsgBox("Debe existir al menos un cliente en la estructura de datos VRP-XML. Acceda al menú y edite los datos necesarios.", _
                   MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
            Exit Sub
        ElseIf CajaVRPXML.BindingContext(CajaVRPXML.dsVRP_XML, "Deposito").Count < 1 Then
            MsgBox("Debe existir un depósito en la estructura de datos VRP-XML. Acceda al menú y edite los datos necesarios.", _
                   MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
            Exit Sub

        Else
            Dim IdDeposito As Long
            Dim EtiquetaDeposito As String
            ' Any exception while reading the first depot row, such as a missing row or an unset
            ' field, ends in the generic depot message. The range check on IdDeposito comes before
            ' Nodos(IdDeposito) is indexed.
            Try
                EtiquetaDeposito = CajaVRPXML.dsVRP_XML.Deposito.Item(0).EtiquetaNodo
                IdDeposito = CajaVRPXML.dsVRP_XML.Deposito.Item(0).IdNodo
                If IdDeposito < 0 Or IdDeposito > TotalNodos - 1 Then
                    MsgBox("El nodo asociado al depósito en la estructura de datos VRP-XML no existe en el grafo. Acceda al menú y edite los datos necesarios.", _
                                          MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                    Exit Sub
                End If
                '//**** Puede que no exista el nodo del depósito en el grafo
                '//**** Comprueba que la etiqueta del nodo Id es originaria
                If EtiquetaDeposito <> Nodos(IdDeposito).Texto Then
                    MsgBox("Existe un nodo asociado al depósito en la estructura de datos VRP-XML pero su etiqueta difiere del grafo. Acceda al menú y edite los datos necesarios.", _
                    MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                    Exit Sub

                End If

            Catch
                MsgBox("Debe existir un depósito en la estructura de datos VRP-XML asociado a un nodo del grafo. Acceda al menú y edite los datos necesarios.", _
                                         MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                Exit Sub
            End Try


            '//****
            '//**** Datos de los clientes
            '//****
            Dim c As Long
            Dim EtiquetaCliente() As String
            Dim IdClientes() As Long
            Dim DemandaClientes(), DemandaTot As Single
            Dim k As Long

            c = CajaVRPXML.BindingContext(CajaVRPXML.dsVRP_XML, "Clientes").Count


            ' VB ReDim takes an upper bound, so each array gets c+1 slots; only indices 0 to c-1
            ' are filled.
            ReDim EtiquetaCliente(c), IdClientes(c), DemandaClientes(c)

            For j = 0 To c - 1
                ' Each client is checked in this order: node id in range, label equal to the graph
                ' node's text, not the depot node, then demand not negative. The message numbers
                ' clients from 1, so index j=0 is reported as client 1.
                Try
                    EtiquetaCliente(j) = CajaVRPXML.dsVRP_XML.Clientes.Item(j).EtiquetaNodo
                    IdClientes(j) = CajaVRPXML.dsVRP_XML.Clientes.Item(j).IdNodo
                    DemandaClientes(j) = CajaVRPXML.dsVRP_XML.Clientes.Item(j).Demanda
                    If IdClientes(j) < 0 Or IdClientes(j) > TotalNodos - 1 Then
                        MsgBox("El nodo asociado al cliente " & j + 1 & " en la estructura de datos VRP-XML no existe en el grafo. Acceda al menú y edite los datos necesarios.", _
                                              MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                        Exit Sub
                    End If
                    If EtiquetaCliente(j) <> Nodos(IdClientes(j)).Texto Then
                        MsgBox("Existe un nodo asociado al cliente " & j + 1 & " en la estructura de datos VRP-XML pero su etiqueta difiere del grafo. Acceda al menú y edite los datos necesarios.", _
                        MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                        Exit Sub
                    ElseIf IdClientes(j) = IdDeposito Then
                        MsgBox("El nodo asociado al cliente " & j + 1 & " en la estructura de datos VRP-XML no debe coincidir con el depósito. Acceda al menú y edite los datos necesarios.", _
                      MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                        Exit Sub
                    ElseIf DemandaClientes(j) < 0 Then
                        MsgBox("El nodo asociado al cliente " & j + 1 & " en la estructura de datos VRP-XML no debe tener demanda negativa. Acceda al menú y edite los datos necesarios.", _
                     MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                        Exit Sub
                    Else
                        ' DemandaTot starts at 0 by default and only adds demands that passed
                        ' every check, so it is never negative.
                        DemandaTot = DemandaTot + DemandaClientes(j)
                    End If
                Catch
                    MsgBox("Deben existir clientes bien definidos en la estructura de datos VRP-XML asociados a nodos del grafo. Acceda al menú y edite los datos necesarios.", _
                                         MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                    Exit Sub
                End Try
            Next

            ' All demands are non-negative, so this catches the case where every client has demand
            ' 0; past this point DemandaTot is strictly positive.
            If DemandaTot = 0 Then
                MsgBox("La demanda total de los clientes = " & DemandaTot.ToString & " de la estructura de datos VRP-XML. Acceda al menú y edite los datos necesarios.", MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                Exit Sub
            End If
            ' Holds one counter per graph node (size TotalNodos+1). Example: if clients at
            ' positions 0 and 2 both use node 5, the counter for node 5 reaches 2 at j=2 and the
            ' message names client 3.
            Dim NodosClientes(TotalNodos) As Long

            '*****
            '***** Comprueba que no existe varios clientes asociados al mismo nodo
            '*****
            For j = 0 To c - 1
                NodosClientes(IdClientes(j)) = NodosClientes(IdClientes(j)) + 1
                If NodosClientes(IdClientes(j)) > 1 Then
                    MsgBox("El nodo asociado al cliente " & j + 1 & " en la estructura de datos VRP-XML aparece asociado a más de un cliente diferente. Acceda al menú y edite los datos necesarios.", _
                    MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                    Exit Sub
                End If
            Next



            '*****
            '***** Obtiene la información de la flota de vehículos
            Dim CapacidadVehiculos(), CapacidadTotalVehiculos As Single
            Dim CostesFijoVehiculos(), CostesVariableVehiculos() As Single


            ' Same +1 sizing as the client arrays; only indices 0 to i-1 are used.
            ReDim CapacidadVehiculos(i)

            For j = 0 To i - 1
                Try
                    CapacidadVehiculos(j) = CajaVRPXML.dsVRP_XML.Vehiculos.Item(j).Capacidad
                    If CapacidadVehiculos(j) < 0 Then
                        MsgBox("El vehículo " & j + 1 & " en la estructura de datos VRP-XML no puede tener una capacidad negativa. Acceda al menú y edite los datos necesarios.", MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                        Exit Sub
                    End If
                    CapacidadTotalVehiculos = CapacidadTotalVehiculos + CapacidadVehiculos(j)
                Catch
                    MsgBox("Deben existir vehículos bien definidos en la estructura de datos VRP-XML. Acceda al menú y edite los datos necesarios.", _
                                         MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                    Exit Sub
                End Try
            Next

            ' Only the fleet total is compared with the demand total, not each vehicle. Example:
            ' capacities 10 and 15 against a demand of 20 pass this check even though neither
            ' vehicle alone can carry 20.
            If CapacidadTotalVehiculos < DemandaTot Then
                MsgBox("La capacidad total de los vehículos = " & CapacidadTotalVehiculos.ToString & " de la estructura de datos VRP-XML es insuficiente para atender la demanda total = " & DemandaTot.ToString & " . Acceda al menú y edite los datos necesarios.", _
                MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                Exit Sub
            ElseIf CapacidadTotalVehiculos = 0 Then
                MsgBox("La capacidad total de los vehículos = " & CapacidadTotalVehiculos.ToString & " de la estructura de datos VRP-XML. Acceda al menú y edite los datos necesarios.", MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                Exit Sub
            End If


            ReDim CostesFijoVehiculos(i)

            For j = 0 To i - 1
                ' Unlike capacity, an unreadable fixed cost does not abort the run; it becomes 0
                ' for that vehicle. The variable-cost loop below does the same.
                Try
                    CostesFijoVehiculos(j) = CajaVRPXML.dsVRP_XML.Vehiculos.Item(j).CosteFijo
                Catch
                    CostesFijoVehiculos(j) = 0
                End Try
            Next

            ReDim CostesVariableVehiculos(i)

            For j = 0 To i - 1
                Try
                    CostesVariableVehiculos(j) = CajaVRPXML.dsVRP_XML.Vehiculos.Item(j).CosteVariable
                Catch
                    CostesVariableVehiculos(j) = 0
                End Try
            Next

            ' Nd1S is later set to the depot node and passed to the solver as the route origin.
            Nd1S = -1
            Nd2S = -1


            '******
            '****** Marca los nodos representativos de los clientes del fichero XML
            '******
            For j = 0 To TotalNodos - 1
                ' Clears every node's selection and then selects only the client nodes, so the
                ' Visitar marking below depends on this data and not on any earlier selection.
                Nodos(j).Sel = False
            Next

            For j = 0 To c - 1
                Nodos(IdClientes(j)).Sel = True
            Next

            Nd1S = IdDeposito


            '******
            '****** HASTA AQUÍ SE HA VALIDADO LOS DATOS PARA EL PROBLEMA DE VEHÍCULOS
            '******




            Me.Cursor = Cursors.WaitCursor


            '****************************************************
            '***************** PLANTEAMIENTO CVRP
            '****************************************************



            '*****
            '***** Pasa el grafo original a la clase VRP
            '*****

            VRP.TotalNodos = TotalNodos
            ' VRP.Nodos gets exactly TotalNodos entries, with the same indices as the form's
            ' Nodos.
            ReDim VRP.Nodos(TotalNodos - 1)

            '*****
            '***** NODOS
            For j = 0 To TotalNodos - 1
                VRP.Nodos(j).Texto = Nodos(j).Texto
                VRP.Nodos(j).Demanda = 0
                VRP.Nodos(j).Cliente = -1
                ' Linear search that links a graph node to its client row. Duplicate nodes were
                ' rejected above, so at most one client matches. Non-client nodes keep Demanda 0
                ' and Cliente -1, and the report uses -1 to skip them.
                For k = 0 To c - 1
                    If j = IdClientes(k) Then
                        VRP.Nodos(j).Demanda = DemandaClientes(k)
                        VRP.Nodos(j).Cliente = k
                        Exit For
                    End If
                Next
            Next

            '*****
            '***** ARCOS
            '*****
            ReDim VRP.Distancias(TotalNodos - 1, TotalNodos - 1)
            ReDim VRP.CaminoMinimo(TotalNodos - 1, TotalNodos - 1)
            '**** Inicializa
            '****
            For j = 0 To TotalNodos - 1
                For k = 0 To TotalNodos - 1
                    ' 1.0E+18 marks pairs with no arc. Only the (Nd1, Nd2) direction of each arc
                    ' is filled, so an arc does not set the reverse distance. If two arcs join the
                    ' same ordered pair, the one copied last sets the distance.
                    VRP.Distancias(j, k) = 1.0E+18F
                Next
            Next

            For j = 0 To TotalArcos - 1
                ' This check runs in the middle of the copy. The cursor is reset before leaving
                ' because WaitCursor was set above.
                If Arcos(j).Nd1 = Arcos(j).Nd2 Then
                    MsgBox("Para resolver el problema CVRP debe eliminar los arcos del grafo de origen-destino mismo nodo.", MsgBoxStyle.Information, "Problema de Rutas (CVRP)")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                VRP.Distancias(Arcos(j).Nd1, Arcos(j).Nd2) = Arcos(j).Coste
            Next

            VRP.TotalArcos = TotalArcos
            ReDim VRP.Arcos(TotalArcos - 1)

            For j = 0 To TotalArcos - 1
                VRP.Arcos(j).Coste = Arcos(j).Coste
                VRP.Arcos(j).Nd1 = Arcos(j).Nd1
                VRP.Arcos(j).Nd2 = Arcos(j).Nd2
                ' Each VRP arc starts outside the solution, so the solver begins with no arcs
                ' flagged.
                VRP.Arcos(j).Solucion = False
            Next

            Me.Cursor = Cursors.Default


            '*****
            '***** Marca los nodos a visitar
            '*****
            k = 0

            ' The nodes to visit are the selected client nodes plus the depot. Example: 4 clients
            ' and the depot give TotalNodosR = 5.
            For j = 0 To TotalNodos - 1
                VRP.Nodos(j).Visitar = False
                VRP.Nodos(j).Solucion = False
                If Nodos(j).Sel Or j = Nd1S Then
                    VRP.Nodos(j).Visitar = True
                    k = k + 1
                End If
            Next

            VRP.TotalNodosR = k

            '*****
            '***** Pide los parámetros de entrada para ejecutar el algoritmo
            '*****

            Dim Opcion, OpcVehiculo As Integer


            Dim NuevoCVRP As New frmCVRP

            ' These defaults are set on the dialog before it opens. After OK, each group keeps its
            ' default value if none of its radio buttons is checked. Cancel disposes the dialog
            ' and exits, but the node selection made above stays in place.
            Opcion = 1      ' 1: Distancia mínima
            NuevoCVRP.rbMinDistancia.Checked = True
            NuevoCVRP.rbNumVehiculos.Checked = False


            OpcVehiculo = 2 '  2: Solo vehículos necesarios
            NuevoCVRP.rbTodaFlota.Checked = False
            NuevoCVRP.rbSoloNecesarios.Checked = True

            NuevoCVRP.ShowDialog()

            If NuevoCVRP.DialogResult = Windows.Forms.DialogResult.OK Then
                If NuevoCVRP.rbMinDistancia.Checked Then Opcion = 1
                If NuevoCVRP.rbNumVehiculos.Checked Then Opcion = 2
                If NuevoCVRP.rbMinCosteTotal.Checked Then Opcion = 3
                If NuevoCVRP.rbMinCosteFlota.Checked Then Opcion = 4

                If NuevoCVRP.rbTodaFlota.Checked Then OpcVehiculo = 1
                If NuevoCVRP.rbSoloNecesarios.Checked Then OpcVehiculo = 2

                NuevoCVRP.Visible = False
                NuevoCVRP.Dispose()

            Else
                NuevoCVRP.Dispose()
                Exit Sub
            End If

            Me.Refresh()

            Dim Inicio As Date
            Dim Tiempo As Long

            ' Tiempo counts whole seconds from here through CVRPGrafoR. The marking and the report
            ' are not timed.
            Inicio = Now

            VRP.CalculaCaminosMinimos(False)     'No imprime mensaje
            VRP.ReduceGrafo()
            VRP.CVRPGrafoR(Nd1S, i, CapacidadVehiculos, CostesFijoVehiculos, _
                           CostesVariableVehiculos, Opcion, OpcVehiculo)

            Tiempo = DateDiff(DateInterval.Second, Inicio, Now)


            ' After these calls the report reads VRP.TotalRutas, Rutas, Caminos,
            ' MatrizCaminosRutas, MatrizArcosCaminos, NodoVehiculo and Nodos().Solucion, so these
            ' calls must run after the solve.
            VRP.MarcaCaminosCVRP(i, Opcion)

            VRP.MarcaRutasCVRP(Nd1S)


            AlgoritmoMILP = False


            '******
            '****** Crea los objetos del grafo de solución
            '******

            CopiaGrafoPrevio()

            Dim Titulo As String

            Titulo = ""
            txtResultadosAlgoritmo = ""

            ' The heading follows the chosen goal: 1 total distance, 2 number of vehicles, 3 fixed
            ' fleet cost plus route cost, 4 fixed cost plus variable cost times distance.
            Select Case Opcion
                Case 1
                    Titulo = "DISTANCIA TOTAL MÍNIMA (COSTE O TIEMPO) - PROBLEMA DE RUTAS CON VEHÍCULOS CAPACITADOS (CVRP)" & vbCrLf
                    Titulo = Titulo & "--------------------------------------------------------------------------------------------" & vbCrLf
                Case 2
                    Titulo = "MÍNIMO NÚMERO DE VEHÍCULOS - PROBLEMA DE RUTAS CON VEHÍCULOS CAPACITADOS (CVRP)" & vbCrLf
                    Titulo = Titulo & "-------------------------------------------------------------------------------" & vbCrLf

                Case 3
                    Titulo = "MÍNIMO COSTE FIJO FLOTA + COSTE RUTA - PROBLEMA DE RUTAS CON VEHÍCULOS CAPACITADOS (CVRP)" & vbCrLf
                    Titulo = Titulo & "-----------------------------------------------------------------------------------------" & vbCrLf

                Case 4
                    Titulo = "MÍNIMO COSTE FIJO + COSTE VARIABLE*DISTANCIA RUTA - PROBLEMA DE RUTAS CON VEHÍCULOS CAPACITADOS (CVRP)" & vbCrLf
                    Titulo = Titulo & "------------------------------------------------------------------------------------------------------" & vbCrLf

            End Select

            Titulo = Titulo & vbCrLf
            Titulo = Titulo & "Tiempo de proceso = " & Tiempo & " segundos" & vbCrLf & vbCrLf


            ' Solution nodes are shaded light goldenrod. Nodes that were also to be visited
            ' (clients and the depot) are overwritten with yellow-green.
            For j = 0 To TotalNodos - 1
                If VRP.Nodos(j).Solucion Then
                    Nodos(j).Col = Color.LightGoldenrodYellow
                    If VRP.Nodos(j).Visitar Then
                        Nodos(j).Col = Color.YellowGreen
                    End If
                End If
            Next

            Dim v As Long
            ' Every arc is reset to black and the base thickness first, so arcs that belong to no
            ' route keep the default look after the route coloring below.
            For v = 0 To TotalArcos - 1
                Arcos(v).Col = Color.Black
                Arcos(v).Grosor = Grafico.TrazoArco
            Next

            Dim CosteTot, CosteFijoTot, CosteVarTot As Single


            For j = 0 To VRP.TotalRutas - 1
                Titulo = Titulo & vbCrLf
                Titulo = Titulo + "RUTA " & j + 1 & " :: "
                ' Rutas(j).Vehiculo is a 0-based position. It indexes the Vehiculos table and the
                ' cost arrays built above in the same order.
                Titulo = Titulo + "IdVehículo " & CajaVRPXML.dsVRP_XML.Vehiculos.Item(VRP.Rutas(j).Vehiculo).IdVehiculo & ": "
                Titulo = Titulo & CajaVRPXML.dsVRP_XML.Vehiculos.Item(VRP.Rutas(j).Vehiculo).Descripcion

                Titulo = Titulo & vbCrLf
                Titulo = Titulo & vbCrLf
                Titulo = Titulo + vbTab & "Distancia = " & VRP.Rutas(j).Coste & vbCrLf
                ' Route distances are summed for every goal. The variable cost is added only for
                ' goal 4; for example, a variable cost of 2 over a distance of 15 adds 30.
                CosteTot = CosteTot + VRP.Rutas(j).Coste
                If Opcion = 4 Then
                    Titulo = Titulo + vbTab & "Coste Variable = " _
                             & CostesVariableVehiculos(VRP.Rutas(j).Vehiculo) & " * " _
                             & VRP.Rutas(j).Coste & " = " & CostesVariableVehiculos(VRP.Rutas(j).Vehiculo) * VRP.Rutas(j).Coste & vbCrLf
                    CosteVarTot = CosteVarTot + CostesVariableVehiculos(VRP.Rutas(j).Vehiculo) * VRP.Rutas(j).Coste

                End If

                If Opcion = 3 Or Opcion = 4 Then
                    Titulo = Titulo + vbTab & "Coste Fijo = " _
                    & CostesFijoVehiculos(VRP.Rutas(j).Vehiculo) & vbCrLf
                    CosteFijoTot = CosteFijoTot + CostesFijoVehiculos(VRP.Rutas(j).Vehiculo)
                End If

                ' Each path k that belongs to route j is printed as "(cost) > text". Its arcs are
                ' thickened and given the route's color, so an arc shared by several routes shows
                ' the color of the last route processed.
                For k = 0 To VRP.TotalCaminos - 1
                    If VRP.MatrizCaminosRutas(k, j) Then
                        Titulo = Titulo + vbTab & vbTab & "   " & "(" & VRP.Caminos(k).Coste & ") > " _
                        & VRP.Caminos(k).Texto
                        Titulo = Titulo + vbCrLf

                        For v = 0 To TotalArcos - 1
                            If VRP.MatrizArcosCaminos(v, k) Then
                                Arcos(v).Col = VRP.Rutas(j).Color
                                Arcos(v).Grosor = Grafico.TrazoArco + 1
                            End If
                        Next
                    End If
                Next

                Titulo = Titulo + vbCrLf
                Titulo = Titulo + vbTab & "Servicio/Capacidad = Aprovechamiento (%): "
                Dim ServR As Single
                ServR = 0
                ' ServR adds up the demand of client nodes that NodoVehiculo assigns to this
                ' route's vehicle. Example: served demand 18 on a vehicle of capacity 20 is
                ' printed as 18/20 = 90 %.
                For k = 0 To TotalNodos - 1
                    If VRP.NodoVehiculo(k, VRP.Rutas(j).Vehiculo) And VRP.Nodos(k).Cliente <> -1 Then
                        ServR = ServR + VRP.Nodos(k).Demanda
                    End If
                Next
                Titulo = Titulo & ServR & "/"
                Titulo = Titulo & CajaVRPXML.dsVRP_XML.Vehiculos.Item(VRP.Rutas(j).Vehiculo).Capacidad
                Titulo = Titulo & " = " & ServR / CajaVRPXML.dsVRP_XML.Vehiculos.Item(VRP.Rutas(j).Vehiculo).Capacidad * 100 & " %" & vbCrLf
                Titulo = Titulo + vbCrLf
                Titulo = Titulo + vbTab & "(Demanda) Cliente > Ubicación: " & vbCrLf
                ' Demand and description come from the dataset's client row, found through the
                ' Cliente index stored on the VRP node during the copy.
                For k = 0 To TotalNodos - 1
                    If VRP.NodoVehiculo(k, VRP.Rutas(j).Vehiculo) And VRP.Nodos(k).Cliente <> -1 Then
                        Titulo = Titulo & vbTab
                        Titulo = Titulo & "("
                        Titulo = Titulo & CajaVRPXML.dsVRP_XML.Clientes.Item(VRP.Nodos(k).Cliente).Demanda
                        Titulo = Titulo & ") "
                        Titulo = Titulo & CajaVRPXML.dsVRP_XML.Clientes.Item(VRP.Nodos(k).Cliente).Descripcion
                        Titulo = Titulo & " > "
                        Titulo = Titulo & VRP.Nodos(k).Texto
                        Titulo = Titulo & vbCrLf
                    End If
                Next

            Next j
            ' The distance total is always printed. The fixed-cost total is printed for goals 3
            ' and 4, but a combined CF+CV line appears only for goal 4.
            Titulo = Titulo + vbCrLf
            Titulo = Titulo + "Distancia total = " & CosteTot & " unidades" & vbCrLf

            If Opcion = 4 Then
                Titulo = Titulo + "Coste Variable total = " & CosteVarTot & vbCrLf
            End If

            If Opcion = 3 Or Opcion = 4 Then
                Titulo = Titulo + "Coste Fijo total = " & CosteFijoTot & vbCrLf
            End If

            If Opcion = 4 Then
                Titulo = Titulo + "Coste Total (CF+CV)= " & CosteVarTot + CosteFijoTot & vbCrLf
            End If
            Titulo = Titulo & vbCrLf

            ' The report is stored before the drawing and display calls, which run in this order:
            ' redraw, switch to graph mode, copy the solution graph, show the solution box, show
            ' the route checkboxes.
            txtResultadosAlgoritmo = Titulo

            DibujaGrafo()
            ModoGrafico()
            CopiaGrafoSolucion()
            MuestraCajaSolucion()
            MuestrackbRutas()

            Me.Cursor = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Only shows the VRP-XML editor form; it does not reload or change its data.
    ''' </summary>
    Private Sub btnAnVRPXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnVRPXML.Click
        If CajaVRPXML.Visible = False Then CajaVRPXML.Visible = True
    End Sub

    ''' <summary>
    ''' Transposes the minimum, maximum and cost arc matrices of size NodosMatriz. They are copied
    ''' to auxiliary arrays first because swapping in place would overwrite values still to be read;
    ''' for example, the new (0,1) takes the old (1,0). DibujaTabla then redraws the table.
    ''' </summary>
    Private Sub btnTablaTranspuesta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaTranspuesta.Click
        Dim MatrizMinAux(,), MatrizMaxAux(,), MatrizCosteAux(,) As Single

        ReDim MatrizMinAux(NodosMatriz - 1, NodosMatriz - 1), MatrizMaxAux(NodosMatriz - 1, NodosMatriz - 1), MatrizCosteAux(NodosMatriz - 1, NodosMatriz - 1)
        Dim i, j As Long

        For i = 0 To NodosMatriz - 1
            For j = 0 To NodosMatriz - 1
                MatrizMinAux(i, j) = MatrizMinArco(i, j)
                MatrizMaxAux(i, j) = MatrizMaxArco(i, j)
                MatrizCosteAux(i, j) = MatrizCostArco(i, j)
            Next
        Next

        For i = 0 To NodosMatriz - 1
            For j = 0 To NodosMatriz - 1
                MatrizMinArco(i, j) = MatrizMinAux(j, i)
                MatrizMaxArco(i, j) = MatrizMaxAux(j, i)
                MatrizCostArco(i, j) = MatrizCosteAux(j, i)
            Next
        Next

        DibujaTabla()


    End Sub

End Class
