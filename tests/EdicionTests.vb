Imports Xunit
Imports Calvavan

' Edición del grafo, formas, utilidades y modo tabla desde Form1 tal como arranca.
Public Class EdicionTests

    ' Grafo propio: A(100,100) B(300,100) C(200,300), radio 15; arcos A->B coste 2, B->C coste 6.
    Private Function Arranca(Optional arcos As Boolean = True) As Form1
        Dim f = Programa.Principal()
        Form1.Actual_Undo = 0 : ReDim Form1.Grafo_Undo_Redo(1)
        Form1.Grafico.Zoom = 1 : Form1.Grafico.Iman = False
        Form1.TotalNodos = 3 : ReDim Form1.Nodos(2)
        Dim xy = {New PointF(100, 100), New PointF(300, 100), New PointF(200, 300)}
        For i = 0 To 2
            With Form1.Nodos(i)
                .Texto = Chr(65 + i) : .X = xy(i).X : .Y = xy(i).Y : .Radio = 15 : .Grosor = 1 : .Valor = (i + 1) * 10
            End With
        Next
        Form1.TotalArcos = If(arcos, 2, 0) : ReDim Form1.Arcos(CInt(Form1.TotalArcos) - 1)
        If arcos Then
            Form1.Arcos(0) = New Form1.Arco With {.Nd1 = 0, .Nd2 = 1, .Coste = 2, .Grosor = 1, .EstiloFlechaArco = 1}
            Form1.Arcos(1) = New Form1.Arco With {.Nd1 = 1, .Nd2 = 2, .Coste = 6, .Grosor = 1, .EstiloFlechaArco = 1}
        End If
        f.TotalNodosSel = 0 : f.TotalArcosSel = 0
        Form1.Nd1S = -1 : Form1.Nd2S = -1
        Llama(f, "Guarda_Undo_Redo")
        Return f
    End Function

    Private Shared Sub Raton(f As Form1, evento As String, b As MouseButtons, x As Integer, y As Integer, Optional delta As Integer = 0)
        Llama(f, "PictureBox1_" & evento, f.PictureBox1, New MouseEventArgs(b, 1, x, y, delta))
    End Sub

    Private Shared Function XY(i As Integer) As String
        Return Form1.Nodos(i).X & "," & Form1.Nodos(i).Y
    End Function

    <Fact> Sub Raton_ArrastraNodo_ArcoConCentral_SeleccionRectangulo_Rueda()
        Dim f = Arranca(False)
        Try
            ' Botón central de B a C: arco B->C.
            Raton(f, "MouseDown", MouseButtons.Middle, 300, 100)
            Raton(f, "MouseMove", MouseButtons.Middle, 250, 200)
            Raton(f, "MouseUp", MouseButtons.Middle, 203, 298)
            Assert.Equal(1L, Form1.TotalArcos)
            Assert.Equal(1L, Form1.Arcos(0).Nd1) : Assert.Equal(2L, Form1.Arcos(0).Nd2)
            ' Izquierdo sobre A (agarrado 5,2 del centro) y arrastre: A a (150,150).
            Raton(f, "MouseDown", MouseButtons.Left, 105, 102)
            Raton(f, "MouseMove", MouseButtons.Left, 155, 152)
            Raton(f, "MouseUp", MouseButtons.Left, 155, 152)
            Assert.Equal("150,150", XY(0))
            ' Derecho sobre C: destino; Nd1S sigue en A y no hay A->C, así que se ofrece añadir.
            Raton(f, "MouseDown", MouseButtons.Right, 200, 300)
            Assert.Equal(0L, Form1.Nd1S) : Assert.Equal(2L, Form1.Nd2S)
            Assert.True(f.mnuAñadirArco.Enabled) : Assert.False(f.mnuBorrarArco.Enabled)
            Assert.True(f.mnuEditarNodo.Enabled)
            ' Rectángulo en vacío de (50,50) a (350,160): A y B dentro, C fuera; arco B->C no.
            Raton(f, "MouseDown", MouseButtons.Left, 50, 50)
            Raton(f, "MouseMove", MouseButtons.Left, 350, 160)
            Raton(f, "MouseUp", MouseButtons.Left, 350, 160)
            Assert.Equal({True, True, False}, Form1.Nodos.Select(Function(n) n.Sel).ToArray())
            Assert.Equal(2L, f.TotalNodosSel) : Assert.Equal(0L, f.TotalArcosSel)
            ' Rueda en modo zoom: +0.05.
            f.btnModoZoomGrafo.PerformClick()
            Raton(f, "MouseWheel", MouseButtons.None, 10, 10, 120)
            Assert.Equal(1.05F, Form1.Grafico.Zoom, 3)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub MenuContextual_AñadeEditaBorraNodoYArco_DobleClic()
        Dim f = Arranca()
        Try
            ' Derecho en vacío (520,410): Añadir Nodo pone el nodo "3" allí.
            Raton(f, "MouseDown", MouseButtons.Right, 520, 410)
            f.mnuAñadirNodo.PerformClick()
            Assert.Equal(4L, Form1.TotalNodos) : Assert.Equal("3", Form1.Nodos(3).Texto) : Assert.Equal("520,410", XY(3))
            ' Izquierdo en A, derecho en C: Añadir Arco A->C.
            Raton(f, "MouseDown", MouseButtons.Left, 100, 100) : Raton(f, "MouseUp", MouseButtons.Left, 100, 100)
            Raton(f, "MouseDown", MouseButtons.Right, 200, 300)
            f.mnuAñadirArco.PerformClick()
            Assert.Equal(3L, Form1.TotalArcos) : Assert.Equal(2L, Form1.Arcos(2).Nd2)
            ' Editar Arco: coste 7, trazo 3, flecha 2.
            Programa.AlDialogo = Sub(d)
                                     Dim a = DirectCast(d, frmPropArco)
                                     a.txtcostArco.Text = "7" : a.udTrazoArco.Value = 3 : a.rbEstiloPF2.Checked = True
                                     a.btnAceptar.PerformClick()
                                 End Sub
            Raton(f, "MouseDown", MouseButtons.Right, 200, 300)
            f.mnuEditarArco.PerformClick()
            Assert.Equal(7.0F, Form1.Arcos(2).Coste) : Assert.Equal(3.0F, Form1.Arcos(2).Grosor) : Assert.Equal(2, Form1.Arcos(2).EstiloFlechaArco)
            ' Borrar Arco A->C.
            Raton(f, "MouseDown", MouseButtons.Right, 200, 300)
            f.mnuBorrarArco.PerformClick()
            Assert.Equal(2L, Form1.TotalArcos)
            ' Doble clic sobre C: propiedades del nodo (etiqueta Z, valor 5).
            Programa.AlDialogo = Sub(d)
                                     Dim n = DirectCast(d, frmPropNodo)
                                     n.txtEtiquetaNodo.Text = "Z" : n.txtCosteNodo.Text = "5" : n.btnAceptar.PerformClick()
                                 End Sub
            Raton(f, "MouseMove", MouseButtons.None, 202, 298)
            Llama(f, "PictureBox1_DoubleClick", f.PictureBox1, EventArgs.Empty)
            Assert.Equal("Z", Form1.Nodos(2).Texto) : Assert.Equal(5.0F, Form1.Nodos(2).Valor)
            ' Borrar Nodo B (destino): se van sus dos arcos y C, D bajan un índice.
            Raton(f, "MouseDown", MouseButtons.Right, 300, 100)
            f.mnuBorrarNodo.PerformClick()
            Assert.Equal(3L, Form1.TotalNodos) : Assert.Equal(0L, Form1.TotalArcos)
            Assert.Equal({"A", "Z", "3"}, Form1.Nodos.Select(Function(n) n.Texto).ToArray())
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub Alinear_e_Imantar()
        Dim f = Arranca()
        Try
            ' A y C seleccionados; sin imán: Y media (100+300)/2 = 200.
            Form1.Nodos(0).Sel = True : Form1.Nodos(2).Sel = True : f.TotalNodosSel = 2
            f.btnAlinearSelH.PerformClick()
            Assert.Equal("100,200", XY(0)) : Assert.Equal("200,200", XY(2)) : Assert.Equal("300,100", XY(1))
            ' Con imán (rejilla 40): X media 150 -> Int(3.75)*40 = 120.
            f.btnModoImantar.Checked = False : f.btnModoImantar.PerformClick()
            Assert.True(Form1.Grafico.Iman)
            f.btnAlinearSelV.PerformClick()
            Assert.Equal("120,200", XY(0)) : Assert.Equal("120,200", XY(2))
            ' Imantar selección: B sin tocar; A (130+15)/40 = 3.625 -> 160, (200+15)/40 = 5.375 -> 200.
            Form1.Nodos(0).X = 130 : f.btnImantarSel.PerformClick()
            Assert.Equal("160,200", XY(0)) : Assert.Equal("300,100", XY(1))
            ' Imantar todo: B (315/40 = 7.875 -> 320, 115/40 = 2.875 -> 120).
            f.btnImantar.PerformClick()
            Assert.Equal("320,120", XY(1))
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub SeleccionarTodoNada_BorrarNodosYArcosSeleccionados()
        Dim f = Arranca()
        Try
            f.btnSeleccionarTodo.PerformClick()
            Assert.Equal(3L, f.TotalNodosSel) : Assert.Equal(2L, f.TotalArcosSel)
            Assert.True(Form1.Arcos.All(Function(a) a.Sel))
            f.btnBorrarArcosSel.PerformClick()
            Assert.Equal(0L, Form1.TotalArcos) : Assert.Equal(3L, Form1.TotalNodos)
            f.btnSeleccionarNada.PerformClick()
            Assert.Equal(0L, f.TotalNodosSel) : Assert.False(Form1.Nodos.Any(Function(n) n.Sel))
            ' Sólo B seleccionado: se borra B.
            Raton(f, "MouseDown", MouseButtons.Left, 250, 50) : Raton(f, "MouseUp", MouseButtons.Left, 350, 150)
            Assert.Equal(1L, f.TotalNodosSel)
            f.btnBorrarSel.PerformClick()
            Assert.Equal({"A", "C"}, Form1.Nodos.Select(Function(n) n.Texto).ToArray())
            Assert.Equal(0L, f.TotalNodosSel)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub DeshacerRehacer()
        Dim f = Arranca()
        Try
            Raton(f, "MouseDown", MouseButtons.Left, 100, 100)
            Raton(f, "MouseMove", MouseButtons.Left, 150, 150)
            Raton(f, "MouseUp", MouseButtons.Left, 150, 150)
            Raton(f, "MouseDown", MouseButtons.Right, 520, 410)
            f.mnuAñadirNodo.PerformClick()
            Assert.True(f.btnDeshacer.Enabled)
            f.btnDeshacer.PerformClick()
            Assert.Equal(3L, Form1.TotalNodos) : Assert.Equal("150,150", XY(0))
            f.btnDeshacer.PerformClick()
            Assert.Equal("100,100", XY(0)) : Assert.False(f.btnDeshacer.Enabled)
            Assert.True(f.btnRehacer.Enabled)
            f.btnRehacer.PerformClick()
            Assert.Equal("150,150", XY(0))
            f.btnRehacer.PerformClick()
            Assert.Equal(4L, Form1.TotalNodos) : Assert.False(f.btnRehacer.Enabled)
            ' Deshacer y editar de nuevo: Rehacer ya no tiene nada que rehacer.
            f.btnDeshacer.PerformClick()
            Raton(f, "MouseDown", MouseButtons.Right, 520, 410)
            f.mnuAñadirNodo.PerformClick()
            f.btnRehacer.PerformClick()
            Assert.Equal(4L, Form1.TotalNodos) : Assert.False(f.btnRehacer.Enabled)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub Zoom_MasMenos100YAjustado()
        Dim f = Arranca()
        Try
            f.btnZoomMas.PerformClick() : Assert.Equal(1.2F, Form1.Grafico.Zoom, 4)
            f.btnZoomMenos.PerformClick() : f.btnZoomMenos.PerformClick() : Assert.Equal(0.8F, Form1.Grafico.Zoom, 4)
            f.btnZoom100.PerformClick() : Assert.Equal(1.0F, Form1.Grafico.Zoom)
            For i = 1 To 30 : f.btnZoomMas.PerformClick() : Next
            Assert.Equal(4.0F, Form1.Grafico.Zoom)
            ' Ajustado: caja 85..315 en ambos ejes (230), margen 20 px.
            f.btnZoomAjustado.PerformClick()
            Dim z = Math.Min(Math.Min((f.Panel1.Width - 20) / 230.0F, (f.Panel1.Height - 20) / 230.0F), 4)
            Assert.Equal(CSng(z), Form1.Grafico.Zoom, 3)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub Modos_MoverGirarContraer_YAjustarCentrar()
        Dim f = Arranca()
        Try
            ' Mover: sólo A seleccionado, arrastre (+10,+20) desde cualquier punto.
            Form1.Nodos(0).Sel = True : f.TotalNodosSel = 1
            f.btnModoMoverGrafo.PerformClick()
            Raton(f, "MouseDown", MouseButtons.Left, 600, 600)
            Raton(f, "MouseMove", MouseButtons.Left, 610, 620)
            Raton(f, "MouseUp", MouseButtons.Left, 610, 620)
            Assert.Equal("110,120", XY(0)) : Assert.Equal("300,100", XY(1))
            f.btnModoMoverGrafo.PerformClick()
            ' Girar sobre el centro (400,400) un cuarto de vuelta: B(300,100) -> (700,300).
            Form1.Nodos(0).Sel = False : Form1.Nodos(1).Sel = True
            f.btnModoGirarGrafo.PerformClick()
            Raton(f, "MouseWheel", MouseButtons.None, 0, 0, -CInt(9000 * Math.PI / 2))
            Assert.Equal(700.0F, Form1.Nodos(1).X, 0) : Assert.Equal(300.0F, Form1.Nodos(1).Y, 0)
            ' Girar sobre el nodo origen C(200,300): B(700,300) -> (200,800).
            Form1.Nd1S = 2
            f.btnModoGirarGrafoNodoSel.PerformClick()
            Raton(f, "MouseWheel", MouseButtons.None, 0, 0, -CInt(9000 * Math.PI / 2))
            Assert.Equal(200.0F, Form1.Nodos(1).X, 0) : Assert.Equal(800.0F, Form1.Nodos(1).Y, 0)
            ' Contraer hacia C: 500/100 = 5 unidades -> (200,795).
            f.btnModoContraerGrafoNodoSel.PerformClick()
            Raton(f, "MouseWheel", MouseButtons.None, 0, 0, -500)
            Assert.Equal(795.0F, Form1.Nodos(1).Y, 1)
            ' Contraer hacia el centro (400,400): (200,795) avanza 5 por la recta.
            f.btnModoContraerGrafo.PerformClick()
            Raton(f, "MouseWheel", MouseButtons.None, 0, 0, -500)
            Dim d = Math.Sqrt(200 ^ 2 + 395 ^ 2)
            Assert.Equal(CSng(200 + 5 * 200 / d), Form1.Nodos(1).X, 1)
            ' Ajustar tapiz: A(110,120) B(...) C(200,300) -> caja con margen 50, tapiz = caja + 100.
            Form1.Nodos(1).X = 300 : Form1.Nodos(1).Y = 100
            f.btnAjustarTapiz.PerformClick()
            ' caja x 95..315, y 85..315 -> desplaza (45,35); tapiz 320 x 330
            Assert.Equal("65,85", XY(0)) : Assert.Equal(320.0F, Form1.Grafico.TapizX) : Assert.Equal(330.0F, Form1.Grafico.TapizY)
            ' Centrar con tapiz 800: sobran (800-320)/2 = 240 y (800-330)/2 = 235.
            Form1.Grafico.TapizX = 800 : Form1.Grafico.TapizY = 800
            f.btnCentrarGrafo.PerformClick()
            Assert.Equal("305,320", XY(0))
        Finally
            Programa.Cierra()
        End Try
    End Sub

    ' Celda (fila, columna) de la tabla visible como texto; vacía si no tiene valor.
    Private Shared Function Celda(f As Form1, fila As Integer, col As Integer) As String
        Return If(f.DGTabla.Rows(fila).Cells(col).Value, "").ToString()
    End Function

    ' Edita una celda como la valida la tabla (CellValidating con el texto tecleado).
    Private Shared Sub Edita(f As Form1, fila As Integer, col As Integer, texto As String)
        f.DGTabla.CurrentCell = f.DGTabla.Rows(fila).Cells(col)
        If f.DGTabla.EditingControl IsNot Nothing Then f.DGTabla.EditingControl.Text = texto
        Dim e = Activator.CreateInstance(GetType(DataGridViewCellValidatingEventArgs),
            Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Object() {col, fila, texto}, Nothing)
        Llama(f, "DGTabla_CellValidating", f.DGTabla, e)
    End Sub

    Private Shared Sub Pestaña(f As Form1, nombre As String)
        f.TabControlTabla.SelectedTab = f.TabControlTabla.TabPages(nombre)
        f.DibujaTabla()
    End Sub

    <Fact> Sub Tabla_GrafoAMatricesEditarYVolverAGrafica()
        Dim f = Arranca()
        Try
            f.mnuEdicionTabular.PerformClick()
            Assert.True(f.DGTabla.Visible) : Assert.False(f.PictureBox1.Visible)
            Assert.Contains("pérdida de los estilos", Programa.Mensajes.Last())
            ' Las columnas se leen al entrar: cada una tan ancha al menos como su cabecera.
            For Each c As DataGridViewColumn In f.DGTabla.Columns
                Assert.True(c.Width >= TextRenderer.MeasureText(c.HeaderText, f.DGTabla.ColumnHeadersDefaultCellStyle.Font).Width, c.HeaderText & ": " & c.Width)
            Next
            Pestaña(f, "TabCosteArcos")
            ' Filas origen, columnas destino (columna 1 = A).
            Assert.Equal("2", Celda(f, 0, 2)) : Assert.Equal("6", Celda(f, 1, 3)) : Assert.Equal("", Celda(f, 1, 1))
            Pestaña(f, "TabValorNodos")
            Assert.Equal("B", Celda(f, 1, 0)) : Assert.Equal("20", Celda(f, 1, 1))
            ' Ediciones: valor de C = 7, nombre de B = "Q", coste C->A = 4, coste A->B borrado.
            Edita(f, 2, 1, "7") : Edita(f, 1, 0, "Q") : Edita(f, 1, 1, "x")
            Pestaña(f, "TabCosteArcos")
            Edita(f, 2, 1, "4") : Edita(f, 0, 2, "")
            f.mnuEdicionGrafica.PerformClick()
            Assert.True(f.PictureBox1.Visible)
            Assert.Equal({"A", "Q", "C"}, Form1.Nodos.Select(Function(n) n.Texto).ToArray())
            Assert.Equal(7.0F, Form1.Nodos(2).Valor) : Assert.Equal(20.0F, Form1.Nodos(1).Valor)
            ' A->B sigue (mínimo y máximo 0 siguen siendo valores); B->C 6; C->A 4.
            Dim arcos = Form1.Arcos.Take(CInt(Form1.TotalArcos)).Select(Function(a) a.Nd1 & ">" & a.Nd2 & ":" & a.Coste).OrderBy(Function(t) t)
            Assert.Equal({"0>1:0", "1>2:6", "2>0:4"}, arcos.ToArray())
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub Tabla_EntrarDosVecesConservaNombres()
        Dim f = Arranca()
        Try
            f.mnuEdicionTabular.PerformClick()
            Assert.Equal({"A", "B", "C"}, f.Cabecera1.Take(3).Select(Function(c) CStr(c)).ToArray())
            Assert.Equal("A", Celda(f, 0, 0))
            ' Redibujo por pestaña tras editar una celda: los nombres siguen.
            Edita(f, 2, 1, "7")
            Pestaña(f, "TabCosteArcos")
            Assert.Equal("A", CStr(f.Cabecera1(0))) : Assert.Equal("A", Celda(f, 0, 0))
            ' Se sale con una celda numérica aún en edición y vacía (coste A->B).
            Edita(f, 0, 2, "")
            f.mnuEdicionGrafica.PerformClick()
            Assert.Equal("A", Form1.Nodos(0).Texto)
            ' Segunda entrada: sin excepción al rehacer la tabla.
            f.mnuEdicionTabular.PerformClick()
            Assert.True(f.DGTabla.Visible)
            Assert.Equal("A", Celda(f, 0, 0)) : Assert.Equal("A", Form1.Nodos(0).Texto)
            ' Con una columna seleccionada por su cabecera, Archivo > Nuevo deja el grafo vacío.
            f.DGTabla.Columns(1).Selected = True
            f.mnuArchivoNuevo.PerformClick()
            Assert.Equal(0, Form1.TotalNodos) : Assert.Equal(0, f.DGTabla.ColumnCount)
            Assert.True(f.PictureBox1.Visible)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    ' Columna 0 de la tabla visible (nombres de los nodos).
    Private Shared Function Nombres(f As Form1) As String()
        Return Enumerable.Range(0, f.DGTabla.RowCount).Select(Function(i) Celda(f, i, 0)).ToArray()
    End Function

    <Fact> Sub Tabla_GrafoVacioPideNodos_TotalNodos_AñadirYBorrarNodo()
        Dim f = Arranca(False)
        Try
            Form1.TotalNodos = 0
            ' frmTotalNodos: 3 nodos; renumerar: Sí -> 0, 1, 2.
            Programa.AlDialogo = Sub(d)
                                     Dim t = DirectCast(d, frmTotalNodos)
                                     t.udTNodos.Value = 3 : t.btnAceptar.PerformClick()
                                 End Sub
            Programa.Respuestas.Enqueue(DialogResult.Yes)
            f.mnuEdicionTabular.PerformClick()
            Assert.Equal({"0", "1", "2"}, Nombres(f))
            Assert.Equal(3L, Form1.TotalNodos)
            ' Total nodos 4, sin renumerar: la fila nueva sin nombre.
            Programa.AlDialogo = Sub(d)
                                     Dim t = DirectCast(d, frmTotalNodos)
                                     t.udTNodos.Value = 4 : t.btnAceptar.PerformClick()
                                 End Sub
            Programa.Respuestas.Enqueue(DialogResult.No)
            f.btnTablaTotalNodos.PerformClick()
            Assert.Equal({"0", "1", "2", ""}, Nombres(f))
            ' Añadir nodo: "Nuevo Nodo" al final.
            f.btnTablaAñadirNodo.PerformClick()
            Assert.Equal(5L, Form1.NodosMatriz) : Assert.Equal("Nuevo Nodo", Nombres(f)(4))
            ' Borrar el nodo de la fila en edición (fila 1, nombre), sin renumerar.
            f.DGTabla.CurrentCell = f.DGTabla.Rows(1).Cells(0)
            Assert.True(f.btnTablaBorrarNodo.Enabled)
            Programa.Respuestas.Enqueue(DialogResult.No)
            f.btnTablaBorrarNodo.PerformClick()
            Assert.Equal({"0", "2", "", "Nuevo Nodo"}, Nombres(f))
            Assert.Equal(4L, Form1.TotalNodos)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    ' Arcos del grafo como "origen>destino:coste", ordenados.
    Private Shared Function ArcosTexto() As String()
        Return Form1.Arcos.Take(CInt(Form1.TotalArcos)).Select(Function(a) Chr(65 + a.Nd1) & ">" & Chr(65 + a.Nd2) & ":" & a.Coste).OrderBy(Function(t) t).ToArray()
    End Function

    ' Costes no vacíos de la pestaña de costes como "origen>destino:coste", ordenados.
    Private Shared Function CostesTabla(f As Form1) As String()
        Pestaña(f, "TabCosteArcos")
        Dim r As New List(Of String)
        For i = 0 To f.DGTabla.RowCount - 1
            For j = 1 To f.DGTabla.ColumnCount - 1
                If Celda(f, i, j) <> "" Then r.Add(Chr(65 + i) & ">" & Chr(64 + j) & ":" & Celda(f, i, j))
            Next
        Next
        Return r.OrderBy(Function(t) t).ToArray()
    End Function

    <Fact> Sub Tabla_Traspuesta_SimetricaInferiorYSuperior()
        Dim f = Arranca()
        Try
            ' Arcos A>B 2, B>C 6 y C>A 4 (bajo la diagonal de la tabla).
            ReDim Preserve Form1.Arcos(2) : Form1.TotalArcos = 3
            Form1.Arcos(2) = New Form1.Arco With {.Nd1 = 2, .Nd2 = 0, .Coste = 4, .Grosor = 1}
            f.mnuEdicionTabular.PerformClick()
            f.btnTablaTranspuesta.PerformClick()
            Assert.Equal({"A>C:4", "B>A:2", "C>B:6"}, CostesTabla(f))
            ' Cancelar deja la tabla.
            Programa.Respuestas.Enqueue(DialogResult.Cancel)
            f.btnTablaSimetricaINF.PerformClick()
            Assert.Equal({"A>C:4", "B>A:2", "C>B:6"}, CostesTabla(f))
            ' Inferior sobre superior: B>A y C>B pasan a A>B y B>C; A>C se pierde (C>A vacío).
            f.btnTablaSimetricaINF.PerformClick()
            Assert.Equal({"A>B:2", "B>A:2", "B>C:6", "C>B:6"}, CostesTabla(f))
            ' A>C = 9 y superior sobre inferior: C>A = 9.
            Edita(f, 0, 3, "9")
            f.btnTablaSimetricaSUP.PerformClick()
            Assert.Equal({"A>B:2", "A>C:9", "B>A:2", "B>C:6", "C>A:9", "C>B:6"}, CostesTabla(f))
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub Tabla_ConmutadoresMinimoMaximoCoste()
        Dim f = Arranca()
        Try
            f.mnuEdicionTabular.PerformClick()
            Dim antes = {f.btnTablaminArco.Checked, f.btnTablamaxArco.Checked, f.btnTablaCostArco.Checked}
            ' Sólo el coste: mínimo y máximo apagados.
            If f.btnTablaminArco.Checked Then f.btnTablaminArco.PerformClick()
            If f.btnTablamaxArco.Checked Then f.btnTablamaxArco.PerformClick()
            If Not f.btnTablaCostArco.Checked Then f.btnTablaCostArco.PerformClick()
            Assert.False(Form1.Grafico.minArco) : Assert.False(Form1.Grafico.maxArco) : Assert.True(Form1.Grafico.costArco)
            ' Coste A>B borrado: sin mínimo ni máximo activos, el arco desaparece.
            Pestaña(f, "TabCosteArcos")
            Edita(f, 0, 2, "")
            f.mnuEdicionGrafica.PerformClick()
            Assert.Equal({"B>C:6"}, ArcosTexto())
            ' Con el mínimo activo, un mínimo sin coste hace arco.
            f.mnuEdicionTabular.PerformClick()
            f.btnTablaminArco.PerformClick() : f.btnTablaCostArco.PerformClick()
            Assert.True(Form1.Grafico.minArco) : Assert.False(Form1.Grafico.costArco)
            Pestaña(f, "TabMinimoArcos")
            Edita(f, 2, 1, "1")
            f.mnuEdicionGrafica.PerformClick()
            Assert.Equal({"B>C:6", "C>A:0"}, ArcosTexto())
        Finally
            Programa.Cierra()
        End Try
    End Sub

    Private Shared Function Lineas(texto As String) As String()
        Return texto.Replace(vbCr, "").Split(ChrW(10)).Where(Function(l) l <> "").ToArray()
    End Function

    <Fact> Sub Tabla_GuardarTxt_CopiarTablaYSeleccion()
        Dim f = Arranca()
        Dim fichero = IO.Path.Combine(IO.Path.GetTempPath(), "calvavan_tabla_" & Guid.NewGuid().ToString("N") & ".txt")
        Try
            f.mnuEdicionTabular.PerformClick()
            Programa.ContestaFichero(fichero)
            f.btnTablaGuardarDatos.PerformClick()
            ' Pestaña Valor: la cabecera y nombre y valor por fila, separados por tabulador.
            Dim filas = {"Nodos" & vbTab & "Valor", "A" & vbTab & "10", "B" & vbTab & "20", "C" & vbTab & "30"}
            Assert.Equal(filas, Lineas(IO.File.ReadAllText(fichero)))
            ' Copiar tabla: lo mismo al portapapeles, sin dejar la selección.
            Clipboard.SetText("x")
            f.btnTablaCopiarTabla.PerformClick()
            Assert.Equal(filas, Lineas(Clipboard.GetText()))
            Assert.Equal({0, 0}, {f.DGTabla.SelectedCells.Count, f.DGTabla.SelectedColumns.Count})
            ' Copiar selección sin nada seleccionado: no hace nada.
            Clipboard.SetText("x")
            f.btnTablaCopiarSel.PerformClick()
            Assert.Equal("x", Clipboard.GetText())
            ' Copiar selección: coste B->C.
            Pestaña(f, "TabCosteArcos")
            f.DGTabla.ClearSelection() : f.DGTabla.Rows(1).Cells(3).Selected = True
            f.btnTablaCopiarSel.PerformClick()
            Assert.Equal("6", Clipboard.GetText().Trim())
        Finally
            Programa.Cierra()
            IO.File.Delete(fichero)
        End Try
    End Sub

    <Fact> Sub Tabla_ImportarYExportarPasanLaTablaAlGrafo()
        Dim f = Arranca()
        Try
            f.mnuEdicionTabular.PerformClick()
            Pestaña(f, "TabCosteArcos")
            Edita(f, 2, 1, "4")
            ' Exportar: el grafo se rehace desde la tabla y se abre la caja de exportar.
            f.btnTablaExportarDatos.PerformClick()
            Assert.True(DirectCast(Campo(f, "CajaExportar"), Form).Visible)
            Assert.Contains("C>A:4", ArcosTexto())
            DirectCast(Campo(f, "CajaExportar"), Form).Visible = False
            ' Importar: igual con la caja de importar; al importar, la tabla se rehace del grafo.
            f.btnTablaImportarDatos.PerformClick()
            Dim caja = DirectCast(Campo(f, "_CajaImportar"), Form)
            Assert.True(caja.Visible)
            Form1.Arcos(Array.FindIndex(Form1.Arcos, Function(a) a.Nd1 = 0 And a.Nd2 = 1)).Coste = 8
            Llama(f, "CajaImportar_ActualizaGrafo", True)
            Assert.False(caja.Visible) : Assert.True(f.DGTabla.Visible)
            Assert.Contains("A>B:8", CostesTabla(f))
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub Formas_DelGrafo()
        Dim f = Arranca()
        Try
            ' Cadena A->B->C (A es el origen); tapiz 800 x 600.
            Form1.Grafico.TapizX = 800 : Form1.Grafico.TapizY = 600
            Dim dist = Function(i As Integer, cx As Single, cy As Single) Math.Sqrt((Form1.Nodos(i).X - cx) ^ 2 + (Form1.Nodos(i).Y - cy) ^ 2)
            ' Circular: los tres a 0.9 * 300 del centro (400,300).
            f.btnFormaCircular.PerformClick()
            For i = 0 To 2 : Assert.Equal(270.0, dist(i, 400, 300), 1) : Next
            ' Tablero: 2 x 2 celdas de 400 x 300, por columnas.
            f.btnFormaTablero.PerformClick()
            Assert.Equal({"200,150", "200,450", "600,150"}, {XY(0), XY(1), XY(2)})
            ' Aleatorio: dentro del 90 % del tapiz.
            f.btnFormaAleatorio.PerformClick()
            Assert.True(Form1.Nodos.All(Function(n) n.X >= 0 And n.X < 720 And n.Y >= 0 And n.Y < 540))
            ' Árbol: un nivel por profundidad, de arriba abajo; Flujo: de izquierda a derecha.
            f.btnFormaArbol.PerformClick()
            Assert.True(Form1.Nodos(0).Y < Form1.Nodos(1).Y And Form1.Nodos(1).Y < Form1.Nodos(2).Y)
            f.btnFormaFlujo.PerformClick()
            Assert.True(Form1.Nodos(0).X < Form1.Nodos(1).X And Form1.Nodos(1).X < Form1.Nodos(2).X)
            ' Radial: el nodo central (B) en el centro del tapiz y sus vecinos a la misma distancia.
            f.btnFormaRadial.PerformClick()
            Assert.Equal("400,300", XY(1)) : Assert.Equal(dist(0, 400, 300), dist(2, 400, 300), 1)
            ' Orgánico: dentro del tapiz.
            f.btnFormaOrganico.PerformClick()
            Assert.True(Form1.Nodos.All(Function(n) n.X >= 0 And n.X <= 800 And n.Y >= 0 And n.Y <= 600))
            Assert.Equal(7, Programa.Mensajes.Count)
            ' Cadena de 20 nodos: árbol de 20 niveles, de arriba abajo; flujo, de izquierda a derecha.
            Form1.TotalNodos = 20 : ReDim Preserve Form1.Nodos(19)
            Form1.TotalArcos = 19 : ReDim Form1.Arcos(18)
            For i = 0 To 18
                Form1.Nodos(i + 1) = Form1.Nodos(0) : Form1.Nodos(i + 1).Texto = CStr(i + 1)
                Form1.Arcos(i) = New Form1.Arco With {.Nd1 = i, .Nd2 = i + 1, .Grosor = 1, .EstiloFlechaArco = 1}
            Next
            f.btnFormaArbol.PerformClick()
            Assert.True(Enumerable.Range(1, 19).All(Function(i) Form1.Nodos(i - 1).Y < Form1.Nodos(i).Y))
            f.btnFormaFlujo.PerformClick()
            Assert.True(Enumerable.Range(1, 19).All(Function(i) Form1.Nodos(i - 1).X < Form1.Nodos(i).X))
            f.btnFormaRadial.PerformClick()
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub Utilidades_RadioPorValorYTrazoPorCoste()
        Dim f = Arranca()
        Try
            ' Cancelar no cambia nada.
            Programa.Respuestas.Enqueue(DialogResult.Cancel)
            f.btnUtilidadesAutoRadio.PerformClick()
            Assert.Equal(15.0F, Form1.Nodos(0).Radio)
            ' Valores 10, 20, 30 (suma 60): 10/60*40+10 = 16.7 -> 17, 23.3 -> 23, 30.
            f.btnUtilidadesAutoRadio.PerformClick()
            Assert.Equal({17.0F, 23.0F, 30.0F}, Form1.Nodos.Select(Function(n) n.Radio).ToArray())
            ' Costes 2 y 6 (suma 8): 2/8*7+1 = 2.75 -> 3, 6.25 -> 6.
            f.btnUtilidadesAutoTrazo.PerformClick()
            Assert.Equal({3.0F, 6.0F}, Form1.Arcos.Select(Function(a) a.Grosor).ToArray())
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub Utilidades_CosteDeArcosPorDistancia()
        Dim f = Arranca()
        Try
            f.btnUtilidadesAutoCosteArcosDistancia.PerformClick()
            Dim d = DirectCast(Campo(f, "_CajaDistancias"), frmDistanciaArcos)
            Assert.True(d.Visible)
            ' 2 por cada 10 px, un decimal: A-B 200 px -> 40; B-C raíz(100²+200²) = 223.607 px -> 44.72 -> 44.7.
            d.chkEscala.Checked = True : d.txtCosteEscala.Text = "2" : d.txtPXEscala.Text = "10"
            d.udDecimales.Value = 1 : d.chkNodosSel.Checked = False
            d.btnAplicar.PerformClick()
            Assert.Equal({40.0F, 44.7F}, Form1.Arcos.Select(Function(a) a.Coste).ToArray())
            ' Coste fijo 3,5 sólo entre seleccionados (A y B): B-C se queda en 44.7.
            Form1.Nodos(0).Sel = True : Form1.Nodos(1).Sel = True
            d.chkEscala.Checked = False : d.txtCosteFijo.Text = "3,5" : d.chkNodosSel.Checked = True
            d.btnAplicar.PerformClick()
            Assert.Equal({3.5F, 44.7F}, Form1.Arcos.Select(Function(a) a.Coste).ToArray())
            ' Deshacer vuelve a los costes por distancia.
            f.btnDeshacer.PerformClick()
            Assert.Equal(40.0F, Form1.Arcos(0).Coste)
            d.btnCancelar.PerformClick()
            Assert.False(d.Visible)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub Formato_EstablecerAplicarRestaurar()
        Dim f = Arranca()
        Try
            f.btnConfigurarFormato.PerformClick()
            Dim p = DirectCast(Campo(f, "_CajaPropiedades"), frmFormato)
            Assert.True(p.Visible) : Assert.False(f.btnConfigurarFormato.Enabled)
            ' Establecer: sólo los valores por defecto; el nodo nuevo los toma, los existentes no.
            p.udRadioNodo.Value = 25 : p.rbEstiloNodoCuadrado.Checked = True : p.lblColorNodo.BackColor = Color.Red
            p.udTrazoArco.Value = 4 : p.chkBArco.Checked = True : p.rbEstiloPF3.Checked = True
            p.btnAplicarNuevos.PerformClick()
            Assert.Equal(25.0F, Form1.Grafico.RadioNodo) : Assert.Equal(15.0F, Form1.Nodos(0).Radio)
            Raton(f, "MouseDown", MouseButtons.Right, 520, 410)
            f.mnuAñadirNodo.PerformClick()
            Assert.Equal(25.0F, Form1.Nodos(3).Radio) : Assert.Equal(1, Form1.Nodos(3).EstiloNodo)
            Assert.Equal(Color.Red.ToArgb(), Form1.Nodos(3).Col.ToArgb())
            ' Aplicar, cancelado: nada; aceptado: a todos los nodos y arcos.
            Programa.Respuestas.Enqueue(DialogResult.Cancel)
            p.btnAplicar.PerformClick()
            Assert.Equal(1.0F, Form1.Arcos(0).Grosor)
            p.btnAplicar.PerformClick()
            Assert.Equal({"25:1", "25:1", "25:1", "25:1"}, Form1.Nodos.Select(Function(n) n.Radio & ":" & n.EstiloNodo).ToArray())
            ' Simétrico queda global (Grafico.BArco); la B de cada arco la rehace el dibujo.
            Assert.Equal({"4:3", "4:3"}, Form1.Arcos.Select(Function(a) a.Grosor & ":" & a.EstiloFlechaArco).ToArray())
            Assert.True(Form1.Grafico.BArco)
            ' Restaurar: valores por defecto en Grafico y en el cuadro.
            p.btnRestaurar.PerformClick()
            Assert.Equal(15.0F, Form1.Grafico.RadioNodo) : Assert.Equal(15D, p.udRadioNodo.Value)
            Assert.True(p.rbEstiloNodoCirculo.Checked) : Assert.Equal(1, Form1.Grafico.EstiloFlechaArco)
            p.btnCancelar.PerformClick()
            Assert.False(p.Visible) : Assert.True(f.btnConfigurarFormato.Enabled)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub Formato_ImagenDelTapizYFuente()
        Dim f = Arranca()
        ' PNG rojo de 300 x 200 sin extensión: el filtro *.gif del diálogo no lo lista (ni le hace miniatura).
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "calvavan-tapiz-" & Guid.NewGuid().ToString("N"))).FullName
        Dim fichero = IO.Path.Combine(dir, "tapiz")
        Try
            Using b As New Bitmap(300, 200), g = Graphics.FromImage(b)
                g.Clear(Color.Red) : b.Save(fichero, Imaging.ImageFormat.Png)
            End Using
            f.btnConfigurarFormato.PerformClick()
            Dim p = DirectCast(Campo(f, "_CajaPropiedades"), frmFormato)
            p.chkTapizImagen.Checked = True
            ' Tamaño distinto del tapiz: se acepta adaptarlo al de la imagen.
            Programa.ContestaFichero(fichero)
            p.btnImagenTapiz.PerformClick()
            Assert.Equal(fichero, Form1.Grafico.ImagenTapiz) : Assert.Equal({300D, 200D}, {p.udTapizX.Value, p.udTapizY.Value})
            ' Fuente: la que el usuario acepta en el diálogo de fuentes.
            Programa.AlDialogo = Sub(d)
                                     p.FontDialog1.Font = New Font(FontFamily.GenericSerif, 14)
                                     d.DialogResult = DialogResult.OK
                                 End Sub
            p.btnFuente.PerformClick()
            p.btnAplicar.PerformClick()
            Assert.Equal(Color.Red.ToArgb(), DirectCast(f.PictureBox1.Image, Bitmap).GetPixel(2, 2).ToArgb())
            Assert.Equal(14.0F, Form1.Grafico.Fuente.Size) : Assert.Equal(FontFamily.GenericSerif.Name, Form1.Grafico.Fuente.FontFamily.Name)
        Finally
            Programa.Cierra()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Cada barra visible del panel superior cabe entera en él y no pisa a otra.
    Private Shared Sub BarrasALaVista(f As Form1)
        Application.DoEvents()
        Dim p = f.ToolStripContainer1.TopToolStripPanel
        Dim barras = p.Controls.Cast(Of Control)().Where(Function(c) c.Visible).ToList()
        For Each b In barras
            Assert.True(p.ClientRectangle.Contains(b.Bounds), b.Name & " " & b.Bounds.ToString() & " fuera de " & p.ClientRectangle.ToString())
            Assert.DoesNotContain(barras, Function(o) o IsNot b AndAlso o.Bounds.IntersectsWith(b.Bounds))
        Next
    End Sub

    <Fact> Sub Barras_ALaVistaEnGraficaEnTablaYAlOcultarUna()
        Dim f = Arranca()
        Try
            BarrasALaVista(f)
            f.mnuEdicionTabular.PerformClick()
            BarrasALaVista(f)
            f.mnuEdicionGrafica.PerformClick()
            BarrasALaVista(f)
            f.mnuMostrarBH_Edicion.PerformClick()
            BarrasALaVista(f)
            f.mnuMostrarBH_Edicion.PerformClick()
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact> Sub Rejilla_Y_MenuDeBarras()
        Dim f = Arranca()
        Try
            Dim p = DirectCast(Campo(f, "_CajaPropiedades"), frmFormato)
            Dim antes = Form1.Grafico.MostrarRejilla
            f.btnRejilla.PerformClick()
            Assert.Equal(Not antes, Form1.Grafico.MostrarRejilla) : Assert.Equal(Not antes, f.btnRejilla.Checked)
            Assert.Equal(Not antes, p.chkMostrarRejilla.Checked)
            f.btnRejilla.PerformClick()
            Assert.Equal(antes, Form1.Grafico.MostrarRejilla)
            ' Menú de barras: oculta y vuelve a mostrar la de utilidades.
            f.mnuMostrarBH_Utilidades.PerformClick()
            Assert.False(f.BH_Utilidades.Visible) : Assert.False(f.mnuMostrarBH_Utilidades.Checked)
            f.mnuMostrarBH_Utilidades.PerformClick()
            Assert.True(f.BH_Utilidades.Visible) : Assert.True(f.mnuMostrarBH_Utilidades.Checked)
        Finally
            Programa.Cierra()
        End Try
    End Sub

End Class
