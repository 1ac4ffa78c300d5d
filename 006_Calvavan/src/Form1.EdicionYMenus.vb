Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Returns the index of another arc with swapped endpoints and equal Min, Max and Coste. If
    ''' several match, the lowest index wins; -1 means none.
    ''' </summary>
    Public Function BuscaArcoSimetrico(ByVal i As Long) As Long
        BuscaArcoSimetrico = -1
        For k As Long = 0 To TotalArcos - 1
            If k <> i And Arcos(i).Nd1 = Arcos(k).Nd2 And Arcos(i).Nd2 = Arcos(k).Nd1 Then
                If Arcos(i).Min = Arcos(k).Min And Arcos(i).Max = Arcos(k).Max And Arcos(i).Coste = Arcos(k).Coste Then
                    Return k
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the nearest node whose zoomed radius contains the point, or -1. Because of &lt;=,
    ''' the later index wins when distances tie.
    ''' </summary>
    Public Function XYSobreNodo(ByVal x As Single, ByVal y As Single) As Long
        Dim Dst, DstMin As Single
        Dim Nodo As Long
        DstMin = 1.0E+18
        Nodo = -1
        For i As Long = 0 To TotalNodos - 1
            Dst = Math.Sqrt((x - Nodos(i).X * Grafico.Zoom) ^ 2 + (y - Nodos(i).Y * Grafico.Zoom) ^ 2)
            If Dst <= DstMin And Dst <= Nodos(i).Radio * Grafico.Zoom Then
                DstMin = Dst
                Nodo = i
            End If
        Next
        Return Nodo
    End Function
    ''' <summary>
    ''' Returns 0 for a node, 1 for an arc and -1 for nothing. The matching index goes to
    ''' IdElementoSel, or -1.
    ''' </summary>
    Public Function XYSobreElemento(ByVal xc As Single, ByVal yc As Single) As Long
        Dim Dst, DstMin, x, y As Single

        Dim j As Long
        Dim TipoElemento As Integer

        DstMin = 1.0E+18
        j = -1
        TipoElemento = -1


        'Miramos nodos:---------------------------------------------------------
        For i As Long = 0 To TotalNodos - 1
            Dst = Math.Sqrt((xc - Nodos(i).X * Grafico.Zoom) ^ 2 + (yc - Nodos(i).Y * Grafico.Zoom) ^ 2)
            If Dst <= DstMin And Dst <= Nodos(i).Radio * Grafico.Zoom Then
                DstMin = Dst
                j = i
                TipoElemento = 0
            End If
        Next

        'Miramos arcos:---------------------------------------------------------
        Dim X1, X2, Y1, Y2 As Single
        ' DstMin carries over from the node loop, so an arc beats a node only if its pick point is
        ' at least as close as that node's centre.
        For i As Long = 0 To TotalArcos - 1
            X1 = Nodos(Arcos(i).Nd1).X
            Y1 = Nodos(Arcos(i).Nd1).Y
            X2 = Nodos(Arcos(i).Nd2).X
            Y2 = Nodos(Arcos(i).Nd2).Y
            ' The pick point for an arc is 0.375·Nd1 + 0.625·Nd2, past the midpoint towards the
            ' destination. With X1 = 0 and X2 = 100 it lands at 62.5, so arcs A→B and B→A get
            ' separate pick points (62.5 and 37.5).
            x = (X1 * 1.5 + X2 * 0.5) / 2
            y = (Y1 * 1.5 + Y2 * 0.5) / 2
            x = (x + X2) / 2  'Consideramos solo medio arco para seleccionar un arco
            y = (y + Y2) / 2

            Dst = Math.Sqrt((xc - x * Grafico.Zoom) ^ 2 + (yc - y * Grafico.Zoom) ^ 2)
            ' Dst is measured in zoomed screen units, but the 25 limit is not scaled, so the arc
            ' pick radius stays the same on screen at any zoom.
            If Dst <= DstMin And Dst <= 25 Then
                DstMin = Dst
                j = i
                TipoElemento = 1
            End If
        Next
        IdElementoSel = j
        Return TipoElemento  'Devuelve 0 si ha encontrado un nodo 1 si ha encontrado un arco
    End Function


    Private Sub mnuArchivoImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArchivoImprimir.Click
        Try
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MsgBox("Ha fallado la operación de impresión." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
        End Try
    End Sub
    Private Sub mnuArchivoConfigurarPag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArchivoConfigurarPag.Click
        With PageSetupDialog2
            .PageSettings = PrintDocument1.DefaultPageSettings
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                PrintDocument1.DefaultPageSettings = .PageSettings
            End If
        End With
    End Sub
    Private Sub mnuArchivoConfigurarImp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArchivoConfigurarImp.Click
        With PrintDialog1
            .PrinterSettings = PrintDocument1.PrinterSettings
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                PrintDocument1.PrinterSettings = .PrinterSettings
            End If
        End With
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Cursor = Cursors.WaitCursor

        Dim w, h, pleft, pTop As Integer

        w = PictureBox1.Width
        h = PictureBox1.Height
        Dim ps = PrintDocument1.DefaultPageSettings.PaperSize
        ' The picture is centred on the paper; if it is wider or taller it starts at the edge.
        ' Paper 850 wide and picture 650 gives a left margin of 100.
        If w < ps.Width Then
            pleft = CInt((ps.Width - w) / 2)
        Else
            pleft = 0
        End If
        If h < ps.Height Then
            pTop = CInt((ps.Height - h) / 2)
        Else
            pTop = 0
        End If

        Dim r As New Rectangle(pleft, pTop, w, h)

        e.Graphics.DrawImage(PictureBox1.Image, r)

        Cursor = Cursors.Default

    End Sub

    Private Sub mnuAñadirArco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAñadirArco.Click
        TotalArcos = TotalArcos + 1
        ReDim Preserve Arcos(0 To TotalArcos - 1)
        With Arcos(TotalArcos - 1)
            .Nd1 = Nd1S
            .Nd2 = Nd2S
            .Min = 0
            .Max = 0
            .Coste = 0
            .B = False
            .Grosor = Grafico.TrazoArco
            .EstiloFlechaArco = Grafico.EstiloFlechaArco
            .Col = Grafico.ColArco
        End With
        ' The undo snapshot is taken after the change so undo returns to the state that includes
        ' it.
        Guarda_Undo_Redo()

        DibujaGrafo()
        ModoGrafico()

    End Sub

    Private Sub mnuAñadirNodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAñadirNodo.Click
        ' The node limit is 200. Adding at the limit does nothing and gives no message.
        If TotalNodos = 200 Then
            Exit Sub
        End If

        TotalNodos = TotalNodos + 1
        ReDim Preserve Nodos(0 To TotalNodos - 1)
        With Nodos(TotalNodos - 1)
            .X = XNuevo
            .Y = YNuevo
            .Z = 0
            If Grafico.Iman Then
                ' Int floors to the grid cell below. With Rejilla = 20, X = 47 snaps to 40.
                .X = Int(.X / Grafico.Rejilla) * Grafico.Rejilla
                .Y = Int(.Y / Grafico.Rejilla) * Grafico.Rejilla
            End If
            ' The default label is the node's index, so labels can differ from indices after
            ' deletions.
            .Texto = (TotalNodos - 1).ToString
            .Valor = 0
            .Radio = Grafico.RadioNodo
            .Grosor = Grafico.TrazoNodo
            .Col = Grafico.ColNodo
            .EstiloNodo = Grafico.EstiloNodo
        End With
        Guarda_Undo_Redo()

        DibujaGrafo()
        ModoGrafico()
    End Sub
    Sub BorraArco(ByVal n As Long)
        ' An out-of-range index is ignored without changing anything.
        If n > TotalArcos - 1 Or n < 0 Then Exit Sub 'El vector es de 0 a TotalArcos-1
        If n = TotalArcos - 1 Then
            ReDim Preserve Arcos(0 To TotalArcos - 1 - 1)
        Else
            ' Arcs after n move down one index, so any stored arc index above n is off by one
            ' after this call.
            For i As Long = n To TotalArcos - 1 - 1
                Arcos(i) = Arcos(i + 1)
            Next
            ReDim Preserve Arcos(0 To TotalArcos - 1 - 1)
        End If
        TotalArcos = TotalArcos - 1
        ActualizaBH_Edicion()
        ActivarMenusAnalisis()
    End Sub
    Sub ActivarMenusAnalisis()

        ' With no arcs every analysis is disabled. Otherwise single-source analyses need an
        ' origin, point-to-point ones need origin and destination, and route analyses need
        ' selected nodes.
        If TotalArcos > 0 Then
            'BH menus y Menus analizar DJ y DJ CM
            If Nd1S <> -1 Then
                btnAnDijkstraMin.Enabled = True
                btnAnDijkstraMax.Enabled = True
                btnAnMTSP.Enabled = True

            Else
                btnAnDijkstraMin.Enabled = False
                btnAnDijkstraMax.Enabled = False
                btnAnMTSP.Enabled = False
            End If
            If Nd1S <> -1 And Nd2S <> -1 Then
                btnAnDijkstraCC.Enabled = True
                btnAnDijkstraCM.Enabled = True
                'BH menus y Menus analizar BF
                btnAnBellmanFordCmin.Enabled = True
                btnAnBellmanFordCmax.Enabled = True
                'BH menus y Menus analizar FF
                btnAnFordFulkersonMax.Enabled = True

            Else
                btnAnDijkstraCC.Enabled = False
                btnAnDijkstraCM.Enabled = False
                'BH menus y Menus analizar BF
                btnAnBellmanFordCmin.Enabled = False
                btnAnBellmanFordCmax.Enabled = False
                'BH menus y Menus analizar FF
                btnAnFordFulkersonMax.Enabled = False
            End If

            'BH menus y Menus analizar Kruskal
            btnAnKruskalMin.Enabled = True
            btnAnKruskalMax.Enabled = True
            'BH menus y Menus analizar Prim
            btnAnPrimMin.Enabled = True
            btnAnPrimMax.Enabled = True
            'BH menus y Menus analizar FW

            btnAnFloydWarshallmin.Enabled = True
            'BH menus y Menus analizar TSP
            btnAnTransbordo.Enabled = True
            btnAnTSP.Enabled = True
            'BH menus y Menus analizar RUTAS
            If TotalNodosSel > 0 Then
                btnAnRutas.Enabled = True
            Else
                btnAnRutas.Enabled = False
            End If
            'BH menus y Menus analizar MRUTAS
            If TotalNodosSel > 0 And Nd1S <> -1 Then
                btnAnMRutas.Enabled = True
            Else
                btnAnMRutas.Enabled = False
            End If

            'BH menus y Menus analizar CVRP
            btnAnRutasCVRP.Enabled = True
        Else
            'BH menus y Menus analizar DJ y DJ CM
            btnAnDijkstraMin.Enabled = False
            btnAnDijkstraCC.Enabled = False
            btnAnDijkstraCM.Enabled = False
            btnAnDijkstraMax.Enabled = False
            'BH menus y Menus analizar BF
            btnAnBellmanFordCmin.Enabled = False
            btnAnBellmanFordCmax.Enabled = False
            'BH menus y Menus analizar FF
            btnAnFordFulkersonMax.Enabled = False
            'BH menus y Menus analizar Kruskal
            btnAnKruskalMin.Enabled = False
            btnAnKruskalMax.Enabled = False
            'BH menus y Menus analizar Prim
            btnAnPrimMin.Enabled = False
            btnAnPrimMax.Enabled = False
            'BH menus y Menus analizar FW
            btnAnFloydWarshallmin.Enabled = False
            'BH menus y Menus analizar TSP
            btnAnTransbordo.Enabled = False
            btnAnTSP.Enabled = False
            'BH menus y Menus analizar RUTAS
            btnAnRutas.Enabled = False
            'BH menus y Menus analizar MRUTAS
            btnAnMTSP.Enabled = False
            btnAnMRutas.Enabled = False
            btnAnRutasCVRP.Enabled = False

        End If
    End Sub
    Private Sub mnuBorrarNodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBorrarNodo.Click
        BorraNodo(Nd2S)
        If Nd1S > Nd2S Then Nd1S = Nd1S - 1
        ' The deleted node was the destination, so the destination selection and its status text
        ' are cleared.
        Nd2S = -1
        StatusBar.Items.Item(4).Text = "" ' "No hay Nodo destino seleccionado"
        Guarda_Undo_Redo()

        DibujaGrafo()
        ModoGrafico()
    End Sub

    Sub BorraNodo(ByVal nds As Long)
        Dim j As Long
        Dim UBNs As Long

        If TotalArcos > 0 Then
            'Recorremos buscando un arco afectado por el nodo
            '   algún arco
            'Mientras quede Vuelta a empezar
            '   Recorroer arcos
            '       si un (arco afecta al nodo)
            '           borramos el arco
            '           volvemos a empezar el recorrido
            '
            'Fin Mientras

            j = 0
            ' BorraArco shifts every later arc down one place. After a deletion the scan restarts
            ' at 0 so the arc that moved into slot j is not skipped.
            While j <= TotalArcos - 1  'Está basado en que siempre hay un arco diferente cada vez que lo borro
                If Arcos(j).Nd1 = nds Or Arcos(j).Nd2 = nds Then
                    BorraArco(j)
                    j = -1 ' El siguiente j será 0 y volveremos a empezar otra vez el recorrido del vector arcos
                End If
                j = j + 1
            End While

        End If
        ' Renumbering must come after the arcs touching nds are gone. Otherwise arcs to nds+1
        ' would drop to nds and be deleted too. Deleting node 2 of 5 turns arc 3→4 into 2→3.
        For j = 0 To TotalArcos - 1
            If Arcos(j).Nd1 > nds Then Arcos(j).Nd1 = Arcos(j).Nd1 - 1
            If Arcos(j).Nd2 > nds Then Arcos(j).Nd2 = Arcos(j).Nd2 - 1

        Next

        ' Node count is taken from the array bound, not TotalNodos. Later nodes shift down one to
        ' match the renumbered arc endpoints.
        UBNs = UBound(Nodos)
        If nds = UBNs Then
            ReDim Preserve Nodos(0 To UBNs - 1)
        Else
            For j = nds To UBNs - 1
                Nodos(j) = Nodos(j + 1)
            Next
            ReDim Preserve Nodos(0 To UBNs - 1)
        End If
        TotalNodos = TotalNodos - 1
    End Sub

    Private Sub mnuBorrarArco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBorrarArco.Click
        Dim i As Long
        'En vez de usar IDS que es más complicado, buscaremos el arco que
        'Tiene Nd1S y Nd2S (nodos origen y destino
        '
        'Si se borra algún arco tenemos que volver a empezar a buscar en el primero
        'porque es posible que al borrar uno al volver a buscar haya otros duplicados del mismo.
        'Por ejemplo supongamos que pongo dos arcos del 0 al 5. Si busco en el primero rodo hasta 
        'encontrar los nodos 0 y 5. lo borro. ¿Que pasa con el arco segundo?. Sigue ahí en el
        'nodo 3 ya que cuando decalé todos los siguientes del vector justo se continuó decalado por encima
        'al borrado, Si yo continúo buscando omitiendo por completo el el arco i seguro que encuentro
        'el duplicado entre las pocisiones i = 3,4.5,6....4

        'ES POR ELLO QUE AL BORRAR UNO VOLVEMOS A EMPEZAR DE NUEVO EN i=0.
        i = 0
        ' The scan restarts after each deletion so every duplicate arc from Nd1S to Nd2S is
        ' removed. Only that direction is matched, so arcs from Nd2S to Nd1S stay.
        While i <= TotalArcos - 1
            If Arcos(i).Nd1 = Nd1S And Arcos(i).Nd2 = Nd2S Then
                BorraArco(i)
                i = -1
            End If
            i = i + 1
        End While
        Guarda_Undo_Redo()

        DibujaGrafo()
        ModoGrafico()

    End Sub

    Sub MenusModoTabla()
        mnuArchivoNuevoAleatorio.Enabled = False
        mnuArchivoGuardar.Enabled = False
        mnuArchivoGuardarComo.Enabled = False
        mnuArchivoExportarDatos.Enabled = False
        mnuArchivoImportarDatos.Enabled = False
        mnuArchivoImprimir.Enabled = False
        mnuArchivoExportarImg.Enabled = False
        mnuArchivoCopiarImg.Enabled = False
        BH_FormaGrafo.Enabled = False
        BH_Edicion.Enabled = False
        BH_Tabla.Enabled = True
        BH_Utilidades.Enabled = False
        BH_Analisis.Enabled = False
        Posiciona_BHs()
    End Sub

    Sub Posiciona_BHs()
        Dim P As New Point
        ' mnuPrincipal es MenuStrip
        ' BH_Utilidades es ToolStrip
        ' BH_Tabla es ToolStrip
        ' BH_Edicion es ToolStrip
        ' y los tres siguientes:
        ' BH_FormaGrafo es ToolStrip
        ' BH_Analisis es ToolStrip
        P.X = 0
        P.Y = 0
        mnuPrincipal.Location = P

        P.X = 0
        ' Cada fila empieza bajo la anterior que se muestra (la marca del menú dice si se muestra);
        ' las tres últimas barras comparten fila, una tras otra.
        P.Y = mnuPrincipal.Height
        BH_Edicion.Location = P
        If mnuMostrarBH_Edicion.Checked Then P.Y += BH_Edicion.Height
        P.X = 0
        BH_Tabla.Location = P
        If mnuMostrarBH_Tabla.Checked Then P.Y += BH_Tabla.Height
        P.X = 0
        BH_FormaGrafo.Location = P
        If mnuMostrarBH_FormaGrafo.Checked Then P.X += BH_FormaGrafo.Width
        BH_Utilidades.Location = P
        If mnuMostrarBH_Utilidades.Checked Then P.X += BH_Utilidades.Width
        BH_Analisis.Location = P
        If mnuMostrarBH_Analisis.Checked Or P.X > 0 Then P.Y += BH_Analisis.Height
        ' El panel, tan alto como sus filas: Mono lo mide sin mirar dónde están las barras.
        ToolStripContainer1.TopToolStripPanel.MinimumSize = New Size(0, P.Y)
    End Sub

    Sub MenusModoGrafico()

        ' Analysis menus are refreshed first so their state reflects the current arcs and
        ' selections before the toolbars are re-enabled.
        ActivarMenusAnalisis()

        mnuArchivoGuardar.Enabled = True
        mnuArchivoGuardarComo.Enabled = True
        mnuArchivoNuevoAleatorio.Enabled = True
        mnuArchivoExportarDatos.Enabled = True
        mnuArchivoImportarDatos.Enabled = True
        mnuArchivoCopiarImg.Enabled = True
        mnuArchivoExportarImg.Enabled = True
        mnuArchivoConfigurarPag.Enabled = True
        mnuArchivoImprimir.Enabled = True
        mnuEdicion.Enabled = True
        BH_FormaGrafo.Enabled = True
        BH_Utilidades.Enabled = True
        BH_Tabla.Enabled = False
        BH_Edicion.Enabled = True
        BH_Analisis.Enabled = True
        mnuEdicionTabular.Checked = False
        mnuEdicionGrafica.Checked = True

        ActualizaBH_Edicion()
        Posiciona_BHs()
    End Sub

    Private Sub mnuArchivoNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArchivoNuevo.Click
        Dim result As MsgBoxResult
        ' Confirmation is asked only when there is graph or matrix data to lose.
        If TotalNodos > 0 Or NodosMatriz > 0 Then
            result = MsgBox(" Si no ha grabado las últimas modificaciones, perderá los datos actuales." & vbCrLf & " ¿Desea realmente crear un nuevo grafo?", MsgBoxStyle.OkCancel, "Calvavan")
            If result = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        StatusBar.Items.Item(8).Text = "" 'Asignamos al status el valor ""

        OpcionesporDefecto()
        CajaPropiedades.LeeOpciones()

        PictureBox1.Top = 0
        PictureBox1.Left = 0
        PictureBox1.Width = Grafico.TapizX * Grafico.Zoom
        PictureBox1.Height = Grafico.TapizY * Grafico.Zoom
        ' Como en DibujaTabla: en ColumnHeaderSelect, una columna seleccionada impide vaciar la tabla.
        DGTabla.SelectionMode = DataGridViewSelectionMode.CellSelect
        DGTabla.Columns.Clear()
        TotalNodos = 0
        TotalArcos = 0
        NodosMatriz = 0
        Nd1S = -1
        Nd2S = -1
        ' The empty graph is saved as the first undo state.
        Guarda_Undo_Redo()

        DibujaGrafo()
        ModoGrafico()

        ' An empty file name makes the next Save go through Save As, with .graphML as the default
        ' format.
        Grafico.Fichero = ""
        Grafico.Extension = ".graphML"

    End Sub

    Sub CreaGrafoAleatorio(ByVal n As Long, ByVal a As Long, ByVal r As Boolean)
        Dim i, j As Integer
        Dim insertar As Boolean
        'n = TotalNodos
        'a = probabilidad de arco
        'r = reflexividad

        If n > 200 Then
            Exit Sub
        End If
        TotalNodos = n
        ReDim Nodos(0 To TotalNodos - 1)
        pgbstatus.Value = 0
        pgbstatus.Visible = True

        'Situamos los nodos
        For i = 0 To TotalNodos - 1
            Nodos(i).Texto = (i).ToString
            Nodos(i).X = Rnd() * Grafico.TapizX
            Nodos(i).Y = Rnd() * Grafico.TapizY
            Nodos(i).Col = Grafico.ColNodo
            Nodos(i).Radio = Grafico.RadioNodo
            Nodos(i).Grosor = Grafico.TrazoNodo
            Nodos(i).Valor = 0
            pgbstatus.Value = CInt(i / TotalNodos * 10)
        Next

        'Creamos los arcos
        TotalArcos = 0
        ' The array keeps one slot while TotalArcos is 0. TotalArcos, not the array length, is the
        ' arc count.
        ReDim Arcos(0)
        For i = 0 To TotalNodos - 1
            For j = 0 To TotalNodos - 1
                ' a is a percentage, so each ordered pair gets an arc with probability a/100. a =
                ' 0 never creates one, and both directions can appear independently.
                If Rnd() * 100 < a And a > 0 Then
                    insertar = True
                    ' Self-loops are only inserted when r is True; pairs with i ≠ j are always
                    ' inserted when the roll succeeds.
                    If r = True And i = j Then
                        insertar = True
                    End If
                    If r = False And i = j Then
                        insertar = False
                    End If
                    If i <> j Then
                        insertar = True
                    End If

                    If insertar = True Then
                        TotalArcos = TotalArcos + 1
                        ReDim Preserve Arcos(0 To TotalArcos - 1)
                        Arcos(TotalArcos - 1).Texto = (i).ToString
                        Arcos(TotalArcos - 1).Col = Grafico.ColArco
                        Arcos(TotalArcos - 1).Grosor = Grafico.TrazoArco
                        Arcos(TotalArcos - 1).EstiloFlechaArco = Grafico.EstiloFlechaArco

                        Arcos(TotalArcos - 1).Min = 0
                        Arcos(TotalArcos - 1).Max = 0
                        Arcos(TotalArcos - 1).Coste = 0
                        Arcos(TotalArcos - 1).Nd1 = i
                        Arcos(TotalArcos - 1).Nd2 = j

                    End If
                End If
                ' Progress runs from 10 to 100 over the n·n ordered pairs. With n = 10, i = 5 and
                ' j = 0 it is 10 + 50/100·90 = 55.
                pgbstatus.Value = 10 + ((i * (TotalNodos)) + (j)) / (TotalNodos * TotalNodos) * 90
            Next j
        Next i
        pgbstatus.Value = 100
        pgbstatus.Visible = False

    End Sub

    Private Sub mnuArchivoSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArchivoSalir.Click
        Dim result As MsgBoxResult

        result = MsgBox("¿Desea realmente finalizar el programa?", MsgBoxStyle.OkCancel, "Calvavan")
        ' End stops the process at once, so form closing handlers do not run.
        If result = MsgBoxResult.Ok Then
            End
        End If
    End Sub


    Private Sub mnuArchivoGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArchivoGuardar.Click

        ' Saving needs at least one node.
        If TotalNodos < 1 Then
            MsgBox("Debe de crear primero algún nodo", MsgBoxStyle.Information, "Calvavan - Guardar")
            Exit Sub
        End If
        If Grafico.Fichero = "" Then
            mnuArchivoGuardarComo_Click(sender, e)
            ' An empty name after Save As means the dialog was cancelled, so nothing is written.
            If Grafico.Fichero = "" Then Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        StatusBar.Items.Item(8).Text = Grafico.Fichero

        Select Case Grafico.Extension
            Case ".grf"
                GuardaFicheroGRF()
            Case ".graphML"
                GuardaFicheroGraphML(Grafico.Fichero)
            ' Unknown extensions are saved in GRF format.
            Case Else
                GuardaFicheroGRF()
        End Select
        Cursor = Cursors.Default
    End Sub
End Class
