' Loads a graph saved as GraphML into the form's shared graph state and keeps the editing toolbar
' in step with that state. LeeFicheroGraphML reads the file twice. The first pass uses the legacy
' file-number API to get a dotted version number. The second pass walks the XML and fills Grafico,
' Nodos, Arcos, TotalNodos and TotalArcos. The remaining handlers react to toolbar clicks and
' child-panel events by changing Grafico or the selection, saving an undo snapshot where needed,
' and redrawing through DibujaGrafo and ModoGrafico. ActualizaBH_Edicion recomputes which buttons
' are enabled from the node, edge and selection counts and the zoom level.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Xml



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both passes report failure the same way, with a message box and an early exit. The version
    ''' pass must succeed before the XML pass starts, so a file with an unreadable sixth field never
    ''' touches the current graph.
    ''' </summary>
    Private Sub LeeFicheroGraphML(ByVal fichero As String)
        Dim linea As String
        Dim Tmp1, Tmp2, Tmp3, Tmp4 As Integer
        Dim preEstilo As Boolean = False
        Dim frm1, frm2, frm3 As Integer
        Try
            ' File number 1 is fixed and is released in the Finally block, so the XML reader can
            ' later open the same path.
            FileOpen(1, fichero, OpenMode.Input, OpenAccess.Read)

            linea = ""
            ' Input reads one delimited field per call, splitting on commas and line ends. The
            ' five discarded reads only move the cursor to the sixth field, which holds the
            ' version text.
            Input(1, linea)
            Input(1, linea)
            Input(1, linea)
            Input(1, linea)
            Input(1, linea)
            Input(1, linea)

            ' The sixth field must be at least 18 characters long: 14 are cut from the front and 4
            ' from the end. A short field or fewer than three dot-separated parts throws, and the
            ' load stops in the Catch below.
            linea = linea.Substring(14, linea.Length - 14)
            linea = linea.Substring(0, linea.Length - 4)
            linea = Trim(linea)


            Dim elem() As String = linea.Split(".")
            frm1 = Val(elem(0))
            frm2 = Val(elem(1))
            frm3 = Val(elem(2))
        Catch ErrorDescriptor As Exception
            Cursor = Cursors.Default
            MsgBox("Ha fallado la operación de abrir fichero .graphml" & vbCrLf & ErrorDescriptor.Message,
                   MsgBoxStyle.Exclamation,
                   "Calvavan - Excepción")
            Exit Sub
        Finally
            FileClose(1)
        End Try

        Dim Res As Single
        Dim Font As Font
        Dim Estilo As Integer

        ' The parts are compared in order, and Val turns non-numeric parts into 0.
        ' "1.2.6" and "0.9.9" set preEstilo, but "1.3.0" and "1.2.7" do not.
        If frm1 < 1 Or (frm1 = 1 And (frm2 < 2 Or (frm2 = 2 And frm3 < 7))) Then
            preEstilo = True
        End If

        ' This reader is created only after the first Try has succeeded, so the Finally that
        ' closes it always has an instance.
        Dim reader As XmlTextReader = New XmlTextReader(fichero)

        ' nodo and arco are true between the start and end tags of a node or edge. datosGr is true
        ' only until the first graph, node or edge element, so graph-wide settings are taken only
        ' from data that comes before them. atrKey carries the key of the element being read over
        ' to the Text node that follows it.
        Dim nodo As Boolean = False
        Dim arco As Boolean = False
        Dim grafo As Boolean = False
        Dim datosGr As Boolean = True
        Dim ventana As String = ""
        Dim atrKey As String = ""
        ' The thread culture is saved here and restored in the Finally, so the switch to invariant
        ' parsing does not leak out of this method.
        Dim culturaPrevia As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture

        Try
            ' Float values are written with a dot as decimal separator, whatever the culture.
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
            ' Parse the file and read each of the nodes.
            While reader.Read()
                Select Case reader.NodeType
                    Case XmlNodeType.Element
                        ' A graph element discards any graph already in memory. The arrays are
                        ' reset to a single empty slot while both counters go to 0, so index 0 is
                        ' overwritten by the first node or edge read.
                        If reader.Name = "graph" Then
                            grafo = True
                            datosGr = False
                            TotalNodos = 0
                            TotalArcos = 0
                            ReDim Arcos(0)
                            ReDim Nodos(0)
                        End If
                        If reader.Name = "node" Then
                            nodo = True
                            datosGr = False
                            ' The counter is raised before the array grows, so the element being
                            ' filled is always at index TotalNodos - 1. ReDim Preserve keeps every
                            ' earlier node.
                            TotalNodos += 1
                            ReDim Preserve Nodos(TotalNodos - 1)
                        End If
                        If reader.Name = "edge" Then
                            arco = True
                            datosGr = False
                            TotalArcos += 1
                            ReDim Preserve Arcos(TotalArcos - 1)
                        End If
                        If (reader.HasAttributes) Then
                            While (reader.MoveToNextAttribute())
                                If datosGr And (reader.Name = "id") Then atrKey = reader.Value
                                If nodo And (reader.Name = "key") Then atrKey = reader.Value
                                ' The first character of the id is dropped before Val reads the
                                ' number, so a source of "n12" gives Nd1 = 12. An empty value
                                ' throws and ends the load in the Catch.
                                If arco And (reader.Name = "source") Then Arcos(TotalArcos - 1).Nd1 = Val(reader.Value.ToString.Remove(0, 1))
                                If arco And (reader.Name = "target") Then Arcos(TotalArcos - 1).Nd2 = Val(reader.Value.ToString.Remove(0, 1))
                                If arco And (reader.Name = "key") Then atrKey = reader.Value
                            End While
                        End If
                    Case XmlNodeType.Text
                        If datosGr Then
                            ' With Option Strict Off, each assignment from reader.Value converts
                            ' the text to the field's type. That conversion uses the invariant
                            ' culture set above, so "1.5" reads as one and a half.
                            If atrKey = "GvZ" Then Grafico.Zoom = reader.Value
                            If atrKey = "GvR" Then Grafico.Rejilla = reader.Value
                            If atrKey = "GvMR" Then Grafico.MostrarRejilla = reader.Value
                            If atrKey = "GvI" Then Grafico.Iman = reader.Value

                            If atrKey = "GtX" Then Grafico.TapizX = reader.Value
                            If atrKey = "GtY" Then Grafico.TapizY = reader.Value

                            ' Tmp1 to Tmp4 are shared by every colour group as alpha, red, green
                            ' and blue. A colour is built only when its blue key arrives, so A, R
                            ' and G must come before B. A missing component keeps whatever the
                            ' previous group left. Any value outside 0 to 255 makes FromArgb
                            ' throw.
                            If atrKey = "GrCA" Then Tmp1 = reader.Value
                            If atrKey = "GrCR" Then Tmp2 = reader.Value
                            If atrKey = "GrCG" Then Tmp3 = reader.Value
                            If atrKey = "GrCB" Then
                                Tmp4 = reader.Value
                                Grafico.ColorRejilla = Color.FromArgb(Tmp1, Tmp2, Tmp3, Tmp4)
                            End If

                            If atrKey = "GtCA" Then Tmp1 = reader.Value
                            If atrKey = "GtCR" Then Tmp2 = reader.Value
                            If atrKey = "GtCG" Then Tmp3 = reader.Value
                            If atrKey = "GtCB" Then
                                Tmp4 = reader.Value
                                Grafico.ColorTapiz = Color.FromArgb(Tmp1, Tmp2, Tmp3, Tmp4)
                            End If

                            If atrKey = "GtIT" Then Grafico.ImagenTapiz = reader.Value
                            If atrKey = "GtMIT" Then Grafico.MostrarImagenTapiz = reader.Value

                            ' ventana is reused here to hold the font family name. The font is
                            ' built only at GfSt, so GfN and GfS must come earlier in the file,
                            ' and the size is taken in pixels.
                            If atrKey = "GfN" Then ventana = reader.Value
                            If atrKey = "GfS" Then Res = reader.Value
                            If atrKey = "GfSt" Then
                                Estilo = reader.Value
                                Font = New Font(ventana, Res, Estilo, GraphicsUnit.Pixel)
                                Grafico.Fuente = Font
                            End If

                            If atrKey = "GnT" Then Grafico.textoNodo = reader.Value
                            If atrKey = "GnV" Then Grafico.costNodo = reader.Value
                            If atrKey = "GnR" Then Grafico.RadioNodo = reader.Value
                            If atrKey = "GnG" Then Grafico.TrazoNodo = reader.Value

                            If atrKey = "GnCA" Then Tmp1 = reader.Value
                            If atrKey = "GnCR" Then Tmp2 = reader.Value
                            If atrKey = "GnCG" Then Tmp3 = reader.Value
                            If atrKey = "GnCB" Then
                                Tmp4 = reader.Value
                                Grafico.ColNodo = Color.FromArgb(Tmp1, Tmp2, Tmp3, Tmp4)
                            End If
                            If atrKey = "GnEn" Then Grafico.EstiloNodo = reader.Value

                            If atrKey = "GaMin" Then Grafico.minArco = reader.Value
                            If atrKey = "GaMax" Then Grafico.maxArco = reader.Value
                            If atrKey = "GaC" Then Grafico.costArco = reader.Value
                            If atrKey = "GaB" Then Grafico.BArco = reader.Value
                            If atrKey = "GaG" Then Grafico.TrazoArco = reader.Value
                            If atrKey = "GaEPF" Then Grafico.EstiloFlechaArco = reader.Value
                            If atrKey = "GaCA" Then Tmp1 = reader.Value
                            If atrKey = "GaCR" Then Tmp2 = reader.Value
                            If atrKey = "GaCG" Then Tmp3 = reader.Value
                            If atrKey = "GaCB" Then
                                Tmp4 = reader.Value
                                Grafico.ColArco = Color.FromArgb(Tmp1, Tmp2, Tmp3, Tmp4)
                            End If
                        End If

                        If nodo Then
                            ' These checks use the last slot added for a node element, so node
                            ' data must sit inside its node element to land on the right node.
                            If atrKey = "nT" Then Nodos(TotalNodos - 1).Texto = reader.Value
                            If atrKey = "nX" Then Nodos(TotalNodos - 1).X = reader.Value
                            If atrKey = "nY" Then Nodos(TotalNodos - 1).Y = reader.Value
                            If atrKey = "nZ" Then Nodos(TotalNodos - 1).Z = reader.Value
                            If atrKey = "nV" Then Nodos(TotalNodos - 1).Valor = reader.Value
                            If atrKey = "nR" Then Nodos(TotalNodos - 1).Radio = reader.Value
                            If atrKey = "nG" Then Nodos(TotalNodos - 1).Grosor = reader.Value
                            If atrKey = "nCA" Then Tmp1 = reader.Value
                            If atrKey = "nCR" Then Tmp2 = reader.Value
                            If atrKey = "nCG" Then Tmp3 = reader.Value
                            If atrKey = "nCB" Then
                                Tmp4 = reader.Value
                                Nodos(TotalNodos - 1).Col = Color.FromArgb(Tmp1, Tmp2, Tmp3, Tmp4)
                            End If

                            If atrKey = "nEn" Then Nodos(TotalNodos - 1).EstiloNodo = reader.Value
                        End If

                        If arco Then
                            ' Edge data lands on the last edge added. Nd1 and Nd2 were already set
                            ' from the edge's own attributes when the element opened.
                            If atrKey = "aT" Then Arcos(TotalArcos - 1).Texto = reader.Value
                            If atrKey = "aMin" Then Arcos(TotalArcos - 1).Min = reader.Value
                            If atrKey = "aMax" Then Arcos(TotalArcos - 1).Max = reader.Value
                            If atrKey = "aC" Then Arcos(TotalArcos - 1).Coste = reader.Value
                            If atrKey = "aB" Then Arcos(TotalArcos - 1).B = reader.Value
                            If atrKey = "aG" Then Arcos(TotalArcos - 1).Grosor = reader.Value
                            If atrKey = "aEPF" Then Arcos(TotalArcos - 1).EstiloFlechaArco = reader.Value
                            If atrKey = "aCA" Then Tmp1 = reader.Value
                            If atrKey = "aCR" Then Tmp2 = reader.Value
                            If atrKey = "aCG" Then Tmp3 = reader.Value
                            If atrKey = "aCB" Then
                                Tmp4 = reader.Value
                                Arcos(TotalArcos - 1).Col = Color.FromArgb(Tmp1, Tmp2, Tmp3, Tmp4)
                            End If
                        End If
                    ' Only the flags are cleared here. atrKey keeps its last value until another
                    ' key or id attribute replaces it.
                    Case XmlNodeType.EndElement
                        If reader.Name = "graph" Then grafo = False
                        If reader.Name = "node" Then nodo = False
                        If reader.Name = "edge" Then arco = False
                End Select
            End While
            ' The extension is set only after the whole document has been read without an
            ' exception.
            Grafico.Extension = ".graphML"

            ' For files older than 1.2.7, as decided from the version parts, every edge's arrow
            ' style is forced to 1, which overrides any aEPF value read above.
            If preEstilo Then
                For Ii As Integer = 0 To TotalArcos - 1
                    Arcos(Ii).EstiloFlechaArco = 1
                Next
            End If
        Catch ErrorDescriptor As Exception
            Cursor = Cursors.Default
            MsgBox("Ha fallado la operación de abrir fichero .graphML" & vbCrLf & ErrorDescriptor.Message,
                   MsgBoxStyle.Exclamation,
                   "Calvavan - Excepción")
            Exit Sub
        Finally
            ' The culture is restored and the reader closed whether parsing succeeded or failed.
            System.Threading.Thread.CurrentThread.CurrentCulture = culturaPrevia
            reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Redraws only when the solution panel passes True. No undo snapshot is taken on this path.
    ''' </summary>
    Private Sub CajaSolucion_ActualizaGrafo(ByVal valor As Boolean) Handles CajaSolucion.ActualizaGrafo
        ' Actualizar el gráfico después de aplicar una solución
        If valor = True Then
            DibujaGrafo()
            ModoGrafico()
            Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Each group below is a chain of independent Ifs, so the last matching test wins. For example,
    ''' with 5 nodes and 5 selected, "select all" ends up disabled and "select none" enabled.
    ''' </summary>
    Public Sub ActualizaBH_Edicion()
        ' Habilitar botones
        btnConfigurarFormato.Enabled = Not (CajaPropiedades.Visible)

        btnRejilla.Checked = Grafico.MostrarRejilla
        btnModoImantar.Checked = Grafico.Iman

        ' Imantar grafo a la rejilla
        If TotalNodos = 0 Then
            btnImantar.Enabled = False
        Else
            btnImantar.Enabled = True
        End If

        ' Seleccionar Todo
        If TotalNodos = 0 Then
            btnSeleccionarTodo.Enabled = False
            btnSeleccionarNada.Enabled = False
        Else
            If TotalNodosSel = 0 Then
                btnSeleccionarTodo.Enabled = True
                btnSeleccionarNada.Enabled = False
            End If
            If TotalNodosSel > 0 Then
                btnSeleccionarTodo.Enabled = True
                btnSeleccionarNada.Enabled = True
            End If
            ' This test runs after the TotalNodosSel > 0 test and overrides it when every node is
            ' selected.
            If TotalNodosSel = TotalNodos Then
                btnSeleccionarTodo.Enabled = False
                btnSeleccionarNada.Enabled = True
            End If
        End If

        ' Imantar Selección
        If TotalNodos = 0 Then
            btnImantarSel.Enabled = False
        Else
            If TotalNodosSel > 0 Then btnImantarSel.Enabled = True
            If TotalNodosSel = TotalNodos Then btnImantarSel.Enabled = True
            If TotalNodosSel = 0 Then btnImantarSel.Enabled = False
        End If

        ' Borrar Nodos Seleccionados
        If TotalNodos = 0 Then
            btnBorrarSel.Enabled = False
        Else
            If TotalNodosSel > 0 Then btnBorrarSel.Enabled = True
            If TotalNodosSel = TotalNodos Then btnBorrarSel.Enabled = True
            If TotalNodosSel = 0 Then btnBorrarSel.Enabled = False
        End If

        ' Borrar Arcos Seleccionados
        If TotalArcos = 0 Then
            btnBorrarArcosSel.Enabled = False
        Else
            If TotalArcosSel > 0 Then btnBorrarArcosSel.Enabled = True
            If TotalArcosSel = TotalArcos Then btnBorrarArcosSel.Enabled = True
            If TotalArcosSel = 0 Then btnBorrarArcosSel.Enabled = False
        End If

        ' Alinear Selección
        If TotalNodos = 0 Then
            btnAlinearSelH.Enabled = False
            btnAlinearSelV.Enabled = False
        Else
            If TotalNodosSel > 0 Then
                btnAlinearSelH.Enabled = True
                btnAlinearSelV.Enabled = True
            End If
            If TotalNodosSel = TotalNodos Then
                btnAlinearSelH.Enabled = True
                btnAlinearSelV.Enabled = True
            End If
            If TotalNodosSel = 0 Then
                btnAlinearSelH.Enabled = False
                btnAlinearSelV.Enabled = False
            End If
        End If

        ' The zoom range is 0.2 to 4. At a limit, only the button pointing past that limit is
        ' disabled, and the other button keeps its earlier state. Both are re-enabled only when
        ' the zoom is strictly inside the range.
        If Grafico.Zoom <= 0.2 Then btnZoomMenos.Enabled = False
        If Grafico.Zoom >= 4 Then btnZoomMas.Enabled = False
        ' The zoom is rounded to three decimals before comparing with 1, so 1.0004 counts as 100
        ' percent and disables the reset button, while 1.002 enables it.
        If Decimal.Round(CDec(Grafico.Zoom), 3, MidpointRounding.ToEven) <> 1 Then btnZoom100.Enabled = True
        If Decimal.Round(CDec(Grafico.Zoom), 3, MidpointRounding.ToEven) = 1 Then btnZoom100.Enabled = False
        If Grafico.Zoom > 0.2 And Grafico.Zoom < 4 Then
            btnZoomMenos.Enabled = True
            btnZoomMas.Enabled = True
        End If

        ' Moving, rotating and contracting the graph all need at least one selected node. Zoom
        ' mode is always available.
        If TotalNodos = 0 Or TotalNodosSel = 0 Then btnModoMoverGrafo.Enabled = False Else btnModoMoverGrafo.Enabled = True
        If TotalNodos = 0 Then btnModoGirarGrafo.Enabled = False Else If TotalNodosSel > 0 Then btnModoGirarGrafo.Enabled = True Else btnModoGirarGrafo.Enabled = False
        If TotalNodos = 0 Then btnModoGirarGrafoNodoSel.Enabled = False Else If TotalNodosSel > 0 Then btnModoGirarGrafoNodoSel.Enabled = True Else btnModoGirarGrafoNodoSel.Enabled = False
        If TotalNodos = 0 Then btnModoContraerGrafo.Enabled = False Else If TotalNodosSel > 0 Then btnModoContraerGrafo.Enabled = True Else btnModoContraerGrafo.Enabled = False
        If TotalNodos = 0 Then btnModoContraerGrafoNodoSel.Enabled = False Else If TotalNodosSel > 0 Then btnModoContraerGrafoNodoSel.Enabled = True Else btnModoContraerGrafoNodoSel.Enabled = False
        btnModoZoomGrafo.Enabled = True

        ' The automatic radius tool needs at least two nodes and the automatic stroke tool at
        ' least two edges. Distance-based costs need just one edge.
        If TotalNodos < 2 Then btnUtilidadesAutoRadio.Enabled = False Else btnUtilidadesAutoRadio.Enabled = True
        If TotalArcos < 2 Then btnUtilidadesAutoTrazo.Enabled = False Else btnUtilidadesAutoTrazo.Enabled = True
        If TotalArcos = 0 Then btnUtilidadesAutoCosteArcosDistancia.Enabled = False Else btnUtilidadesAutoCosteArcosDistancia.Enabled = True

    End Sub

    ''' <summary>
    ''' Nd2S is set before the first redraw, so the drawing and the properties dialog both work on
    ''' this node. The undo snapshot and redraw happen after the modal dialog closes, whatever the
    ''' user did in it.
    ''' </summary>
    Public Sub VerPropNodo(ByVal id As Long)
        Nd2S = id
        DibujaGrafo()

        Dim dlgPropiedadesNodo As New frmPropNodo
        dlgPropiedadesNodo.ShowDialog()
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()

    End Sub

    ''' <summary>
    ''' The snapshot is saved after the panel has already changed the edge costs, so it records the
    ''' new state before the redraw.
    ''' </summary>
    Private Sub CajaDistancias_ActualizaGrafo(ByVal valor As Boolean) Handles CajaDistancias.ActualizaGrafo
        ' Actualizar el gráfico después de estímar los costes de los arcos en base a la distancia al aplicar la herramienta Pesos.
        If valor = True Then
            Guarda_Undo_Redo()
            DibujaGrafo()
            ModoGrafico()
        End If
    End Sub

    ''' <summary>
    ''' The form-level wheel event is forwarded to the picture box handler only while the picture
    ''' box is shown.
    ''' </summary>
    Private Sub Form1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If PictureBox1.Visible = True Then
            PictureBox1_MouseWheel(sender, e)
        End If
    End Sub

    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    ''' <summary>
    ''' Rebuilds the route list from VRP.TotalRutas with one checked entry per route and 1-based
    ''' labels, so 3 routes give "Ruta 1" to "Ruta 3". The list starts hidden with its toggle
    ''' unchecked.
    ''' </summary>
    Public Sub MuestrackbRutas()

        ' Ahora establecemos los arcos y nodos contenidos en la ruta
        CajaSolucion.ckbRutas.Items.Clear()
        For i = 0 To VRP.TotalRutas - 1
            CajaSolucion.ckbRutas.Items.Add("Ruta " & i + 1, True)
        Next
        CajaSolucion.btnVerRutas.Checked = False
        CajaSolucion.btnVerRutas.Enabled = True
        CajaSolucion.ckbRutas.Visible = False
        CajaSolucion.btnSolucionGrafo.Enabled = False

    End Sub


    ''' <summary>
    ''' Toggles the grid and keeps three places in step: the toolbar button, Grafico.MostrarRejilla
    ''' and the properties panel checkbox.
    ''' </summary>
    Private Sub btnRejilla_Click(sender As System.Object, e As System.EventArgs) Handles btnRejilla.Click
        ' Mostrar Rejilla
        If btnRejilla.Checked Then
            btnRejilla.Checked = False
            Grafico.MostrarRejilla = False
            CajaPropiedades.chkMostrarRejilla.Checked = False
            DibujaGrafo()
            ModoGrafico()
        Else
            btnRejilla.Checked = True
            Grafico.MostrarRejilla = True
            CajaPropiedades.chkMostrarRejilla.Checked = True
            DibujaGrafo()
            ModoGrafico()
        End If
    End Sub

    ''' <summary>
    ''' Same three-way sync as the grid toggle, but with no redraw. ActualizaBH_Edicion then reads
    ''' Grafico.Iman back into the button.
    ''' </summary>
    Private Sub btnModoImantar_Click(sender As System.Object, e As System.EventArgs) Handles btnModoImantar.Click
        ' Modo Imantar
        If btnModoImantar.Checked Then
            btnModoImantar.Checked = False
            Grafico.Iman = False
            CajaPropiedades.chkIman.Checked = False
        Else
            btnModoImantar.Checked = True
            Grafico.Iman = True
            CajaPropiedades.chkIman.Checked = True
        End If
        ActualizaBH_Edicion()
    End Sub

    ''' <summary>
    ''' The snapshot is taken after Imantar has moved the nodes, whereas the layout buttons below
    ''' save theirs before changing anything.
    ''' </summary>
    Private Sub btnImantar_Click(sender As System.Object, e As System.EventArgs) Handles btnImantar.Click
        Imantar()
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()

    End Sub

    ''' <summary>
    ''' The wait cursor covers the snapshot and FormatoAjustar. This button passes False as the
    ''' first argument, and the centring button below passes True.
    ''' </summary>
    Private Sub btnAjustarTapiz_Click(sender As System.Object, e As System.EventArgs) Handles btnAjustarTapiz.Click
        Cursor = Cursors.WaitCursor
        Guarda_Undo_Redo()
        FormatoAjustar(False, True)
        Cursor = Cursors.Default
    End Sub

    Private Sub btnCentrarGrafo_Click(sender As System.Object, e As System.EventArgs) Handles btnCentrarGrafo.Click
        Cursor = Cursors.WaitCursor
        Guarda_Undo_Redo()
        FormatoAjustar(True, True)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' ActualizaBH_Edicion sets btnConfigurarFormato from the panel's visibility, so showing the
    ''' panel first keeps the two consistent.
    ''' </summary>
    Private Sub btnConfigurarFormato_Click(sender As System.Object, e As System.EventArgs) Handles btnConfigurarFormato.Click
        CajaPropiedades.Visible = True
        btnConfigurarFormato.Enabled = False
        ActualizaBH_Edicion()
    End Sub

End Class
