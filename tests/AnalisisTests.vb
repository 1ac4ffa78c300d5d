Imports System.IO
Imports Xunit
Imports Calvavan

' Menú de análisis: cada prueba carga el grafo de cinco nodos de abajo en Form1 (como los menús
' Añadir nodo / Añadir arco), elige origen y destino con el ratón sobre el lienzo, pulsa el botón
' del análisis y mira los arcos recoloreados y el texto de frmResultados.
'
'   A(0) -> B(1)  coste 2  máx 4        Camino mínimo A->D: A-B-C-D = 2+1+3 = 6
'   A(0) -> C(2)  coste 5  máx 2        Camino mínimo A->E: A-B-C-D-E = 8
'   B(1) -> C(2)  coste 1  máx 3        Camino máximo A->E: A-C-E = 13
'   B(1) -> D(3)  coste 7  máx 2        Árbol de caminos mínimos desde A: A-B, B-C, C-D, D-E
'   C(2) -> D(3)  coste 3  máx 5        Árbol de caminos máximos desde A: A-B, A-C, C-D, C-E
'   C(2) -> E(4)  coste 8  máx 1        Flujo máximo A->E: 5 (corte C-E 1 + D-E 4, ambos saturados)
'   D(3) -> E(4)  coste 2  máx 4
'   Árbol de expansión mínimo (sin dirección): B-C 1, A-B 2, D-E 2, C-D 3 = 8
'   Árbol de expansión máximo: C-E 8, B-D 7, A-C 5, C-D 3 = 23
Public Class AnalisisTests

    Shared ReadOnly Datos As Single(,) = {{0, 1, 2, 4}, {0, 2, 5, 2}, {1, 2, 1, 3}, {1, 3, 7, 2},
                                          {2, 3, 3, 5}, {2, 4, 8, 1}, {3, 4, 2, 4}}
    Shared ReadOnly PosX As Single() = {100, 300, 300, 500, 500}
    Shared ReadOnly PosY As Single() = {100, 100, 300, 300, 500}
    ReadOnly Caminos As Color = Color.FromArgb(255, 255, 0, 0)   ' config.ini [Resultados_Caminos]
    ReadOnly Arboles As Color = Color.FromArgb(255, 0, 160, 0)   ' [Resultados_Arboles]

    ' Arranca el programa y pone el grafo; origen y destino con el ratón (-1: clic fuera de nodo).
    ' Con inverso se añade B->A con los datos de A->B (arista sin dirección guardada en dos arcos).
    Private Function Grafo(origen As Integer, destino As Integer, Optional conArcos As Boolean = True,
                           Optional inverso As Boolean = False) As Form1
        Dim f = Programa.Principal()
        Form1.TotalNodos = 5
        ReDim Form1.Nodos(4)
        For i = 0 To 4
            With Form1.Nodos(i)
                .Texto = Chr(65 + i) : .X = PosX(i) : .Y = PosY(i)
                .Radio = Form1.Grafico.RadioNodo : .Grosor = Form1.Grafico.TrazoNodo
                .Col = Form1.Grafico.ColNodo : .EstiloNodo = Form1.Grafico.EstiloNodo
            End With
        Next
        Form1.TotalArcos = If(conArcos, If(inverso, 8, 7), 0)
        ReDim Form1.Arcos(7)
        For k = 0 To 7
            With Form1.Arcos(k)
                Dim d = If(k = 7, 0, k)
                .Nd1 = CLng(Datos(d, 0)) : .Nd2 = CLng(Datos(d, 1)) : .Coste = Datos(d, 2) : .Max = Datos(d, 3)
                If k = 7 Then .Nd1 = 1 : .Nd2 = 0
                .Grosor = Form1.Grafico.TrazoArco : .EstiloFlechaArco = Form1.Grafico.EstiloFlechaArco
                .Col = Form1.Grafico.ColArco
            End With
        Next
        f.Guarda_Undo_Redo()
        f.DibujaGrafo()
        Clic(f, MouseButtons.Left, origen)
        Clic(f, MouseButtons.Right, destino)
        Return f
    End Function

    Private Shared Sub Clic(f As Form1, boton As MouseButtons, nodo As Integer)
        Dim x = If(nodo < 0, 700, PosX(nodo)), y = If(nodo < 0, 100, PosY(nodo))
        Dim e As New MouseEventArgs(boton, 1, CInt(x), CInt(y), 0)
        Programa.Llama(f, "PictureBox1_MouseDown", f.PictureBox1, e)
        Programa.Llama(f, "PictureBox1_MouseUp", f.PictureBox1, e)
    End Sub

    ' Arcos con el color dado, como "AB BC" (en el orden de Datos).
    Private Shared Function Marcados(c As Color, grosor As Integer) As String
        Dim l As New List(Of String)
        For k = 0 To CInt(Form1.TotalArcos) - 1
            If Form1.Arcos(k).Col = c Then
                Assert.Equal(CSng(grosor), Form1.Arcos(k).Grosor)
                l.Add(Form1.Nodos(CInt(Form1.Arcos(k).Nd1)).Texto & Form1.Nodos(CInt(Form1.Arcos(k).Nd2)).Texto)
            End If
        Next
        Return String.Join(" ", l)
    End Function

    Private Shared Function Texto(f As Form1) As String
        Assert.True(f.CajaSolucion.Visible)
        Return f.CajaSolucion.txtResultados.Text
    End Function

    <Fact>
    Public Sub Dijkstra_CaminoMinimoYCritico()
        Dim f = Grafo(0, 3)
        Try
            f.btnAnDijkstraCM.PerformClick()
            Assert.Equal("AB BC CD", Marcados(Caminos, 3))
            Assert.Contains("CAMINO MÍNIMO - ALGORITMO DE DIJKSTRA", Texto(f))
            Assert.Contains("Coste total = 6", Texto(f))
            Clic(f, MouseButtons.Right, 4)
            f.btnAnDijkstraCC.PerformClick()
            Assert.Equal("AC CE", Marcados(Caminos, 3))
            Assert.Contains("CAMINO CRÍTICO - ALGORITMO DE DIJKSTRA", Texto(f))
            Assert.Contains("Coste total = 13", Texto(f))
            Assert.Empty(Programa.Mensajes)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub Dijkstra_ArbolMinimoYMaximoDesdeElOrigen()
        Dim f = Grafo(0, -1)
        Try
            f.btnAnDijkstraMin.PerformClick()
            Assert.Equal("AB BC CD DE", Marcados(Caminos, 3))
            Assert.Contains("ÁRBOL MÍNIMO - ALGORITMO DE DIJKSTRA", Texto(f))
            f.btnAnDijkstraMax.PerformClick()
            Assert.Equal("AB AC CD CE", Marcados(Caminos, 3))
            Assert.Contains("ÁRBOL MÁXIMO - ALGORITMO DE DIJKSTRA", Texto(f))
            Assert.Empty(Programa.Mensajes)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub BellmanFord_CaminoMinimoYMaximo()
        Dim f = Grafo(0, 4)
        Try
            f.btnAnBellmanFordCmin.PerformClick()
            Assert.Equal("AB BC CD DE", Marcados(Caminos, 3))
            Assert.Contains("8", Texto(f))
            f.btnAnBellmanFordCmax.PerformClick()
            Assert.Equal("AC CE", Marcados(Caminos, 3))
            Assert.Contains("13", Texto(f))
            Assert.Empty(Programa.Mensajes)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub FloydWarshall_TodosLosCaminosMinimos()
        Dim f = Grafo(-1, -1)
        Try
            f.btnAnFloydWarshallmin.PerformClick()
            Assert.Contains("A --(8)--> E = A, B, C, D, E", Texto(f))
            Assert.Contains("B --(4)--> D = B, C, D", Texto(f))
            Assert.Contains("E --(1E+18)--> A = no existe camino", Texto(f))
            Assert.Equal("AB BC CD DE", Marcados(Caminos, 3))
            Assert.Empty(Programa.Mensajes)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub KruskalYPrim_ArbolesMinimoYMaximo()
        Dim f = Grafo(-1, -1, inverso:=True)
        Try
            f.btnAnKruskalMin.PerformClick()
            Assert.Contains("Coste total = 8", Texto(f))
            Assert.Equal("AB BC CD DE BA", Marcados(Arboles, 3))
            f.btnAnKruskalMax.PerformClick()
            Assert.Contains("Coste total = 23", Texto(f))
            Assert.Equal("AC BD CD CE", Marcados(Arboles, 3))
            f.btnAnPrimMin.PerformClick()
            Assert.Contains("ALGORITMO DE PRIM", Texto(f))
            Assert.Equal("AB BC CD DE BA", Marcados(Arboles, 3))
            f.btnAnPrimMax.PerformClick()
            Assert.Contains("Coste total = 23", Texto(f))
            Assert.Equal("AC BD CD CE", Marcados(Arboles, 3))
            Assert.Empty(Programa.Mensajes)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub FordFulkerson_FlujoMaximoEscritoEnLosArcos()
        Dim f = Grafo(0, 4)
        Try
            f.btnAnFordFulkersonMax.PerformClick()
            Assert.Contains("Flujo máximo = 5", Texto(f))
            ' Caminos de aumento (más cortos primero): A-C-E 1, A-B-D-E 2, A-C-D-E 1, A-B-C-D-E 1.
            Assert.Equal({3.0F, 2, 1, 2, 2, 1, 4}, Form1.Arcos.Take(7).Select(Function(a) a.Min))
            Assert.Equal("AC BD CE DE", Marcados(Color.FromArgb(255, 255, 69, 0), 3))  ' saturados
            Assert.Equal("AB BC CD", Marcados(Color.FromArgb(255, 0, 0, 255), 2))     ' no saturados
            Assert.Empty(Programa.Mensajes)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    ' El programa desactiva estos botones sin origen, destino o arcos (ActivarMenusAnalisis), así que
    ' sus avisos se ven llamando al manejador; devuelve cuántos mensajes contienen el texto.
    Private Shared Function Avisos(f As Form1, texto As String, ParamArray botones As ToolStripItem()) As Integer
        Programa.Mensajes.Clear()
        For Each b In botones
            Programa.Llama(f, b.Name & "_Click", b, EventArgs.Empty)
        Next
        Application.DoEvents()
        Return Programa.Mensajes.Where(Function(m) m.Contains(texto)).Count()
    End Function

    <Fact>
    Public Sub Avisos_SinOrigenYSinDestino()
        Dim f = Grafo(-1, 3)
        Try
            Assert.False(f.btnAnDijkstraMin.Enabled)
            Assert.Equal(7, Avisos(f, "un nodo inicio con el botón izquierdo", f.btnAnDijkstraCM, f.btnAnDijkstraCC) +
                            Avisos(f, "un nodo con el botón izquierdo", f.btnAnDijkstraMin, f.btnAnDijkstraMax) +
                            Avisos(f, "un nodo origen con el botón izquierdo", f.btnAnBellmanFordCmin,
                                   f.btnAnBellmanFordCmax, f.btnAnFordFulkersonMax))
            Clic(f, MouseButtons.Left, 0)
            Clic(f, MouseButtons.Right, -1)
            Assert.True(f.btnAnDijkstraMin.Enabled)
            Assert.False(f.btnAnDijkstraCM.Enabled)
            Assert.Equal(5, Avisos(f, "un nodo fin con el botón derecho", f.btnAnDijkstraCM, f.btnAnDijkstraCC) +
                            Avisos(f, "un nodo destino con el botón derecho", f.btnAnBellmanFordCmin,
                                   f.btnAnBellmanFordCmax, f.btnAnFordFulkersonMax))
            Assert.False(f.CajaSolucion.Visible)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub Avisos_CosteOMaximoDesactivados()
        Dim f = Grafo(0, 4)
        Try
            Form1.Grafico.costArco = False
            Assert.Equal(11, Avisos(f, "debe activar la opción Coste", f.btnAnDijkstraCM, f.btnAnDijkstraCC,
                                    f.btnAnDijkstraMin, f.btnAnDijkstraMax, f.btnAnBellmanFordCmin,
                                    f.btnAnBellmanFordCmax, f.btnAnFloydWarshallmin, f.btnAnKruskalMin,
                                    f.btnAnKruskalMax, f.btnAnPrimMin, f.btnAnPrimMax))
            Form1.Grafico.maxArco = False
            Assert.Equal(1, Avisos(f, "debe activar la opción Máximo", f.btnAnFordFulkersonMax))
            Assert.False(f.CajaSolucion.Visible)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    ' Sin arcos cada control avisa por Fallo; Form1 reutiliza su Dijkstra, que después de ese
    ' aviso debe calcular de nuevo cuando el grafo ya tiene arcos.
    <Fact>
    Public Sub Avisos_SinArcosYDijkstraTrasElAviso()
        Dim f = Grafo(0, 3, conArcos:=False)
        Try
            Assert.False(f.btnAnKruskalMin.Enabled)
            Assert.Equal(11, Avisos(f, "Debe existir al menos un Arco", f.btnAnDijkstraCM, f.btnAnDijkstraCC,
                                    f.btnAnDijkstraMin, f.btnAnDijkstraMax, f.btnAnBellmanFordCmin,
                                    f.btnAnBellmanFordCmax, f.btnAnFloydWarshallmin, f.btnAnKruskalMin,
                                    f.btnAnKruskalMax, f.btnAnPrimMin, f.btnAnPrimMax))
            Form1.TotalArcos = 7
            Clic(f, MouseButtons.Right, 3)
            Programa.Mensajes.Clear()
            f.btnAnDijkstraCM.PerformClick()
            Assert.Equal("AB BC CD", Marcados(Caminos, 3))
            Assert.Contains("Coste total = 6", Texto(f))
            Assert.Empty(Programa.Mensajes)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub Resultados_GuardarLetraTransparenciaVistaGrafoYCerrar()
        Dim f = Grafo(0, 3)
        Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "calvavan-resultados-" & Guid.NewGuid().ToString("N"))).FullName
        Dim fichero = Path.Combine(dir, "resultados.txt")
        Try
            f.btnAnDijkstraCM.PerformClick()
            Dim r = f.CajaSolucion, t = Texto(f)
            Programa.ContestaFichero(fichero)
            r.btnGrabarResult.PerformClick()
            Assert.Equal(t, File.ReadAllText(fichero))
            ' Configurar impresora y página (la PDF de CUPS), aceptados sin aviso.
            r.btnPrintSetup.PerformClick()
            r.btnConfigPag.PerformClick()
            r.btnFontResult.PerformClick()                       ' 9 pt -> 11 px
            Assert.Equal(11.0F, r.txtResultados.Font.Size)
            Assert.Equal(GraphicsUnit.Pixel, r.txtResultados.Font.Unit)
            r.btnTransparente.PerformClick()
            Assert.Equal(0.75, r.Opacity)
            r.btnTransparente.PerformClick()
            Assert.Equal(1.0, r.Opacity)
            r.btnPrintPreview.PerformClick()                     ' la vista previa se cierra con OK
            Assert.Empty(Programa.Mensajes)
            r.btnSolucionGrafo.PerformClick()                    ' grafo original
            Assert.Equal("", Marcados(Caminos, 3))
            r.btnSolucionGrafo.PerformClick()                    ' solución
            Assert.Equal("AB BC CD", Marcados(Caminos, 3))
            r.btnCerrar.PerformClick()
            Assert.False(r.Visible)
            Assert.Null(Form1.txtResultadosAlgoritmo)
        Finally
            Directory.Delete(dir, True)
            Programa.Cierra()
        End Try
    End Sub

    ' Copiar resultados, pulsado dos veces: las dos ponen todo el texto en el portapapeles.
    <Fact>
    Public Sub Resultados_CopiarDosVecesPoneTodoElTexto()
        Dim f = Grafo(-1, -1, inverso:=True)
        Try
            f.btnAnKruskalMin.PerformClick()
            Dim t = Texto(f)
            For vez = 1 To 2
                Clipboard.SetText("x")
                f.CajaSolucion.btnCopiarResult.PerformClick()
                Assert.Equal(t, Clipboard.GetText())
            Next
        Finally
            Programa.Cierra()
        End Try
    End Sub

    ' Configuración de análisis sobre una copia de config.ini en una carpeta temporal.
    <Fact>
    Public Sub Configuracion_MuestraAplicaYElSiguienteResultadoLaUsa()
        Dim antes = Directory.GetCurrentDirectory()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "calvavan_cfg_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        File.Copy(Path.Combine(antes, "config.ini"), Path.Combine(carpeta, "config.ini"))
        Directory.SetCurrentDirectory(carpeta)
        Dim f = Grafo(0, 3)
        Dim c As frmConfiguracion = Nothing
        Try
            f.btnAnalisisConfiguracion.PerformClick()
            c = CType(Programa.Campo(f, "CajaConfiguracion"), frmConfiguracion)
            Assert.True(c.Visible)
            Assert.Equal(3D, c.udTrazoCamino.Value)
            Assert.Equal(Caminos.ToArgb(), c.lblColorCamino.BackColor.ToArgb())
            Assert.Equal(60D, c.udlpsolve_timeout.Value)
            c.udTrazoCamino.Value = 5
            c.lblColorCamino.BackColor = Color.FromArgb(255, 0, 0, 255)   ' lo que devuelve el selector de color
            c.btnAplicar.PerformClick()
            Dim ini = File.ReadAllText(Path.Combine(carpeta, "config.ini"))
            Assert.Contains("[Resultados_Caminos]" & vbLf & "Trazo=5" & vbLf & "ColorA=255" & vbLf &
                            "ColorR=0" & vbLf & "ColorG=0" & vbLf & "ColorB=255", ini.Replace(vbCr, ""))
            f.btnAnDijkstraCM.PerformClick()
            Assert.Equal("AB BC CD", Marcados(Color.FromArgb(255, 0, 0, 255), 5))
            ' Sin ColorA en el fichero, los colores son opacos.
            File.WriteAllText(Path.Combine(carpeta, "config.ini"), "[Resultados_Caminos]" & vbCrLf & "ColorR=255" & vbCrLf)
            f.btnAnalisisConfiguracion.PerformClick()
            Assert.Equal({Caminos.ToArgb(), Color.Black.ToArgb()}, {c.lblColorCamino.BackColor.ToArgb(), Form1.CFGColorRutas(1).ToArgb()})
        Finally
            If c IsNot Nothing Then c.Dispose()
            Programa.Cierra()
            Directory.SetCurrentDirectory(antes)
            Directory.Delete(carpeta, True)
        End Try
    End Sub

End Class
