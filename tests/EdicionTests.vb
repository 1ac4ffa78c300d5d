Imports Xunit
Imports Calvavan

' Issue 5: edición del grafo, formas, utilidades y modo tabla desde Form1 tal como arranca.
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

End Class
