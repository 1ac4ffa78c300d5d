' Handles the main form's graph editing: zoom buttons and wheel, select-all and clear, deleting
' and aligning selected nodes, automatic node radius and arc thickness, and the mouse gestures on
' PictureBox1 for dragging a node, drawing an arc with the middle button, rubber-band selection
' and moving the whole selection. All of them share form-level state: Grafico.Zoom, the Nodos and
' Arcos arrays with their TotalNodos and TotalArcos counts, the Nd1S and Nd2S node indices, and
' the mode flags. A gesture is spread over MouseDown (which sets up state), MouseMove (which
' updates positions) and MouseUp (which commits and stores one undo snapshot). Most handlers end
' by calling DibujaGrafo and then ModoGrafico.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub btnZoomMas_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnZoomMas.Click
        'EDICION GRAFICA-----------------------------------------------------------------
        If Grafico.Zoom <= 4.0# Then Grafico.Zoom += 0.2

        If Grafico.Zoom > 4.0# Then Grafico.Zoom = 4.0#
        DibujaGrafo()

        ModoGrafico()
    End Sub

    Private Sub btnZoomMenos_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnZoomMenos.Click
        'EDICION GRAFICA-----------------------------------------------------------------
        If Grafico.Zoom >= 0.2 Then Grafico.Zoom -= 0.2

        If Grafico.Zoom < 0.2 Then Grafico.Zoom = 0.2
        DibujaGrafo()

        ModoGrafico()
    End Sub

    Private Sub btnZoomAjustado_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnZoomAjustado.Click
        'EDICION GRAFICA-----------------------------------------------------------------
        If TotalNodos < 2 Then Exit Sub

        Dim i As Long
        ' The extreme starting values make the first node replace all four bounds.
        Dim Minx As Single = 1000000000.0#
        Dim Miny As Single = 1000000000.0#
        Dim Maxx As Single = -1000000000.0#
        Dim Maxy As Single = -1000000000.0#
        For i = 0 To TotalNodos - 1
            ' The bounding box is in graph units and includes each node's radius, so whole circles
            ' fit, not just their centres.
            Minx = Min(Nodos(i).X - Nodos(i).Radio, Minx)
            Miny = Min(Nodos(i).Y - Nodos(i).Radio, Miny)
            Maxx = Max(Nodos(i).X + Nodos(i).Radio, Maxx)
            Maxy = Max(Nodos(i).Y + Nodos(i).Radio, Maxy)
        Next

        ' Each axis zoom is the panel's pixel size less a 20-pixel margin, divided by the graph
        ' extent. The smaller of the two is taken so that both axes fit. Example: a 620x420 panel
        ' and a 600x200 extent give Zx=1 and Zy=2, so the zoom is 1.
        Dim Zx As Single = (Panel1.Width - 20) / (Maxx - Minx)
        Dim Zy As Single = (Panel1.Height - 20) / (Maxy - Miny)
        If Zx > Zy Then
            Grafico.Zoom = Zy
        Else
            Grafico.Zoom = Zx
        End If
        ' The fitted zoom is clamped to the same 0.2 to 4.0 range the buttons use.
        If Grafico.Zoom > 4.0# Then Grafico.Zoom = 4.0#
        If Grafico.Zoom < 0.2 Then Grafico.Zoom = 0.2
        ' The top-left corner is moved back 20 graph units so the scroll position leaves a margin
        ' before the first node.
        Minx = Minx - 20
        Miny = Miny - 20

        ' The graph is redrawn at the new zoom before the scroll position is set.
        DibujaGrafo()

        Dim POs As Point
        ' The scroll offset in pixels is the graph corner times the zoom, with negative or zero
        ' values clamped to 0. Example: Minx=50 becomes 30 after the margin, which is 60 pixels at
        ' zoom 2.
        If Minx * Grafico.Zoom <= 0 Then POs.X = 0 Else POs.X = CInt(Minx * Grafico.Zoom)
        If Miny * Grafico.Zoom <= 0 Then POs.Y = 0 Else POs.Y = CInt(Miny * Grafico.Zoom)
        PictureBox1.Left = 0
        PictureBox1.Top = 0
        ' The picture box is first reset to the origin, then the panel is scrolled so the graph's
        ' corner is near the top-left.
        Panel1.AutoScrollPosition = POs

        ModoGrafico()
        ' Status bar item 5 shows the fitted zoom with two decimals.
        StatusBar.Items(5).Text = Format(Grafico.Zoom, "#0.00")
    End Sub

    Private Sub btnZoom100_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnZoom100.Click
        'EDICION GRAFICA-----------------------------------------------------------------
        Grafico.Zoom = 1
        DibujaGrafo()
        ModoGrafico()
    End Sub

    Private Sub btnCopiaImagen_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnCopiaImagen.Click
        CopiaImagenPortapapeles(PictureBox1)
    End Sub

    Private Sub btnSeleccionarTodo_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSeleccionarTodo.Click
        'EDICION GRAFICA-----------------------------------------------------------------
        Dim i As Long
        ' Nothing happens on an empty graph. Otherwise every node and every arc is marked, and
        ' both selection counts are set equal to the totals.
        If TotalNodos > 0 Then
            For i = 0 To TotalNodos - 1
                Nodos(i).Sel = True
            Next
            TotalNodosSel = TotalNodos

            For i = 0 To TotalArcos - 1
                Arcos(i).Sel = True
            Next
            TotalArcosSel = TotalArcos
            DibujaGrafo()
            ModoGrafico()
        End If
    End Sub

    Private Sub btnSeleccionarNada_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSeleccionarNada.Click
        'EDICION GRAFICA-----------------------------------------------------------------
        Dim i As Long
        ' Clears every selection flag and zeroes both counts. If the move-graph mode button is
        ' checked, its own click handler is run with the same arguments, and the cursor returns to
        ' the cross.
        If TotalNodos > 0 Then
            For i = 0 To TotalNodos - 1
                Nodos(i).Sel = False
            Next
            TotalNodosSel = 0

            For i = 0 To TotalArcos - 1
                Arcos(i).Sel = False
            Next
            TotalArcosSel = 0
            If btnModoMoverGrafo.Checked Then btnModoMoverGrafo_Click(sender, e)
            PictureBox1.Cursor = Cursors.Cross

            DibujaGrafo()
            ModoGrafico()
        End If
    End Sub

    Private Sub btnBorrarSel_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnBorrarSel.Click
        'EDICION GRAFICA-----------------------------------------------------------------
        Dim i As Long = 0
        ' Each time a selected node is deleted, i is set to -1 so the increment restarts the scan
        ' at 0. BorraNodo can change TotalNodos and node positions in the array. The loop ends
        ' only after a full pass finds no selected node. The flag is cleared and the count
        ' decremented before the deletion.
        While i <= TotalNodos - 1
            If Nodos(i).Sel = True Then
                Nodos(i).Sel = False
                TotalNodosSel = TotalNodosSel - 1
                BorraNodo(i)
                i = -1
            End If
            i += 1
        End While
        ' An undo snapshot is stored even when no node was selected.
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()
    End Sub

    Private Sub btnAlinearSelH_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnAlinearSelH.Click
        'EDICION GRAFICA-----------------------------------------------------------------
        AlinearNodosH()
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()
    End Sub

    Private Sub btnAlinearVSel_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnAlinearSelV.Click
        'EDICION GRAFICA-----------------------------------------------------------------
        AlinearNodosV()
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()
    End Sub

    Private Sub mnuAcercade_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuAcercade.Click
        ' The about window is shown without blocking the main form.
        Dim Ventana As New frmAcercade
        Ventana.Visible = True
    End Sub

    Private Sub mnuEdicionGrafica_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuEdicionGrafica.Click
        ' Only acts when switching away from tabular mode. The arc column toggles are copied into
        ' Grafico, options are read, pending UI messages are processed, and Matrices_Grafo runs
        ' before any layout is applied.
        If mnuEdicionTabular.Checked Then
            mnuEdicionTabular.Checked = False
            mnuEdicionGrafica.Checked = True
            Grafico.minArco = btnTablaminArco.Checked
            Grafico.maxArco = btnTablamaxArco.Checked
            Grafico.costArco = btnTablaCostArco.Checked
            CajaPropiedades.LeeOpciones()
            System.Windows.Forms.Application.DoEvents()
            Matrices_Grafo()

            ' The layout follows whichever shape buttons are checked, in this order. The custom
            ' shape applies no layout and keeps the current positions.
            If btnFormaCircular.Checked = True Then OrdenaenEstrella()
            If btnFormaAleatorio.Checked = True Then OrdenaAleatorio()
            If btnFormaArbol.Checked = True Then OrdenaenArbol(False)
            If btnFormaTablero.Checked = True Then OrdenaenTablero()
            If btnFormaFlujo.Checked = True Then OrdenaenArbol(True)
            If btnFormaOrganico.Checked = True Then OrdenaenForceDirect()
            If btnFormaRadial.Checked = True Then OrdenaRadial()
            If btnFormaPersonalizado.Checked = True Then
            End If

            DibujaGrafo()
            ModoGrafico()
        End If
    End Sub

    ''' <summary>
    ''' Called at the end of nearly every handler: it shows the drawing surface, hides the table
    ''' controls and switches the menus to graphic mode.
    ''' </summary>
    Public Sub ModoGrafico() 'EDICION GRAFICA---------------------------------------------
        PictureBox1.Visible = True
        DGTabla.Visible = False
        TabControlTabla.Visible = False
        MenusModoGrafico()
    End Sub

    ''' <summary>
    ''' The reverse of ModoGrafico, used for tabular editing.
    ''' </summary>
    Public Sub ModoTabla() 'EDICION TABULAR-----------------------------------------------
        PictureBox1.Visible = False
        DGTabla.Visible = True
        TabControlTabla.Visible = True
        MenusModoTabla()
    End Sub

    Private Sub PictureBox1_DoubleClick(ByVal sender As System.Object, ByVal e As EventArgs) Handles PictureBox1.DoubleClick
        'EDICION GRAFICA-----------------------------------------------------------------
        ElementoSel = -1
        IdElementoSel = -1
        Dim X As Single = XRaton
        Dim Y As Single = YRaton
        ElementoSel = CInt(XYSobreElemento(X, Y))
        If ElementoSel <> -1 Then
            If ElementoSel = 0 Then
                Nd2S = IdElementoSel
                VerPropNodo(IdElementoSel)
            End If
            If ElementoSel = 1 Then
                Nd1S = Arcos(CInt(IdElementoSel)).Nd1
                Nd2S = Arcos(CInt(IdElementoSel)).Nd2
                VerPropArco(IdElementoSel)
            End If
        End If
        IdElementoSel = -1
        ElementoSel = -1
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        'EDICION GRAFICA-----------------------------------------------------------------

        DibujoRapido = True
        Dim i As Long
        ' The middle button starts an arc only when the pointer is over a node and move-selection
        ' mode is off. The start and end points are stored in graph units (pixels divided by
        ' zoom): e.X=200 at zoom 2 gives 100.
        If e.Button = Windows.Forms.MouseButtons.Middle And Not ModoMoverSel Then
            ModoSelMultiple = False

            i = XYSobreNodo(e.X, e.Y)
            If i <> -1 Then
                'Si está sobre nodo
                Nd1S = i
                Nd2S = -1
                ModoArcoRaton = True

                IniSelX = e.X / Grafico.Zoom
                IniSelY = e.Y / Grafico.Zoom
                FinSelX = e.X / Grafico.Zoom
                FinSelY = e.Y / Grafico.Zoom

            Else
                ModoArcoRaton = False
                Nd1S = -1
                Nd2S = -1
            End If
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then

            i = XYSobreNodo(e.X, e.Y)
            If i <> -1 Then
                'Si está sobre nodo
                Nd1S = i
                ' XNuevo and YNuevo hold the pixel offset between the pointer and the node centre,
                ' so a drag keeps the grab point. Example: a node at X=100 at zoom 1.5 sits at 150
                ' px, and a click at 160 gives XNuevo=10.
                XNuevo = e.X - (Nodos(i).X * Grafico.Zoom)
                YNuevo = e.Y - (Nodos(i).Y * Grafico.Zoom)
                ModoSelMultiple = False

            Else
                ' A left click on empty space starts a rubber-band rectangle whose start and end
                ' are both the click point.
                IniSelX = e.X / Grafico.Zoom
                IniSelY = e.Y / Grafico.Zoom
                FinSelX = e.X / Grafico.Zoom
                FinSelY = e.Y / Grafico.Zoom
                If ModoMoverSel = False Then ModoSelMultiple = True
                Nd1S = -1
                DibujaGrafo()
            End If

            ' In move-selection mode the pixel anchor is recorded only once per gesture.
            ' ModoMoverSelActivo stops a second press from resetting it before MouseUp.
            If ModoMoverSel And Not ModoMoverSelActivo Then
                XNuevo = e.X
                YNuevo = e.Y
                Nd1S = -1
                Nd2S = -1
                ModoMoverSelActivo = True
            End If

        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then

            ModoSelMultiple = False

            ' For the right button, XNuevo and YNuevo hold graph units rather than a pixel offset.
            ' Nd2S becomes the node under the pointer, which is the target for the context menu
            ' items.
            XNuevo = e.X / Grafico.Zoom
            YNuevo = e.Y / Grafico.Zoom

            i = XYSobreNodo(e.X, e.Y)
            If i <> -1 Then
                Nd2S = i
            Else
                Nd2S = -1
            End If
        End If

        ' Indices past the end of the node array fall back to -1, for example after deletions.
        If Nd1S > TotalNodos - 1 Then Nd1S = -1
        If Nd2S > TotalNodos - 1 Then Nd2S = -1

        DibujaGrafo()

        PictureBox1.Refresh()

        ' Status bar items 3 and 4 show the texts of the source and target nodes, or "-" when none
        ' is set.
        If Nd1S = -1 Then
            StatusBar.Items(3).Text = "-"
        Else
            StatusBar.Items(3).Text = Nodos(Nd1S).Texto
        End If
        If Nd2S = -1 Then
            StatusBar.Items(4).Text = "-"
            mnuBorrarNodo.Enabled = False
            mnuBorrarNodo.Visible = False
            mnuEditarNodo.Enabled = False
        Else
            StatusBar.Items(4).Text = Nodos(Nd2S).Texto
            mnuBorrarNodo.Enabled = True
            mnuBorrarNodo.Visible = True
            mnuEditarNodo.Enabled = True
        End If

        ' "Add arc" is enabled only when no arc from Nd1S to Nd2S exists. "Delete arc" and "edit
        ' arc" are enabled only when one does. All three are disabled unless both nodes are set.
        If Nd1S <> -1 And Nd2S <> -1 Then
            Dim r1, r2 As Long
            If ExisteArco(Nd1S, Nd2S) Then r1 = 1 Else r1 = 0
            If ExisteArcoReves(Nd1S, Nd2S) Then r2 = 1 Else r2 = 0
            If r1 > 0 Then
                mnuAñadirArco.Enabled = False
            Else
                mnuAñadirArco.Enabled = True
            End If
            If r1 = 0 Then
                mnuBorrarArco.Enabled = False
                mnuEditarArco.Enabled = False
            Else
                mnuBorrarArco.Enabled = True
                mnuEditarArco.Enabled = True
            End If
        Else
            mnuAñadirArco.Enabled = False
            mnuBorrarArco.Enabled = False
            mnuEditarArco.Enabled = False
        End If
        ModoGrafico()
        ActivarMenusAnalisis()
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        ' Flag f skips a MouseMove that arrives while a previous one is still being handled. Every
        ' path after this point reaches the reset at the end of the method, so the flag cannot
        ' stay set.
        If f = True Then Exit Sub
        f = True
        DibujoRapido = True
        'EDICION GRAFICA------------------------
        StatusBar.Items(0).Text = " X= " & e.X.ToString()
        StatusBar.Items(1).Text = "Y= " & e.Y.ToString()
        ' The stored position is later used by the double-click handler.
        XRaton = e.X
        YRaton = e.Y

        If e.Button = MouseButtons.Middle AndAlso ModoArcoRaton = True Then
            FinSelX = e.X / Grafico.Zoom
            FinSelY = e.Y / Grafico.Zoom
            DibujaGrafo()
            PictureBox1.Refresh()
        End If

        ' A single node is dragged by taking the pointer position, subtracting the grab offset and
        ' dividing by the zoom. With the magnet (Iman) on, the result snaps to the grid as Round(v
        ' / Rejilla) * Rejilla: 47 with Rejilla 20 gives Round(2.35)=2, so 40. The move flag
        ' defers the undo snapshot to MouseUp.
        If e.Button = Windows.Forms.MouseButtons.Left And Not Nd1S = -1 Then
            If Grafico.Iman Then
                Nodos(Nd1S).X = Round((e.X - XNuevo) / Grafico.Zoom / Grafico.Rejilla) * Grafico.Rejilla
                Nodos(Nd1S).Y = Round((e.Y - YNuevo) / Grafico.Zoom / Grafico.Rejilla) * Grafico.Rejilla
            Else
                Nodos(Nd1S).X = (e.X - XNuevo) / Grafico.Zoom
                Nodos(Nd1S).Y = (e.Y - YNuevo) / Grafico.Zoom
            End If
            Movido_Undo_Redo = True
            PictureBox1.Cursor = Cursors.SizeAll
            DibujaGrafo()
            PictureBox1.Refresh()
        Else

            ' Updates the far corner of the rubber band while the button is held.
            If ModoSelMultiple And Not ModoMoverSel Then
                FinSelX = e.X / Grafico.Zoom
                FinSelY = e.Y / Grafico.Zoom
                PictureBox1.Cursor = Cursors.Cross
                DibujaGrafo()
                PictureBox1.Refresh()
            End If

            ' Each selected node moves by the pixel delta since the last event, divided by the
            ' zoom: 10 px at zoom 2 is 5 units. The anchor is then reset so the deltas add up step
            ' by step. Both branches move the nodes the same way, and grid snapping waits until
            ' MouseUp.
            If ModoMoverSel And ModoMoverSelActivo Then
                Dim i As Long
                For i = 0 To TotalNodos - 1
                    If Nodos(i).Sel Then
                        If Grafico.Iman Then
                            Nodos(i).X += (e.X - XNuevo) / Grafico.Zoom
                            Nodos(i).Y += (e.Y - YNuevo) / Grafico.Zoom
                        Else
                            Nodos(i).X += (e.X - XNuevo) / Grafico.Zoom
                            Nodos(i).Y += (e.Y - YNuevo) / Grafico.Zoom
                        End If
                    End If
                Next
                XNuevo = e.X
                YNuevo = e.Y
                Movido_Undo_Redo = True
                PictureBox1.Cursor = Cursors.SizeAll

                DibujaGrafo()
                PictureBox1.Refresh()
            End If
        End If
        f = False
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        DibujoRapido = False
        ' Ends an arc drag. An arc is added only if the release is over another node and no arc
        ' from Nd1S to Nd2S exists. The arc is appended with ReDim Preserve, given zero Min, Max
        ' and Coste, and styled from Grafico's defaults. The reverse direction is not checked, so
        ' opposite arcs can both exist.
        If ModoArcoRaton = True Then

            If Not Nd1S = -1 Then
                Dim nd2 As Long = XYSobreNodo(e.X, e.Y)
                Nd2S = nd2
                If Not Nd1S = Nd2S And Not Nd2S = -1 And Not ExisteArco(Nd1S, Nd2S) Then
                    TotalArcos = TotalArcos + 1
                    ReDim Preserve Arcos(TotalArcos - 1)
                    Dim c As Long = TotalArcos - 1
                    Arcos(c).Nd1 = Nd1S
                    Arcos(c).Nd2 = Nd2S
                    Arcos(c).Min = 0
                    Arcos(c).Max = 0
                    Arcos(c).Coste = 0
                    Arcos(c).B = False

                    Arcos(c).Grosor = Grafico.TrazoArco
                    Arcos(c).EstiloFlechaArco = Grafico.EstiloFlechaArco
                    Arcos(c).Col = Grafico.ColArco
                    Guarda_Undo_Redo()
                End If
            End If

            ' Both indices are cleared whether or not an arc was created.
            Nd1S = -1
            Nd2S = -1

            ModoArcoRaton = False
            DibujaGrafo()
            PictureBox1.Refresh()
        End If

        If ModoSelMultiple Then
            FinSelX = e.X / Grafico.Zoom
            FinSelY = e.Y / Grafico.Zoom
            ModoSelMultiple = False
            Dim i As Long
            ' The rectangle is normalised so a drag in any direction works. Nodes whose centre
            ' lies inside have their selection toggled, so an already selected node inside becomes
            ' deselected. Nodes outside keep their state, and the count is rebuilt from scratch.
            Dim x1 As Single = Min(IniSelX, FinSelX)
            Dim x2 As Single = Max(IniSelX, FinSelX)
            Dim y1 As Single = Min(IniSelY, FinSelY)
            Dim y2 As Single = Max(IniSelY, FinSelY)
            Dim x As Single
            Dim y As Single
            TotalNodosSel = 0

            For i = 0 To TotalNodos - 1
                x = Nodos(i).X
                y = Nodos(i).Y

                If x >= x1 And x <= x2 And y >= y1 And y <= y2 Then
                    If Nodos(i).Sel Then
                        Nodos(i).Sel = False
                    Else
                        Nodos(i).Sel = True
                        TotalNodosSel = TotalNodosSel + 1
                    End If
                Else
                    If Nodos(i).Sel Then TotalNodosSel = TotalNodosSel + 1
                End If

            Next

            TotalArcosSel = 0
            ' Earlier arc selection is discarded. An arc is selected exactly when both of its end
            ' nodes are selected.
            For i = 0 To TotalArcos - 1
                Arcos(i).Sel = False
                If Nodos(Arcos(i).Nd1).Sel AndAlso Nodos(Arcos(i).Nd2).Sel Then
                    Arcos(i).Sel = True
                End If
                If Arcos(i).Sel Then TotalArcosSel = TotalArcosSel + 1
            Next
            DibujaGrafo()
        End If

        If ModoMoverSel = False Then PictureBox1.Cursor = Cursors.Cross

        ' When a selection move ends with the magnet on, each selected node snaps to the nearest
        ' grid point, and this counts as a move for undo.
        If ModoMoverSel And ModoMoverSelActivo Then
            ModoMoverSelActivo = False
            If Grafico.Iman Then
                Dim i As Long
                For i = 0 To TotalNodos - 1
                    If Nodos(i).Sel Then
                        Nodos(i).X = Round(Nodos(i).X / Grafico.Rejilla) * Grafico.Rejilla
                        Nodos(i).Y = Round(Nodos(i).Y / Grafico.Rejilla) * Grafico.Rejilla
                    End If
                Next
                Movido_Undo_Redo = True
            End If
            DibujaGrafo()
        End If

        ' One undo snapshot per gesture, however many MouseMove events changed positions.
        If Movido_Undo_Redo Then
            Movido_Undo_Redo = False
            Guarda_Undo_Redo()
        End If
        ActivarMenusAnalisis()
        ModoGrafico()
    End Sub

    Private Sub PictureBox1_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseWheel
        If e.Delta <> 0 Then
            'EDICION GRAFICA-----------------------------------------------------------------
            Me.Cursor = Cursors.Hand
            ' The wheel zooms in steps of 0.05 within the range 0.2 to 4.0, using the same
            ' clamping as the buttons.
            If btnModoZoomGrafo.Checked Then
                If e.Delta > 0 Then
                    If Grafico.Zoom <= 4.0# Then Grafico.Zoom += 0.05
                    If Grafico.Zoom > 4.0# Then Grafico.Zoom = 4.0#
                Else
                    If Grafico.Zoom >= 0.2 Then Grafico.Zoom -= 0.05
                    If Grafico.Zoom < 0.2 Then Grafico.Zoom = 0.2
                End If
            End If
            ' The rotate and contract modes receive the negated wheel delta and run only with more
            ' than one node. If several mode buttons are checked, each one applies in turn.
            If btnModoGirarGrafo.Checked Then If TotalNodos > 1 Then GiraGrafo(-e.Delta, "GT")
            If btnModoGirarGrafoNodoSel.Checked Then If TotalNodos > 1 Then GiraGrafo(-e.Delta, "GN")
            If btnModoContraerGrafo.Checked Then If TotalNodos > 1 Then ContraeGrafo(-e.Delta, "CT")
            If btnModoContraerGrafoNodoSel.Checked Then If TotalNodos > 1 Then ContraeGrafo(-e.Delta, "CN")
        End If
        DibujaGrafo()

        ActivarMenusAnalisis()

        ModoGrafico()
        PictureBox1.Refresh()
    End Sub

    Private Sub btnUtilidadesAutoRadio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUtilidadesAutoRadio.Click
        'EDICION GRAFICA-----------------------------------------------------------------
        If TotalNodos < 2 Then Exit Sub
        ' Asks for confirmation first. Cancel leaves the radii unchanged.
        Dim r As MsgBoxResult = MsgBox("Esta opción cambiará el radio de los nodos proporcionalmente a su valor." & ControlChars.CrLf & "¿Desea realmente aplicar cambios en el diseño?", MsgBoxStyle.OkCancel, "Calvavan")
        If r = MsgBoxResult.Cancel Then Exit Sub
        Dim Suma As Double = 0
        Dim i As Long
        For i = 0 To TotalNodos - 1
            Suma += Nodos(i).Valor
        Next
        ' A zero sum is replaced by a tiny value to avoid dividing by zero. All-zero values then
        ' give every node radius 10.
        If Suma = 0 Then Suma = 0.000001

        For i = 0 To TotalNodos - 1
            ' Radius = Round(value / sum * 40 + 10), so radii grow from 10 with each node's share
            ' of the total. Example: values 1 and 3 (sum 4) give 20 and 40.
            Nodos(i).Radio = Round(Nodos(i).Valor / Suma * 40.0# + 10.0#)
        Next

        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()
    End Sub

    Private Sub btnUtilidadesAutoTrazo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUtilidadesAutoTrazo.Click
        'EDICION GRAFICA-----------------------------------------------------------------
        If TotalArcos < 2 Then Exit Sub
        Dim r As MsgBoxResult = MsgBox("Esta opción cambiará el grosor del trazo de los arcos proporcionalmente a su coste." & ControlChars.CrLf & "¿Desea realmente aplicar cambios en el diseño?", MsgBoxStyle.OkCancel, "Calvavan")
        If r = MsgBoxResult.Cancel Then Exit Sub
        Dim Suma As Double = 0
        Dim i As Long
        For i = 0 To TotalArcos - 1
            Suma += Arcos(i).Coste
        Next
        If Suma = 0 Then Suma = 0.000001

        For i = 0 To TotalArcos - 1
            ' Thickness = Round(cost / sum * 7 + 1). Math.Round rounds halves to even: with costs
            ' 2, 2 and 4 (sum 8) the results are 2.75→3, 3 and 4.5→4.
            Arcos(i).Grosor = Round(Arcos(i).Coste / Suma * 7.0# + 1.0#)
        Next

        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()
    End Sub

    Private Sub btnUtilidadesAutoCosteArcosDistancia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUtilidadesAutoCosteArcosDistancia.Click
        ' The snapshot is stored before the distance dialog opens, so the state before its changes
        ' can be restored.
        Guarda_Undo_Redo()
        CajaDistancias.Visible = True
    End Sub

    Private Sub btnTablaAñadirNodo_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnTablaAñadirNodo.Click

        'EDICION TABULAR-----------------------------------------------------------------
        Dim Min(,) As Single
        Dim Max(,) As Single
        Dim Cost(,) As Single
        ReDim Min(NodosMatriz - 1, NodosMatriz - 1)
        ReDim Max(NodosMatriz - 1, NodosMatriz - 1)
        ReDim Cost(NodosMatriz - 1, NodosMatriz - 1)

        Dim i, j As Long
        For i = 0 To NodosMatriz - 1
            For j = 0 To NodosMatriz - 1
                Min(i, j) = MatrizMinArco(i, j)
                Max(i, j) = MatrizMaxArco(i, j)
                Cost(i, j) = MatrizCostArco(i, j)
            Next
        Next

        ' Adding a node keeps TotalNodos equal to the matrix size. Example: going from 3 to 4
        ' nodes copies the 3x3 block, then fills row and column 3, including cell (3,3).
        NodosMatriz += 1
        TotalNodos = NodosMatriz
        ReDim MatrizMinArco(NodosMatriz - 1, NodosMatriz - 1)
        ReDim MatrizMaxArco(NodosMatriz - 1, NodosMatriz - 1)
        ReDim MatrizCostArco(NodosMatriz - 1, NodosMatriz - 1)
        For i = 0 To NodosMatriz - 1 - 1
            For j = 0 To NodosMatriz - 1 - 1
                MatrizMinArco(i, j) = Min(i, j)
                MatrizMaxArco(i, j) = Max(i, j)
                MatrizCostArco(i, j) = Cost(i, j)
            Next
        Next

        For i = 0 To NodosMatriz - 1
            ' The new row and column of all three matrices get the same large negative value.
            MatrizMinArco(i, NodosMatriz - 1) = -1000000000000000000.0F
            MatrizMaxArco(i, NodosMatriz - 1) = -1000000000000000000.0F
            MatrizCostArco(i, NodosMatriz - 1) = -1000000000000000000.0F

            MatrizMinArco(NodosMatriz - 1, i) = -1000000000000000000.0F
            MatrizMaxArco(NodosMatriz - 1, i) = -1000000000000000000.0F
            MatrizCostArco(NodosMatriz - 1, i) = -1000000000000000000.0F
        Next

        ' One-dimensional arrays can grow with Preserve directly. The new node gets a default
        ' header and a zero node cost before the table is redrawn.
        ReDim Preserve Cabecera1(NodosMatriz - 1)
        ReDim Preserve MatrizCostNodo(NodosMatriz - 1)

        Cabecera1(NodosMatriz - 1) = "Nuevo Nodo"
        MatrizCostNodo(NodosMatriz - 1) = 0

        DibujaTabla()
    End Sub

    Public Sub QuitaFocoEdicionDGTabla()
        'EDICION TABULAR-----------------------------------------------------------------
        'QUITA EL FOCO DE EDICION, POR EJEMPLO AL GUARDAR DATOS
        DGTabla.CurrentCell.Value = DGTabla.EditingControl.Text
        DGTabla.CurrentCell = Nothing
    End Sub

End Class
