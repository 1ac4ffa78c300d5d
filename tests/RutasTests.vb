Imports Xunit
Imports Calvavan

' Trabajos de rutas y MILP: modelo LP escrito, resuelto por lp_solve, arcos de la
' solución y informe; y las comprobaciones de los manejadores.
Public Class RutasTests

    ' Grafo pequeño en las estructuras del programa: valores de los nodos y arcos (Nd1, Nd2, Coste).
    Private Sub Grafo(f As Form1, valores As Single(), ParamArray arcos As Single()())
        ' The graph is written straight into Form1's own fields, replacing whatever an earlier
        ' step or test left there; TotalNodos and TotalArcos are kept equal to the array lengths.
        Form1.TotalNodos = valores.Length
        ReDim Form1.Nodos(valores.Length - 1)
        For i = 0 To valores.Length - 1
            ' Labels come from the index, so node 0 is A, node 1 is B, and so on. Valor is the
            ' node value: the transbordo tests use negative values for supply and positive ones
            ' for demand.
            Form1.Nodos(i).Texto = ChrW(65 + i) : Form1.Nodos(i).Valor = valores(i)
            ' X grows 80 per node and Y alternates between 60 and 100, so no three nodes are in a
            ' line; for example, node 1 is at (140, 100).
            Form1.Nodos(i).X = 60 + 80 * i : Form1.Nodos(i).Y = 60 + 40 * (i Mod 2)
            Form1.Nodos(i).Radio = 10 : Form1.Nodos(i).Grosor = 1 : Form1.Nodos(i).Col = Color.White
        Next
        Form1.TotalArcos = arcos.Length
        ReDim Form1.Arcos(arcos.Length - 1)
        For k = 0 To arcos.Length - 1
            ' Each arc is the triple (from index, to index, cost). For example, A(0, 1, 1) is A→B
            ' at cost 1. Every arc gets bounds from 0 to 100.
            Form1.Arcos(k).Nd1 = CLng(arcos(k)(0)) : Form1.Arcos(k).Nd2 = CLng(arcos(k)(1))
            Form1.Arcos(k).Coste = arcos(k)(2) : Form1.Arcos(k).Min = 0 : Form1.Arcos(k).Max = 100
            Form1.Arcos(k).Col = Color.Black : Form1.Arcos(k).Grosor = 1 : Form1.Arcos(k).Texto = ""
            Form1.Arcos(k).EstiloFlechaArco = 1
        Next
        ' Both origin indices are cleared. Tests that need an origin set Nd1S afterwards and call
        ' ActivarMenusAnalisis again so the buttons follow it.
        Form1.Nd1S = -1 : Form1.Nd2S = -1
        Form1.Grafico.costArco = True : Form1.Grafico.costNodo = True
        Form1.Grafico.minArco = True : Form1.Grafico.maxArco = True
        ' This is called last so the analysis buttons are enabled or disabled for the graph just
        ' built.
        f.ActivarMenusAnalisis()
    End Sub

    ''' <summary>
    ''' Turns a list of numbers into an array, so A(0, 1, 1) reads as one arc and A(-5, 0, 5) as the
    ''' node values.
    ''' </summary>
    Private Function A(ParamArray v As Single()) As Single()
        Return v
    End Function

    ' Índices de los arcos dibujados con el color dado.
    Private Function Marcados(c As Color) As String
        ' Returns the comma-joined indices of the arcs drawn in colour c, or an empty string if
        ' there are none. It compares ToArgb because Color equality also compares whether a colour
        ' is named.
        Return String.Join(",", Enumerable.Range(0, CInt(Form1.TotalArcos)).Where(Function(k) Form1.Arcos(k).Col.ToArgb() = c.ToArgb()))
    End Function

    <Fact>
    Public Sub Transbordo_EnviaLaOfertaPorElCaminoMasBarato()
        Dim f = Programa.Principal()
        Try
            ' A ofrece 5, C pide 5; A→B→C cuesta 2 por unidad, A→C 3: óptimo 10 por A→B→C.
            Grafo(f, A(-5, 0, 5), A(0, 1, 1), A(1, 2, 1), A(0, 2, 3))
            ' Arcs 0 (A→B) and 1 (B→C) carry the 5 units at 1 + 1 = 2 each, so the total is 10.
            ' Sending them on arc 2 (A→C) would cost 5 × 3 = 15.
            f.btnAnTransbordo.PerformClick()
            Assert.Equal("0,1", Marcados(Form1.CFGColorFlujos))
            Assert.Contains("x_0_1:: A --> B = ", Form1.txtResultadosAlgoritmo)
            Assert.Contains("10", Form1.txtResultadosAlgoritmo)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    ''' <summary>
    ''' Arcs 0 to 2 form the cycle A→B→C→A at cost 1 each. Arcs 3 to 5 are the reverse cycle at cost
    ''' 5 each.
    ''' </summary>
    <Fact>
    Public Sub TSP_RecorreElCicloMasBarato()
        Dim f = Programa.Principal()
        Try
            ' A→B→C→A cuesta 3; el ciclo inverso, 15.
            Grafo(f, A(0, 0, 0), A(0, 1, 1), A(1, 2, 1), A(2, 0, 1), A(1, 0, 5), A(2, 1, 5), A(0, 2, 5))
            f.btnAnTSP.PerformClick()
            ' The tour is drawn in the first route colour, CFGColorRutas(1).
            Assert.Equal("0,1,2", Marcados(Form1.CFGColorRutas(1)))
            Assert.Contains("función objetivo = 3", Form1.txtResultadosAlgoritmo)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub MTSP_DosViajantesUnClienteCadaUno()
        Dim f = Programa.Principal()
        Try
            ' Origen A; con 2 viajantes y 1 cliente como máximo: A→B→A (2) y A→C→A (4), total 6.
            Grafo(f, A(0, 0, 0), A(0, 1, 1), A(1, 0, 1), A(0, 2, 2), A(2, 0, 2), A(1, 2, 1), A(2, 1, 1))
            ' A becomes the origin. ActivarMenusAnalisis is run again so the m-TSP button takes
            ' account of it.
            Form1.Nd1S = 0 : f.ActivarMenusAnalisis()
            ' When the frmMTSP window opens as a modal, the timer hands it to this handler, which
            ' sets 2 travellers with at most 1 client each and accepts.
            Programa.AlDialogo = Sub(d)
                                     Dim m = DirectCast(d, frmMTSP)
                                     m.udNumViajantes.Value = 2 : m.udMaxClientes.Value = 1
                                     m.btnAceptar.PerformClick()
                                 End Sub
            f.btnAnMTSP.PerformClick()
            ' Routes are found by line width rather than by colour. Arcs 0 to 3 (A→B, B→A, A→C,
            ' C→A) cost 1 + 1 + 2 + 2 = 6. Arcs 4 and 5 (B↔C) stay unused.
            Assert.Equal("0,1,2,3", String.Join(",", Enumerable.Range(0, 6).Where(Function(k) Form1.Arcos(k).Grosor = Form1.CFGTrazoRutas)))
            Assert.Contains("Distancia total = 6", Form1.txtResultadosAlgoritmo)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub RutaSeleccion_VaPorLosCaminosMinimosEntreLosNodosElegidos()
        Dim f = Programa.Principal()
        Try
            ' Elegidos A y C: A→B→C (2) y C→D→A (2) mejor que C→A (5); ruta de 4.
            Grafo(f, A(0, 0, 0, 0), A(0, 1, 1), A(1, 2, 1), A(2, 0, 5), A(2, 3, 1), A(3, 0, 1))
            ' Grafo does not touch the selection, so TotalNodosSel is set by hand to match the two
            ' Sel flags before the menus are updated.
            Form1.Nodos(0).Sel = True : Form1.Nodos(2).Sel = True : f.TotalNodosSel = 2 : f.ActivarMenusAnalisis()
            f.btnAnRutas.PerformClick()
            ' The thicker arcs are 0, 1, 3 and 4 (A→B, B→C, C→D, D→A), costing 1 each for a total
            ' of 4. Arc 2 (C→A, cost 5) is left out.
            Assert.Equal("0,1,3,4", String.Join(",", Enumerable.Range(0, 5).Where(Function(k) Form1.Arcos(k).Grosor > Form1.Grafico.TrazoArco)))
            Assert.Contains("Distancia total = 4 unidades", Form1.txtResultadosAlgoritmo)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub MRutas_DosRutasDesdeElOrigen()
        Dim f = Programa.Principal()
        Try
            ' Origen A, clientes B y C (C por D): A→B→A (2) y A→D→C→A (4); B→C no se usa.
            Grafo(f, A(0, 0, 0, 0), A(0, 1, 1), A(1, 0, 1), A(0, 3, 1), A(3, 2, 1), A(2, 0, 2), A(1, 2, 10))
            ' A is the origin, and B and C are the selected clients. D is only a transit node on
            ' the way to C.
            Form1.Nd1S = 0 : Form1.Nodos(1).Sel = True : Form1.Nodos(2).Sel = True : f.TotalNodosSel = 2 : f.ActivarMenusAnalisis()
            Programa.AlDialogo = Sub(d)
                                     Dim m = DirectCast(d, frmMTSP)
                                     m.udNumViajantes.Value = 2 : m.udMaxClientes.Value = 1
                                     m.btnAceptar.PerformClick()
                                 End Sub
            f.btnAnMRutas.PerformClick()
            ' Arcs 0 to 4 (A→B, B→A, A→D, D→C, C→A) cost 1 + 1 + 1 + 1 + 2 = 6. Arc 5 (B→C, cost
            ' 10) stays thin.
            Assert.Equal("0,1,2,3,4", String.Join(",", Enumerable.Range(0, 6).Where(Function(k) Form1.Arcos(k).Grosor > Form1.Grafico.TrazoArco)))
            Assert.Contains("Distancia total = 6 unidades", Form1.txtResultadosAlgoritmo)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub VentanaSolving_MuestraProgresoYLogYElInformeSusVistasLPyMPS()
        Dim f = Programa.Principal()
        Try
            Grafo(f, A(0, 0, 0), A(0, 1, 1), A(1, 2, 1), A(2, 0, 1), A(1, 0, 5), A(2, 1, 5), A(0, 2, 5))
            ' The priority slider is set to 4 before solving. The assertions below expect 2 after
            ' the run.
            Form1.VentanaSolving.tbPrioridadHiloSolver.Value = 4
            f.btnAnTSP.PerformClick()
            Dim v = Form1.VentanaSolving
            ' After the run, the solving window is hidden and its first-feasible option is
            ' unchecked. The iteration label and the solver log still hold the run's output.
            Assert.False(v.Visible)
            Assert.False(v.btn1aFactible.Checked)
            Assert.Equal(2, v.tbPrioridadHiloSolver.Value)
            Assert.StartsWith("Iteraciones = ", v.lblIteraciones.Text)
            Assert.Contains("Optimal solution", v.txtLogSolving.Text)
            f.CajaSolucion.btnVerLP.PerformClick()
            ' The LP view writes variables as x_from_to. Cost-1 arcs appear without a coefficient
            ' and cost-5 arcs with "+5", in arc order.
            Assert.Contains("min: +x_0_1 +x_1_2 +x_2_0 +5 x_1_0", f.CajaSolucion.txtResultados.Text)
            f.CajaSolucion.btnVerMPS.PerformClick()
            ' The MPS view is checked only for its ROWS section.
            Assert.Contains("ROWS", f.CajaSolucion.txtResultados.Text)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub Comprobaciones_OfertaMenorQueDemanda()
        Dim f = Programa.Principal()
        Try
            ' A offers 3 but C asks for 5. Single requires exactly one warning, and no arc may be
            ' drawn in the flow colour.
            Grafo(f, A(-3, 0, 5), A(0, 1, 1), A(1, 2, 1))
            f.btnAnTransbordo.PerformClick()
            Assert.Contains("no está equilibrado", Programa.Mensajes.Single())
            Assert.Equal("", Marcados(Form1.CFGColorFlujos))
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub Comprobaciones_NodoSinArcoDeEntradaOSalida()
        Dim f = Programa.Principal()
        Try
            ' D sin arcos (transbordo); C sin arco de salida (TSP, m-TSP).
            Grafo(f, A(-1, 0, 1, 0), A(0, 1, 1), A(1, 2, 1))
            ' Node D (index 3) has no arcs at all, which gives the first message.
            f.btnAnTransbordo.PerformClick()
            ' In the second graph, C has an outgoing arc to nothing. Both the TSP button and the
            ' direct MTSP call below report it.
            Grafo(f, A(0, 0, 0), A(0, 1, 1), A(1, 2, 1), A(1, 0, 1))
            f.btnAnTSP.PerformClick()
            ' The private MTSP routine is called by reflection. The arguments are Long because
            ' InvokeMember matches overloads by argument type.
            Llama(f, "MTSP", 1L, 0L, 2L)
            ' Each message is cut to its first line, from the word "nodos" onwards, so any text
            ' before it does not matter.
            Assert.Equal({"nodos no conectados.", "nodos no conectados completamente.", "nodos no conectados completamente."},
                         Programa.Mensajes.Select(Function(m) m.Split(vbCr(0), vbLf(0))(0).Substring(m.IndexOf("nodos"))).ToArray())
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub Comprobaciones_SinSeleccion()
        Dim f = Programa.Principal()
        Try
            Grafo(f, A(0, 0, 0), A(0, 1, 1), A(1, 2, 1), A(2, 0, 1))
            ' With nothing selected and no origin, the Rutas, m-Rutas and m-TSP buttons are all
            ' disabled.
            Assert.False(f.btnAnRutas.Enabled Or f.btnAnMRutas.Enabled Or f.btnAnMTSP.Enabled)
            ' One selected node is enough to enable Rutas, but clicking it still produces the
            ' two-node warning.
            Form1.Nodos(1).Sel = True : f.TotalNodosSel = 1 : f.ActivarMenusAnalisis()
            f.btnAnRutas.PerformClick()
            ' Setting the origin enables m-Rutas, which warns in the same way because only one
            ' node is selected.
            Form1.Nd1S = 0 : f.ActivarMenusAnalisis()
            f.btnAnMRutas.PerformClick()
            ' The -1 in second place leads to the third expected message, about an incorrect
            ' origin node.
            Llama(f, "MTSP", 1L, -1L, 2L)
            Assert.Equal({"Debe seleccionar al menos dos Nodos para definir una ruta.", "Debe seleccionar al menos dos Nodos para definir las ruta.",
                          "Nodo Origen incorrecto." & vbCrLf & "Seleccione un nodo origen del grafo y vuelva a intentarlo."}, Programa.Mensajes.ToArray())
        Finally
            Programa.Cierra()
        End Try
    End Sub

    ' Fichero VRP-XML con el depósito en A, clientes (nodo, demanda) y vehículos de las capacidades dadas.
    Private Function FicheroVRPXML(capacidades As Decimal(), ParamArray clientes As Integer()()) As String
        ' The file name is fixed, so each call overwrites the file in the temp folder.
        Dim ds As DataSet = New dsVRP_XML, ruta = IO.Path.Combine(IO.Path.GetTempPath(), "rutas_cvrp.vrpxml")
        ' Fila adds a row from name/value pairs taken two at a time; for example, {"IdNodo", 0,
        ' "EtiquetaNodo", "A"} fills two columns. It then hangs the row under the parent row, if
        ' one is given.
        Dim Fila = Function(tabla As String, padre As DataRow, valores As Object()) As DataRow
                       Dim t = ds.Tables(tabla), r = t.NewRow()
                       For c = 0 To valores.Length - 1 Step 2 : r(CStr(valores(c))) = valores(c + 1) : Next
                       t.Rows.Add(r)
                       If padre IsNot Nothing Then r.SetParentRow(padre)
                       Return r
                   End Function
        Dim e = Fila("Escenario", Nothing, {"Titulo", "CVRP"})
        Fila("Deposito", e, {"IdNodo", 0, "EtiquetaNodo", "A"})
        For v = 0 To capacidades.Length - 1
            ' Vehicles are numbered from 1 and take the capacities in the given order.
            Fila("Vehiculos", e, {"IdVehiculo", v + 1, "Descripcion", "camión " & (v + 1), "Capacidad", capacidades(v)})
        Next
        For c = 0 To clientes.Length - 1
            ' Client c + 1 sits on node clientes(c)(0) with demand clientes(c)(1). Its label uses
            ' the same letter rule as Grafo, so {2, 3} is a client on C asking for 3.
            Fila("Clientes", e, {"IdCliente", c + 1, "Descripcion", "cliente " & (c + 1), "IdNodo", clientes(c)(0), "EtiquetaNodo", ChrW(65 + clientes(c)(0)), "Demanda", clientes(c)(1)})
        Next
        ' WriteXml with only a path writes the data without the schema.
        ds.WriteXml(ruta)
        Return ruta
    End Function

    ' Abre un fichero VRP-XML en la ventana de datos como el usuario (menú, Leer, diálogo).
    Private Function AbreVRPXML(f As Form1, ruta As String) As frmVRPXML
        ' The data window is taken from the form's field before the menu click, so the window
        ' returned is the one the program shows.
        Dim x = DirectCast(Programa.Campo(f, "_CajaVRPXML"), frmVRPXML)
        f.btnAnVRPXML.PerformClick()
        ' The file dialog answer has to be set up before Leer, because the click blocks until the
        ' dialog opened by Leer is answered by the timer.
        Programa.ContestaFichero(ruta)
        x.btnLeer.PerformClick()
        Return x
    End Function

    <Fact>
    Public Sub DatosVRPXML_AbrirGuardarComoNuevoYEnlazar()
        Dim f = Programa.Principal()
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "rutas_datos.xml")
        Dim bloqueado = IO.Path.Combine(IO.Path.GetTempPath(), "rutas_bloqueado.vrpxml")
        Try
            Grafo(f, A(0, 0, 0), A(0, 1, 1), A(1, 2, 1))
            ' Two vehicles with capacities 4 and 5, and one client on C asking for 3.
            Dim x = AbreVRPXML(f, FicheroVRPXML({4D, 5D}, {2, 3}))
            Assert.Empty(Programa.Mensajes)
            Assert.True(x.TabControl1.TabPages.Cast(Of TabPage).All(Function(t) t.Enabled))
            ' Fleet size 2, capacity 4 + 5 = 9, 1 client and total demand 3.
            Assert.Equal({"2", "9", "1", "3"}, {x.lblTamFlota.Text, x.lblCapFlota.Text, x.lblNumClientes.Text, x.lblDemandaClientes.Text})
            Programa.ContestaFichero(ruta)
            x.btnGrabarComo.PerformClick()
            ' The first status bar panel shows the file now in use.
            Assert.Equal(ruta, x.StatusBar1.Items(0).Text)
            Dim xml = IO.File.ReadAllText(ruta)
            Assert.Contains("<Capacidad>5</Capacidad>", xml) : Assert.Contains("<EtiquetaNodo>C</EtiquetaNodo>", xml)
            ' Grabar como sobre un fichero bloqueado: aviso de error y sigue el fichero anterior.
            Using IO.File.Open(bloqueado, IO.FileMode.Create, IO.FileAccess.ReadWrite, IO.FileShare.None)
                ' The target is held open with FileShare.None for the whole Grabar como, so
                ' writing to it fails.
                Programa.ContestaFichero(bloqueado)
                x.btnGrabarComo.PerformClick()
            End Using
            Assert.StartsWith("Ha fallado la operación de guardar el fichero.", Programa.Mensajes.Last())
            Assert.Equal(ruta, x.StatusBar1.Items(0).Text)
            ' Grabar sobre el fichero en curso bloqueado: el mismo aviso; desbloqueado, se graba.
            Programa.Mensajes.Clear()
            ' Locks the current file. Grabar writes to it without asking for a name, so no dialog
            ' is answered.
            Using IO.File.Open(ruta, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
                x.btnGrabar.PerformClick()
            End Using
            Assert.StartsWith("Ha fallado la operación de guardar el fichero.", Programa.Mensajes.Single())
            x.btnGrabar.PerformClick()
            ' Nuevo asks before discarding the data. The queued OK accepts it, and both tables end
            ' up empty with no current file.
            Programa.Respuestas.Enqueue(DialogResult.OK)
            x.btnNuevo.PerformClick()
            Assert.Equal({0, 0}, {x.dsVRP_XML.Tables("Vehiculos").Rows.Count, x.dsVRP_XML.Tables("Clientes").Rows.Count})
            Assert.Equal("", x.StatusBar1.Items(0).Text)
            Grafo(f, A(0, 0, 0, 0), A(0, 1, 1))
            ' Enlazar refills the client node list from the four-node graph just built.
            x.btnEnlazar.PerformClick()
            Assert.Equal("A,B,C,D", String.Join(",", x.cbNodosClientes.Items.Cast(Of String)))
            ' Con un fichero abierto, Abrir avisa antes de perder los datos: Cancelar los deja.
            AbreVRPXML(f, ruta)
            Programa.Mensajes.Clear()
            ' Cancel is given to the warning that Leer shows because a file is open, so the loaded
            ' data and the current path stay.
            Programa.Respuestas.Enqueue(DialogResult.Cancel)
            x.btnLeer.PerformClick()
            Assert.Equal({"2", ruta}, {x.lblTamFlota.Text, x.StatusBar1.Items(0).Text})
            ' Un fichero que no es XML: aviso de error y no queda como fichero en curso.
            IO.File.WriteAllText(bloqueado, "<a><b>")
            Programa.ContestaFichero(bloqueado)
            x.btnLeer.PerformClick()
            Assert.Equal("", x.StatusBar1.Items(0).Text)
            ' Three messages have arrived since the Clear. The first is the warning from the
            ' cancelled Leer, and the last is the read failure.
            Assert.Equal(3, Programa.Mensajes.Count)
            Assert.StartsWith(" Si abre un fichero existente", Programa.Mensajes(0))
            Assert.StartsWith("Ha fallado la operación de abrir el fichero.", Programa.Mensajes(2))
        Finally
            ' The windows are closed before the temp files are deleted.
            Programa.Cierra()
            IO.File.Delete(ruta) : IO.File.Delete(bloqueado)
        End Try
    End Sub

    ' Abrir otra vez tras elegir una fila de cada lista: se leen las filas y las cajas muestran la primera.
    <Fact>
    Public Sub DatosVRPXML_AbrirTrasElegirUnaFilaDeLasListas()
        Dim f = Programa.Principal()
        Try
            Grafo(f, A(0, 0, 0), A(0, 1, 1), A(1, 2, 1))
            ' Two clients: one on B asking for 3 and one on C asking for 2.
            Dim ruta = FicheroVRPXML({4D, 5D}, {1, 3}, {2, 2})
            Dim x = AbreVRPXML(f, ruta)
            ' The tabs are switched so that each list is shown before its second row is picked.
            x.TabControl1.SelectedIndex = 1 : x.lbVehiculos.SelectedIndex = 1
            x.TabControl1.SelectedIndex = 3 : x.lbClientes.SelectedIndex = 1
            Programa.ContestaFichero(ruta)
            x.btnLeer.PerformClick()
            ' After the file is read again, both lists hold two rows, and the boxes show the first
            ' row instead of the one picked before.
            Assert.Equal({2, 2}, {x.lbVehiculos.Items.Count, x.lbClientes.Items.Count})
            Assert.Equal({"1", "camión 1", "1", "cliente 1"}, {x.txtIdVehiculo.Text, x.txtDescripcionVehiculo.Text, x.txtIdCliente.Text, x.txtDescripcionCliente.Text})
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub CVRP_DosVehiculosDeCapacidad4ParaDosClientesDe3()
        Dim f = Programa.Principal()
        Try
            ' Depósito A; B y C piden 3; con capacidad 4 cada uno va en su vehículo: A→B→A (2) + A→C→A (4) = 6.
            Grafo(f, A(0, 0, 0), A(0, 1, 1), A(1, 0, 1), A(0, 2, 2), A(2, 0, 2), A(1, 2, 1), A(2, 1, 1))
            ' Each vehicle holds 4 and the demands total 3 + 3 = 6, so one vehicle cannot serve
            ' both clients.
            AbreVRPXML(f, FicheroVRPXML({4D, 4D}, {1, 3}, {2, 3}))
            Programa.AlDialogo = Sub(d)
                                     Dim c = DirectCast(d, frmCVRP)
                                     c.rbMinDistancia.Checked = True : c.rbSoloNecesarios.Checked = True
                                     c.btnAceptar.PerformClick()
                                 End Sub
            f.btnAnRutasCVRP.PerformClick()
            ' Arcs 0 to 3 give the two round trips, 1 + 1 + 2 + 2 = 6. Arcs 4 and 5 (B↔C) are not
            ' used.
            Assert.Equal("0,1,2,3", String.Join(",", Enumerable.Range(0, 6).Where(Function(k) Form1.Arcos(k).Grosor > Form1.Grafico.TrazoArco)))
            Assert.StartsWith("DISTANCIA TOTAL MÍNIMA (COSTE O TIEMPO) - PROBLEMA DE RUTAS CON VEHÍCULOS CAPACITADOS (CVRP)", Form1.txtResultadosAlgoritmo)
            Assert.Contains("Distancia total = 6 unidades", Form1.txtResultadosAlgoritmo)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub CVRP_NumeroDeVehiculosCostesFijoYVariableYTodaLaFlota()
        Dim f = Programa.Principal()
        Try
            ' Depósito C (no el primer nodo); A y B piden 3. Camión 1: capacidad 6, CF 10, CV 1; camiones 2 y 3: capacidad 3, CF 1, CV 3.
            ' Un camión: C→B→A→C (4); dos: C→B→C (2) + C→A→C (4) = 6. Cada cliente sale una vez en el informe.
            ' Nº vehículos: sólo el 1, distancia 4. CF+ruta: 1 solo 10+4 = 14; 2 y 3: 2+6 = 8 (óptimo).
            ' CF+CV*distancia: 1 solo 10+1*4 = 14 (óptimo); 2 y 3: 2+3*6 = 20.
            ' Toda la flota sin el camión 3: ambos salen; CF+CV: 1→A, 2→B: 10+4 + 1+3*2 = 21 (1→B, 2→A: 25).
            Grafo(f, A(0, 0, 0), A(0, 1, 1), A(1, 0, 1), A(0, 2, 2), A(2, 0, 2), A(1, 2, 1), A(2, 1, 1))
            Dim x = AbreVRPXML(f, FicheroVRPXML({6D, 3D, 3D}, {1, 3}, {2, 3}))
            ' The loaded rows are edited in place, with no new read: the depot moves to node 2
            ' (C), and the second client moves to node 0 (A).
            Dim flota = x.dsVRP_XML.Tables("Vehiculos").Rows, dep = x.dsVRP_XML.Tables("Deposito").Rows(0), cli = x.dsVRP_XML.Tables("Clientes").Rows(1)
            dep("IdNodo") = 2 : dep("EtiquetaNodo") = "C" : cli("IdNodo") = 0 : cli("EtiquetaNodo") = "A"
            For v = 0 To 2
                ' Truck 1 has fixed cost 10 and variable cost 1. Trucks 2 and 3 have 1 and 3.
                flota(v)("CosteFijo") = If(v = 0, 10D, 1D) : flota(v)("CosteVariable") = If(v = 0, 1D, 3D)
            Next
            ' Each case gives the objective button, the fleet button, the report heading and two
            ' fragments the report must contain.
            Dim casos = {({"rbNumVehiculos", "rbSoloNecesarios", "MÍNIMO NÚMERO DE VEHÍCULOS", "Distancia total = 4 unidades", "RUTA 1 :: IdVehículo 1:"}),
                         ({"rbMinCosteTotal", "rbSoloNecesarios", "MÍNIMO COSTE FIJO FLOTA + COSTE RUTA", "Distancia total = 6 unidades", "Coste Fijo total = 2" & vbCrLf}),
                         ({"rbMinCosteFlota", "rbSoloNecesarios", "MÍNIMO COSTE FIJO + COSTE VARIABLE", "Distancia total = 4 unidades", "Coste Total (CF+CV)= 14" & vbCrLf}),
                         ({"rbMinCosteFlota", "rbTodaFlota", "MÍNIMO COSTE FIJO + COSTE VARIABLE", "Coste Variable = 1 * 4 = 4", "Coste Total (CF+CV)= 21" & vbCrLf})}
            ' The number of routes expected per case. The check requires RUTA n and rejects RUTA n
            ' + 1.
            Dim rutas = {1, 2, 1, 2}
            For n = 0 To casos.Length - 1
                Dim caso = casos(n)
                ' Before the last case, truck 3 is removed from the table, so with the whole-fleet
                ' option both trucks 1 and 2 leave the depot.
                If n = 3 Then flota.RemoveAt(2)
                ' caso is declared inside the loop, so each handler sees its own case.
                ' Controls.Find searches nested containers by control name.
                Programa.AlDialogo = Sub(d)
                                         Dim c = DirectCast(d, frmCVRP)
                                         DirectCast(c.Controls.Find(caso(0), True)(0), RadioButton).Checked = True
                                         DirectCast(c.Controls.Find(caso(1), True)(0), RadioButton).Checked = True
                                         c.btnAceptar.PerformClick()
                                     End Sub
                f.btnAnRutasCVRP.PerformClick()
                Dim r = Form1.txtResultadosAlgoritmo
                Assert.StartsWith(caso(2), r)
                Assert.Contains(caso(3), r) : Assert.Contains(caso(4), r)
                Assert.Contains("RUTA " & rutas(n) & " ::", r) : Assert.DoesNotContain("RUTA " & rutas(n) + 1 & " ::", r)
                ' Each client line shows its demand of 3, so exactly two matches mean each client
                ' appears once.
                Assert.Equal(2, Text.RegularExpressions.Regex.Matches(r, "\(3\) cliente \d > ").Count)
            Next
            Assert.Empty(Programa.Mensajes)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub Comprobaciones_DatosVRPIncorrectos()
        Dim f = Programa.Principal()
        Try
            Grafo(f, A(0, 0, 0), A(0, 1, 1), A(1, 0, 1), A(0, 2, 2), A(2, 0, 2))
            ' Clicked before any VRP-XML data is loaded, so this gives the first message.
            f.btnAnRutasCVRP.PerformClick()
            ' One truck of capacity 4 against a demand of 3 + 3 = 6, so this gives the second
            ' message.
            AbreVRPXML(f, FicheroVRPXML({4D}, {1, 3}, {2, 3}))
            f.btnAnRutasCVRP.PerformClick()
            Assert.StartsWith("Debe existir una estructura de datos VRP-XML.", Programa.Mensajes(0))
            Assert.StartsWith("La capacidad total de los vehículos = 4 de la estructura de datos VRP-XML es insuficiente para atender la demanda total = 6", Programa.Mensajes(1))
        Finally
            Programa.Cierra()
        End Try
    End Sub

    ' Ventana de datos VRP-XML con un conjunto nuevo, sobre el grafo A, B, C.
    Private Function NuevoVRPXML(f As Form1) As frmVRPXML
        Grafo(f, A(0, 0, 0), A(0, 1, 1), A(1, 2, 1))
        Dim x = DirectCast(Programa.Campo(f, "_CajaVRPXML"), frmVRPXML)
        f.btnAnVRPXML.PerformClick()
        ' The data window starts from an empty data set on the three-node graph.
        x.btnNuevo.PerformClick()
        Return x
    End Function

    ' Se escribe como el usuario: foco en la caja, texto y foco a la siguiente.
    Private Shared Sub Escribe(t As TextBox, texto As String, siguiente As Control)
        ' The focus moves away after the text is set, and DoEvents processes the focus change, so
        ' handlers tied to leaving the box run as they do for a user.
        t.Focus() : t.Text = texto : siguiente.Focus() : Application.DoEvents()
    End Sub

    <Fact>
    Public Sub DatosVRPXML_NuevoConTituloVehiculoDepositoYClienteSeGuardan()
        Dim f = Programa.Principal()
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "rutas_nuevo.vrpxml")
        Try
            Dim x = NuevoVRPXML(f)
            Escribe(x.txtTituloEscenario, "Reparto", x.txtDescripcionEscenario)
            ' A new vehicle takes the description "nuevo vehículo", which the saved file is
            ' checked for below.
            x.TabControl1.SelectedIndex = 1 : x.btnNuevoVehiculo.PerformClick()
            Escribe(x.txtCapacidadVehiculo, "7", x.txtCFVehiculo)
            ' Combo index 0 is node A, which becomes the depot.
            x.TabControl1.SelectedIndex = 2 : x.cbNodos.SelectedIndex = 0 : x.btnCargaNodoDeposito.PerformClick()
            x.TabControl1.SelectedIndex = 3 : x.btnNuevoCliente.PerformClick()
            ' Index 2 in the client node list is C.
            x.cbNodosClientes.SelectedIndex = 2 : x.btnCargaNodoCliente.PerformClick()
            ' La demanda queda escrita sin salir de la caja: Grabar (barra de herramientas) no toma el foco.
            x.txtDemandaCliente.Focus() : x.txtDemandaCliente.Text = "3"
            ' No file is in use yet, so Grabar opens the file dialog, which is answered with ruta.
            Programa.ContestaFichero(ruta)
            x.btnGrabar.PerformClick()
            Dim ds As DataSet = New dsVRP_XML
            ds.ReadXml(ruta)
            Dim v = Function(tabla As String, columna As String) String.Join(",", ds.Tables(tabla).Rows.Cast(Of DataRow).Select(Function(r) r(columna).ToString()))
            ' Expected: depot on node 0 (A), vehicle 1 with capacity 7, and client 1 on node 2 (C)
            ' asking for 3.
            Assert.Equal({"Reparto", "0", "A", "1", "nuevo vehículo", "7", "1", "2", "C", "3"},
                         {v("Escenario", "Titulo"), v("Deposito", "IdNodo"), v("Deposito", "EtiquetaNodo"), v("Vehiculos", "IdVehiculo"), v("Vehiculos", "Descripcion"),
                          v("Vehiculos", "Capacidad"), v("Clientes", "IdCliente"), v("Clientes", "IdNodo"), v("Clientes", "EtiquetaNodo"), v("Clientes", "Demanda")})
        Finally
            Programa.Cierra()
            IO.File.Delete(ruta)
        End Try
    End Sub

    <Fact>
    Public Sub DatosVRPXML_DosVehiculosYDosClientesEnLasListasYEnGrabarComo()
        Dim f = Programa.Principal()
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "rutas_dos.vrpxml")
        Try
            Dim x = NuevoVRPXML(f)
            ' GetItemText gives the text the list shows for each item, whatever the item's type.
            Dim Textos = Function(l As ListBox) l.Items.Cast(Of Object).Select(Function(o) l.GetItemText(o)).ToArray()
            x.TabControl1.SelectedIndex = 1
            x.btnNuevoVehiculo.PerformClick() : x.btnNuevoVehiculo.PerformClick()
            ' Renaming the selected second vehicle shows up in its list at once.
            Escribe(x.txtDescripcionVehiculo, "camión 2", x.txtCapacidadVehiculo)
            Assert.Equal({"nuevo vehículo", "camión 2"}, Textos(x.lbVehiculos))
            x.TabControl1.SelectedIndex = 3
            x.btnNuevoCliente.PerformClick() : x.btnNuevoCliente.PerformClick()
            Assert.Equal({"nuevo cliente", "nuevo cliente"}, Textos(x.lbClientes))
            Programa.ContestaFichero(ruta)
            x.btnGrabarComo.PerformClick()
            Dim ds As DataSet = New dsVRP_XML
            ds.ReadXml(ruta)
            ' Both new vehicles and both new clients are written by Grabar como.
            Assert.Equal({2, 2}, {ds.Tables("Vehiculos").Rows.Count, ds.Tables("Clientes").Rows.Count})
        Finally
            Programa.Cierra()
            IO.File.Delete(ruta)
        End Try
    End Sub

End Class
