' Builds a mixed-integer linear model for a multiple travelling-salesman problem on the current
' graph, passes it to a solver through a text file, then colours the chosen arcs and writes the
' resulting routes into a results text. FLOW runs the whole pipeline: it indexes arcs in a
' node-by-node matrix, validates the inputs, writes objective, degree, origin, flow and bound
' constraints as lp-format text, and reads the answer back from SolucionModeloLP in the same arc
' order it used to name the variables. MuestraCajaSolucion then shows the text that FLOW has built
' up in txtResultadosAlgoritmo. The other handlers respond to the property, import and
' random-graph dialogs by saving undo state and redrawing, and the two Imantar methods snap node
' coordinates to the grid.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------
    '------------------------------------------------------------
    Private Marcador As Boolean
    '------------------------------------------------------------
    '------------------------------------------------------------
    Public Sub FLOW(ByVal NumViajantes As Long, ByVal NodoOrigen As Long, ByVal MaxClientes As Long)
        ' NArcoNd1Nd2(i, j) holds the index of the arc from node i to node j, or -1 when there is
        ' none. Every constraint below looks arcs up through this matrix instead of scanning
        ' Arcos.
        Dim Nd1, Nd2 As Long, NArcoNd1Nd2(,), CuentaR, CuentaC As Long, ModeloLP As String
        ' These arrays hold the out-degree and in-degree of each node, counting only arcs whose
        ' two ends differ.
        Dim TotalNodosConect1() As Long, TotalNodosConect2() As Long
        Dim ArcoResuelto(), SolucionOK() As Boolean
        Dim Numero, CuentaSolucion As Long, NombreN1 As String, MuestraDatos As String, Color As Color
        Dim N1 As Long, Sent, CuentaArcos As Long
        Dim AcuCoste, X As Single, NumeroArc As Integer
        Dim Fecha As Date
        Dim ResultadoFecha As TimeSpan
        Dim SumatorioNodos As Long
        Dim ClaveColores As Long
        '------------------------------------------------------------------------------------------
        Me.Cursor = Cursors.WaitCursor
        '------------------------------------------------------------------------------------------
        ReDim NArcoNd1Nd2(0 To TotalNodos - 1, 0 To TotalNodos - 1)
        ReDim TotalNodosConect1(0 To TotalNodos - 1)
        ReDim TotalNodosConect2(0 To TotalNodos - 1)
        '------------------------------------------------------------------------------------------
        SumatorioNodos = 0
        For CuentaR = 0 To TotalNodos - 1
            TotalNodosConect1(CuentaR) = 0
            TotalNodosConect2(CuentaR) = 0
            For CuentaC = 0 To TotalNodos - 1
                NArcoNd1Nd2(CuentaR, CuentaC) = -1
            Next
        Next
        ' Self-loops are kept out of the matrix and the degree counts. The same test excludes them
        ' from every part of the model, so they never get a variable.
        For NumeroArc = 0 To TotalArcos - 1
            If Arcos(NumeroArc).Nd1 <> Arcos(NumeroArc).Nd2 Then
                '.......................................................
                NArcoNd1Nd2(Arcos(NumeroArc).Nd1, Arcos(NumeroArc).Nd2) = NumeroArc
                TotalNodosConect1(Arcos(NumeroArc).Nd1) += 1
                TotalNodosConect2(Arcos(NumeroArc).Nd2) += 1
            End If
        Next
        ' Each rejected input shows a message, restores the cursor set above and returns before
        ' any model text or file is produced.
        If NodoOrigen < 0 Or NodoOrigen > TotalNodos - 1 Then
            MsgBox("Nodo Origen incorrecto." & vbCr & vbLf & "Seleccione un nodo origen del grafo y vuelva a intentarlo.", MsgBoxStyle.Information, "Problema m-TSP")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If
        '------------------------------------------------------------------------------------------
        If MaxClientes < 1 Or MaxClientes > TotalNodos Then
            MsgBox("Valor de Max.Clientes incorrecto: debe ser mayor o igual que 1, y menor o igual que el Total de Nodos." & vbCr & vbLf & "Cambie el valor de m y vuelva a intentarlo.", MsgBoxStyle.Information, "Problema m-TSP")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If
        '------------------------------------------------------------------------------------------
        If NumViajantes < 1 Or NumViajantes > TotalNodos Then
            MsgBox("Valor de m incorrecto: m debe ser mayor o igual que 1, y menor o igual que el Total de Nodos." & vbCr & vbLf & "Cambie el valor de m y vuelva a intentarlo.", MsgBoxStyle.Information, "Problema m-TSP")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If
        '------------------------------------------------------------------------------------------
        For Nd1 = 0 To TotalNodos - 1
            ' Summing the out-degrees gives the number of non-loop arcs. The int declaration at
            ' the end uses this total to decide where to stop writing commas; for example, 3 such
            ' arcs give SumatorioNodos = 3.
            SumatorioNodos += TotalNodosConect1(Nd1)
            ' A node with no incoming or no outgoing arc could never satisfy the degree equations
            ' below, so the model is not built.
            If TotalNodosConect1(Nd1) = 0 Or TotalNodosConect2(Nd1) = 0 Then
                MsgBox("En este grafo existen nodos no conectados completamente." & vbCr & vbLf & "Elimine los nodos sueltos, o conéctelos con al menos" _
                       & vbCr & vbLf & "un arco de entrada y otro de salida.", MsgBoxStyle.Information, "Problema m-TSP")
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
        Next
        '------------------------------------------------------------------------------------------
        If Grafico.costArco = False Then
            MsgBox("Para resolver el Problema m-Viajantes de Comercio (distancia mínima) mediante" & vbCr & vbLf & "MILP debe activar las opciones de Coste, de los arcos del grafo en el menú" & vbCr & vbLf & " Formato/Opciones/Arcos.", MsgBoxStyle.Information, "Problema m-TSP")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If
        '------------------------------------------------------------------------------------------
        Fecha = Now

        ModeloLP = ""
        NombreN1 = ""
        MuestraDatos = ""


        ' The objective has one term per non-loop arc, with the coefficient written directly
        ' before the arc name from DaNombreArco. A cost of 5 becomes " +5" and a cost of -2
        ' becomes "-2", because ToString already carries the minus sign. A cost of 0 still
        ' produces a " +0" term, so every arc appears in the objective.
        ModeloLP = "min: "
        For CuentaArcos = 0 To TotalArcos - 1
            If Arcos(CuentaArcos).Nd1 <> Arcos(CuentaArcos).Nd2 Then
                If Arcos(CuentaArcos).Coste >= 0 Then
                    MuestraDatos = " +" & Arcos(CuentaArcos).Coste.ToString
                End If
                If Arcos(CuentaArcos).Coste < 0 Then
                    MuestraDatos = "" & Arcos(CuentaArcos).Coste.ToString
                End If
                ModeloLP &= MuestraDatos & DaNombreArco(CuentaArcos)
            End If
        Next
        ModeloLP &= ";" & vbCrLf
        ModeloLP &= vbCrLf
        '-------------------------------------------------------
        '\\//\\//\\//
        Sent = 0
        ' Exactly one arc must enter each node other than the origin. Constraints are labelled r1,
        ' r2 and so on by the running counter Sent, which carries on through every later block so
        ' that all labels stay unique.
        For Nd1 = 0 To TotalNodos - 1
            If TotalNodosConect2(Nd1) > 0 Then  'si es un nodo destino
                If Nd1 <> NodoOrigen Then   'todos los nodos, excepto el nodo origen
                    Sent = Sent + 1
                    ModeloLP &= "r" & Sent.ToString & ": "         'Sent (número de restricción)
                    For Nd2 = 0 To TotalNodos - 1
                        If NArcoNd1Nd2(Nd2, Nd1) > -1 Then
                            '.....Si existe (Nd2,Nd1): suma solo los arcos hasta Nd1
                            ModeloLP &= " +" & DaNombreArco(NArcoNd1Nd2(Nd2, Nd1))
                        End If
                    Next Nd2
                    ModeloLP &= " = 1"   'la suma de los arcos debe ser = 1
                    ModeloLP &= ";" & vbCrLf
                End If
            End If
        Next Nd1
        '-------------------------------------------------------
        '////\\\\////\\\\
        For Nd1 = 0 To TotalNodos - 1
            ' In the same way, exactly one arc must leave each node other than the origin.
            If TotalNodosConect1(Nd1) > 0 Then 'si es un nodo de partida
                If Nd1 <> NodoOrigen Then 'todos los nodos, excepto el nodo origen
                    Sent = Sent + 1
                    ModeloLP &= "r" & Sent.ToString & ": "         'Sent (número de restricción)
                    For Nd2 = 0 To TotalNodos - 1
                        If NArcoNd1Nd2(Nd1, Nd2) > -1 Then
                            '.....Si existe (Nd1,Nd2): suma solo los arcos desde Nd1
                            ModeloLP &= " +" & DaNombreArco(NArcoNd1Nd2(Nd1, Nd2))
                        End If
                    Next Nd2
                    ModeloLP &= " = 1"   'la suma de los arcos debe ser = 1
                    ModeloLP &= ";" & vbCrLf
                End If
            End If
        Next Nd1
        '-------------------------------------------------------
        ModeloLP &= vbCrLf
        '////\\\\////\\\\
        Sent = Sent + 1
        ' The arcs leaving the origin must add up to NumViajantes, so that many routes start
        ' there; for example, m = 2 forces two outgoing origin arcs to 1.
        ModeloLP &= "r" & Sent.ToString & ": "
        For Nd2 = 0 To TotalNodos - 1
            If Nd2 <> NodoOrigen Then
                Nd1 = NodoOrigen
                If NArcoNd1Nd2(Nd1, Nd2) > -1 Then
                    '.....Si existe (Nd1,Nd2): suma solo los arcos desde el origen
                    ModeloLP &= " +" & DaNombreArco(NArcoNd1Nd2(Nd1, Nd2))
                End If
            End If
        Next
        ModeloLP &= " = " & NumViajantes
        ModeloLP &= ";" & vbCrLf
        '\\//\\//\\//
        Sent = Sent + 1
        ' The same number of arcs must return to the origin, which closes each route.
        ModeloLP &= "r" & Sent.ToString & ": "
        For Nd1 = 0 To TotalNodos - 1
            If Nd1 <> NodoOrigen Then
                Nd2 = NodoOrigen
                If NArcoNd1Nd2(Nd1, Nd2) > -1 Then
                    '.....Si existe (Nd1,Nd2): suma solo los arcos hasta el origen
                    ModeloLP &= " +" & DaNombreArco(NArcoNd1Nd2(Nd1, Nd2))
                End If
            End If
        Next
        ModeloLP &= " = " & NumViajantes
        ModeloLP &= ";" & vbCrLf
        ModeloLP &= vbCrLf

        '-------------------------------------------------------
        'NUEVO PARA ARBOLES
        For Nd1 = 0 To TotalNodos - 1
            ' Each arc also gets a second variable named "y" plus the arc name. For every
            ' non-origin node, incoming y minus outgoing y must equal 1, so each such node takes
            ' in one more unit of flow than it sends on.
            If Nd1 <> NodoOrigen Then
                If TotalNodosConect2(Nd1) > 0 Or TotalNodosConect1(Nd1) > 0 Then 'si es un nodo con arcos de entrada o salida
                    Sent = Sent + 1
                    ModeloLP &= "r" & Sent.ToString & ": "         'Sent (número de restricción)
                    For Nd2 = 0 To TotalNodos - 1
                        If NArcoNd1Nd2(Nd2, Nd1) > -1 Then
                            '.....Si existe (Nd2,Nd1): suma solo los arcos hasta Nd1
                            ModeloLP &= " +y" & DaNombreArco(NArcoNd1Nd2(Nd2, Nd1))
                        End If
                    Next Nd2
                    For Nd2 = 0 To TotalNodos - 1
                        If NArcoNd1Nd2(Nd1, Nd2) > -1 Then
                            '.....Si existe (Nd1,Nd2): resta los arcos desde Nd1
                            ModeloLP &= " -y" & DaNombreArco(NArcoNd1Nd2(Nd1, Nd2))
                        End If
                    Next Nd2
                    ModeloLP &= " = 1"   'la diferencia entre entrada y salida debe ser = 1
                    ModeloLP &= ";" & vbCrLf
                End If
            End If
        Next Nd1
        ModeloLP &= vbCrLf
        ' For arcs between two non-origin nodes, y is tied to the arc variable. The constraint arc
        ' <= y makes a used arc carry at least one unit, and y <= (MaxClientes - 1) times the arc
        ' means an unused arc carries nothing and a used one carries at most MaxClientes - 1. With
        ' MaxClientes = 4, the 3 is written directly before the arc name. Arcs that touch the
        ' origin get neither constraint.
        For Nd1 = 0 To TotalNodos - 1
            For Nd2 = 0 To TotalNodos - 1
                If Nd1 <> NodoOrigen And Nd2 <> NodoOrigen Then
                    If NArcoNd1Nd2(Nd1, Nd2) > -1 Then
                        Sent = Sent + 1
                        ModeloLP &= "r" & Sent.ToString & ": "
                        ModeloLP &= ""
                        ModeloLP &= DaNombreArco(NArcoNd1Nd2(Nd1, Nd2))
                        ModeloLP &= " <="
                        ModeloLP &= " y" & DaNombreArco(NArcoNd1Nd2(Nd1, Nd2))
                        ModeloLP &= ";" & vbCrLf
                        '---------------------------------------------------------------
                        Sent = Sent + 1
                        ModeloLP &= "r" & Sent.ToString & ": "
                        ModeloLP &= " y" & DaNombreArco(NArcoNd1Nd2(Nd1, Nd2))
                        ModeloLP &= " <="
                        ModeloLP &= MaxClientes - 1
                        ModeloLP &= DaNombreArco(NArcoNd1Nd2(Nd1, Nd2))
                        ModeloLP &= ";" & vbCrLf
                    End If
                End If
            Next Nd2
        Next Nd1
        '-------------------------------------------------------
        ModeloLP &= vbCrLf
        '-------------------------------------------------------
        'reemplazo las comas por puntos decimales, si los hay
        ModeloLP = ModeloLP.Replace(",", ".")

        'acotar cada arco entre 0 y 1
        For CuentaArcos = 0 To TotalArcos - 1
            ' Each non-loop arc variable is bounded between 0 and 1 by numbered constraints.
            ' Together with the int declaration below, this makes the variable binary.
            If Arcos(CuentaArcos).Nd1 <> Arcos(CuentaArcos).Nd2 Then
                Sent = Sent + 1
                ModeloLP &= "r" & Sent.ToString & ": "
                ModeloLP &= DaNombreArco(CuentaArcos)
                ModeloLP &= " <= 1"
                ModeloLP &= ";" & vbCrLf
            End If
        Next
        For CuentaArcos = 0 To TotalArcos - 1
            If Arcos(CuentaArcos).Nd1 <> Arcos(CuentaArcos).Nd2 Then
                Sent = Sent + 1
                ModeloLP &= "r" & Sent.ToString & ": "
                ModeloLP &= DaNombreArco(CuentaArcos)
                ModeloLP &= " >= 0"
                ModeloLP &= ";" & vbCrLf
            End If
        Next
        ModeloLP &= vbCrLf
        ' The int section lists every non-loop arc variable, in the same arc order used in the
        ' objective.
        ModeloLP &= "int "
        '-------------------------------------------------------
        Numero = 0
        For CuentaArcos = 0 To TotalArcos - 1
            If Arcos(CuentaArcos).Nd1 <> Arcos(CuentaArcos).Nd2 Then
                Numero = Numero + 1
                ModeloLP &= DaNombreArco(CuentaArcos)
                ' A comma follows each name until the count reaches SumatorioNodos, the number of
                ' non-loop arcs, so the last name has none. With 3 arcs the output reads as three
                ' names separated by two commas.
                If Numero < SumatorioNodos Then
                    ' These separators are added after the decimal-comma-to-point replacement
                    ' above, so they stay as commas. Moving that replacement after this loop would
                    ' turn them into points.
                    ModeloLP &= "," & " "
                End If
            End If
        Next
        ModeloLP &= ";" & vbCrLf
        '-------------------------------------------------------
        ResultadoFecha = Now.Subtract(Fecha)
        ' The model-building time is stored in whole seconds in TiempoModelado.
        TiempoModelado = DateDiff(DateInterval.Second, Fecha, Now, FirstDayOfWeek.Sunday)
        '-------------------------------------------------------
        EscribeFicheroTexto(CurDir() & "\" & "CalvavanLP~.lp", "")
        EscribeFicheroTexto(CurDir() & "\" & "CalvavanLP~.lp", ModeloLP)
        ResuelveFichero_CalvavanLP(CurDir() & "\" & "CalvavanLP~.lp", "PROBLEMA DE " _
                                & NumViajantes & "-VIAJANTES DE COMERCIO (" _
                                & Nodos(NodoOrigen).Texto & "=Origen, " _
                                & MaxClientes & "=Max.Clientes)")
        ' This flag marks the solution as coming from MILP, which makes MuestraCajaSolucion enable
        ' the LP and MPS view buttons.
        AlgoritmoMILP = True
        '-------------------------------------------------------
        '                 COEFICIENTES DE COSTE
        '-------------------------------------------------------
        CopiaGrafoPrevio()
        '-------------------------------------------------------
        CuentaArcos = 0
        '-------------------------------------------------------
        ReDim ArcoResuelto(0 To TotalArcos - 1)
        ReDim SolucionOK(0 To TotalArcos - 1)
        'Coloreando los arcos reales que se eligen para cada relación'
        For NumeroArc = 0 To TotalArcos - 1
            ' Every arc is reset to black and the default width. In the results text, its name
            ' padded with 17 spaces is replaced by a readable label of the form "name:: from -->
            ' to = ".
            Arcos(NumeroArc).Col = Color.Black
            Arcos(NumeroArc).Grosor = Grafico.TrazoArco

            NombreN1 = DaNombreArco(NumeroArc) & "                 "    'String de espacios
            MuestraDatos = DaNombreArco(NumeroArc) & ":: " & Nodos(Arcos(NumeroArc).Nd1).Texto _
                         & " --> " & Nodos(Arcos(NumeroArc).Nd2).Texto & " = "
            txtResultadosAlgoritmo = txtResultadosAlgoritmo.Replace(NombreN1, MuestraDatos)

            ArcoResuelto(NumeroArc) = False
            SolucionOK(NumeroArc) = False
            ' CuentaArcos counts non-loop arcs in the same order used when writing the model, so
            ' the k-th such arc reads its value from SolucionModeloLP(k), starting at 1. Only a
            ' value of exactly 1 marks the arc as chosen: it turns green, gets one step thicker
            ' and is counted in CuentaSolucion.
            If Arcos(NumeroArc).Nd1 <> Arcos(NumeroArc).Nd2 Then
                CuentaArcos = CuentaArcos + 1
                If SolucionModeloLP(CuentaArcos) = 1 Then
                    Arcos(NumeroArc).Col = Color.Green
                    Arcos(NumeroArc).Grosor = Arcos(NumeroArc).Grosor + 1
                    SolucionOK(NumeroArc) = True
                    CuentaSolucion = CuentaSolucion + 1
                End If
            End If
        Next NumeroArc
        '------------------------------------------------------
        ClaveColores = 0
        ' Route tracing starts at Nd1S rather than at the NodoOrigen parameter. Route starts and
        ' ends below are detected by comparing against Nd1S.
        N1 = Nd1S
        Sent = 0
        Color = Color.Green
        CuentaArcos = 0

        txtResultadosAlgoritmo = txtResultadosAlgoritmo & vbCrLf & "Rutas Solución:" & vbCrLf
        AcuCoste = 0
        X = 0
        ' Each pass of the While loop takes the first unfollowed chosen arc, in arc order, that
        ' leaves the current node N1, follows it and leaves the For loop. The While loop ends once
        ' CuentaArcos reaches CuentaSolucion. For example, with chosen arcs O→A, A→O, O→B and B→O,
        ' route 1 prints O, A, O and route 2 prints O, B, O.
        While (CuentaArcos < CuentaSolucion)
            For NumeroArc = 0 To TotalArcos - 1
                If ArcoResuelto(NumeroArc) = False And SolucionOK(NumeroArc) = True Then
                    If Arcos(NumeroArc).Nd1 = N1 Then
                        N1 = Arcos(NumeroArc).Nd2
                        Nd2 = Arcos(NumeroArc).Nd2
                        ArcoResuelto(NumeroArc) = True
                        Arcos(NumeroArc).Col = Color
                        AcuCoste = AcuCoste + Arcos(NumeroArc).Coste
                        X = X + Arcos(NumeroArc).Coste
                        If Arcos(NumeroArc).Nd1 = Nd1S Then
                            txtResultadosAlgoritmo = txtResultadosAlgoritmo & "Ruta (" & Sent + 1 & "): "
                        End If
                        txtResultadosAlgoritmo = txtResultadosAlgoritmo & Nodos(Arcos(NumeroArc).Nd1).Texto & ", "
                        ' Reaching Nd1S closes the route: its distance is printed and reset, and
                        ' the route number advances. A random ARGB colour is then picked for the
                        ' next route, with each component, alpha included, between 0 and 254.
                        If Nd2 = Nd1S Then
                            txtResultadosAlgoritmo = txtResultadosAlgoritmo & Nodos(Arcos(NumeroArc).Nd2).Texto & vbCrLf
                            txtResultadosAlgoritmo = txtResultadosAlgoritmo & "Distancia = " & AcuCoste & vbCrLf & vbCrLf
                            AcuCoste = 0
                            Color = Color.FromArgb(Int(Rnd() * 255), Int(Rnd() * 255), Int(Rnd() * 255), Int(Rnd() * 255))
                            Sent = Sent + 1
                        End If
                        CuentaArcos = CuentaArcos + 1
                        Exit For
                    End If
                End If
            Next NumeroArc
        End While

        ' X adds up the cost of every followed arc and is never reset, so it gives the sum over
        ' all routes.
        txtResultadosAlgoritmo = txtResultadosAlgoritmo & "Distancia total = " & X & vbCrLf

        DibujaGrafo()
        ModoGrafico()

        'Para que aparezca el botón Deshacer con la forma del grafo ya coloreado:
        '------------------------------------------------------------------------
        CopiaGrafoSolucion()
        '------------------------------------------------------------------------
        MuestraCajaSolucion()
        Me.Cursor = Cursors.Default

    End Sub
    '-----------------------------------------------------
    Public Sub MuestraCajaSolucion()
        ' The FirmaFichero text is appended first, and then the whole accumulated text is copied
        ' into the results box.
        txtResultadosAlgoritmo = txtResultadosAlgoritmo & vbCrLf
        txtResultadosAlgoritmo = txtResultadosAlgoritmo & FirmaFichero() & vbCrLf
        '---------------------------------------------------------------------------------------
        CajaSolucion.txtResultados.Text = txtResultadosAlgoritmo
        CajaSolucion.txtResultados.SelectionLength = 0
        CajaSolucion.WindowState = FormWindowState.Normal
        ' A manual start position lets the Top and Left values set here take effect, which places
        ' the box in the top-right corner of the primary screen's working area.
        CajaSolucion.StartPosition = FormStartPosition.Manual
        CajaSolucion.Top = Screen.PrimaryScreen.WorkingArea.Top
        CajaSolucion.Left = Screen.PrimaryScreen.WorkingArea.Right - CajaSolucion.Width
        ' The graph and results views start selected, while the routes view is disabled and its
        ' checkbox hidden.
        CajaSolucion.btnSolucionGrafo.Enabled = True
        CajaSolucion.btnSolucionGrafo.Checked = True
        CajaSolucion.btnVerResultados.Checked = True
        CajaSolucion.btnVerLP.Checked = False
        CajaSolucion.btnVerMPS.Checked = False
        CajaSolucion.btnVerRutas.Enabled = False
        CajaSolucion.ckbRutas.Visible = False
        CajaSolucion.btnVerRutas.Checked = False
        ' The LP and MPS views are offered only when AlgoritmoMILP is set, as FLOW does after
        ' solving its model.
        If AlgoritmoMILP = True Then
            CajaSolucion.btnVerLP.Enabled = True
            CajaSolucion.btnVerMPS.Enabled = True
        Else
            CajaSolucion.btnVerLP.Enabled = False
            CajaSolucion.btnVerMPS.Enabled = False
        End If
        CajaSolucion.TopMost = False
        CajaSolucion.Visible = True
    End Sub

    '==================================================================================================
    '   ACCIONES (GUARDAR PARA DESHACER) DIFERIDAS
    '==================================================================================================
    '------------------------------------------------------------
    Private Sub CajaPropiedades_ActualizaGrafo(ByVal valor As Boolean) Handles CajaPropiedades.ActualizaGrafo
        ' Only a change confirmed by the properties dialog is saved for undo and redrawn.
        If valor = True Then
            Guarda_Undo_Redo()
            DibujaGrafo()
            ModoGrafico()
        End If
    End Sub
    Private Sub CajaPropiedades_ActualizaMenu() Handles CajaPropiedades.ActualizaMenu
        ' The format button is available only while the properties box is hidden. The magnet and
        ' grid toggles are resynchronised with Grafico on every update.
        If CajaPropiedades.Visible = False Then
            btnConfigurarFormato.Enabled = True
        Else
            btnConfigurarFormato.Enabled = False
        End If
        btnModoImantar.Checked = Grafico.Iman
        btnRejilla.Checked = Grafico.MostrarRejilla
    End Sub
    '------------------------------------------------------------
    Public Sub Imantar()
        Dim N As Long
        For N = 0 To TotalNodos - 1
            ' The node radius is added, the sum is divided by the grid step, rounded and scaled
            ' back. For example, X = 37, Radio = 10 and Rejilla = 20 give 47 / 20 = 2.35, which
            ' rounds to 2, so X becomes 40. Math.Round sends halves to the even integer.
            Nodos(N).X = Math.Round((Nodos(N).X + Nodos(N).Radio) / Grafico.Rejilla) * Grafico.Rejilla
            Nodos(N).Y = Math.Round((Nodos(N).Y + Nodos(N).Radio) / Grafico.Rejilla) * Grafico.Rejilla
        Next
    End Sub
    ''' <summary>
    ''' This applies the same snapping as Imantar, but only to nodes with Sel set.
    ''' </summary>
    Public Sub ImantarSel()
        Dim N As Long
        For N = 0 To TotalNodos - 1
            If Nodos(N).Sel = True Then
                Nodos(N).X = Math.Round((Nodos(N).X + Nodos(N).Radio) / Grafico.Rejilla) * Grafico.Rejilla
                Nodos(N).Y = Math.Round((Nodos(N).Y + Nodos(N).Radio) / Grafico.Rejilla) * Grafico.Rejilla
            End If
        Next
    End Sub
    '------------------------------------------------------------
    Private Sub mnuArchivoExportarDatos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArchivoExportarDatos.Click
        ' The export and import commands do nothing while tabular editing is active, and export
        ' also needs at least one node.
        If mnuEdicionTabular.Checked Then Exit Sub
        If TotalNodos = 0 Then
            MsgBox("No existen datos del grafo para exportar. Primero debe crear al menos un nodo del grafo.", MsgBoxStyle.Exclamation, "Calvavan - Información")
            Exit Sub
        End If
        CajaExportar.Visible = True
    End Sub
    Private Sub mnuArchivoImportarDatos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArchivoImportarDatos.Click
        If mnuEdicionTabular.Checked Then Exit Sub
        CajaImportar.Visible = True
    End Sub
    '------------------------------------------------------------
    Private Sub CajaImportar_ActualizaGrafo(ByVal valor As Boolean) Handles CajaImportar.ActualizaGrafo
        ' In graphical mode, an accepted import is saved for undo and redrawn. In tabular mode,
        ' the graph is converted to matrices and the table is redrawn instead. The import box is
        ' hidden whether or not the import was accepted.
        If mnuEdicionGrafica.Checked Then
            If valor = True Then
                '------------------------------
                Guarda_Undo_Redo()
                DibujaGrafo()
                ModoGrafico()
                '------------------------------
            End If
        Else
            If valor = True Then
                Grafo_Matrices()
                DibujaTabla()
                ModoTabla()
            End If
        End If
        CajaImportar.Visible = False
    End Sub
    Private Sub mnuArchivoNuevoAleatorio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArchivoNuevoAleatorio.Click
        ' Confirmation is asked only when a graph or matrix already holds data, and answering No
        ' leaves everything unchanged.
        If TotalNodos > 0 Or NodosMatriz > 0 Then
            Dim Resp As MsgBoxResult
            Resp = MsgBox(" Si no ha grabado las últimas modificaciones, perderá los datos actuales." & vbCr + vbLf & " ¿Desea realmente crear un nuevo grafo?", MsgBoxStyle.YesNo, "Calvavan")
            If Resp = MsgBoxResult.No Then Exit Sub
        End If
        CajaNuevoAleatorio.Visible = True
    End Sub
    Private Sub CajaNuevoAleatorio_ActualizaGrafo(ByVal valor As Boolean, ByVal n As Long, ByVal a As Long, ByVal r As Boolean) Handles CajaNuevoAleatorio.ActualizaGrafo
        ' This runs only when the dialog was accepted, and n, a and r are passed unchanged to
        ' CreaGrafoAleatorio.
        If valor = False Then Exit Sub
        StatusBar.Items(8).Text = ""
        OpcionesporDefecto()
        PictureBox1.Top = 0
        PictureBox1.Left = 0
        ' Both sides of the picture box use TapizX, so the drawing area is square at the current
        ' zoom.
        PictureBox1.Width = CInt(Grafico.TapizX * Grafico.Zoom)
        PictureBox1.Height = CInt(Grafico.TapizX * Grafico.Zoom)
        DGTabla.SelectionMode = DataGridViewSelectionMode.CellSelect   'Como en mnuArchivoNuevo_Click
        DGTabla.Columns.Clear()
        ' The counts are cleared before generation, so CreaGrafoAleatorio starts from an empty
        ' graph. The selection is then cleared and the new graph is saved for undo.
        TotalNodos = 0
        TotalArcos = 0
        NodosMatriz = 0
        CreaGrafoAleatorio(n, a, r)
        Nd1S = -1
        Nd2S = -1
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()
        ' Clearing the file name leaves the new graph without a file, with .graphML as its default
        ' extension.
        Grafico.Fichero = ""
        Grafico.Extension = ".graphML"
    End Sub
    '------------------------------------------------------------

End Class
