Imports System.IO
Imports System.Reflection
Imports Xunit
Imports G = Calvavan.Form1

' Menús Archivo y Ayuda, cada trabajo desde su elemento de menú en la ventana principal.
Public Class ArchivoTests

    Private Const Priv As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ' Contesta el próximo cuadro de fichero (OpenFileDialog/SaveFileDialog de Mono) con la ruta y
    ' el filtro dados, como si el usuario los hubiera escrito y pulsado Abrir/Guardar.
    Private Shared Sub Contesta(ruta As String, Optional filtro As Integer = 0)
        Programa.AlDialogo =
            Sub(f As Form)
                Dim dueño = f.GetType().GetField("owner", Priv)?.GetValue(f)
                If TypeOf dueño Is FileDialog Then
                    Programa.AlDialogo = Nothing
                    If filtro > 0 Then
                        CType(GetType(FileDialog).GetField("fileTypeComboBox", Priv).GetValue(dueño), ComboBox).SelectedIndex = filtro - 1
                    End If
                    CType(GetType(FileDialog).GetField("fileNameComboBox", Priv).GetValue(dueño), ComboBox).Text = ruta
                    GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Priv).Invoke(dueño, {Nothing, EventArgs.Empty})
                Else
                    f.DialogResult = DialogResult.OK
                End If
            End Sub
    End Sub

    ' Grafo de prueba: A(10,20) valor 1.5 rojo, B(200,40) valor 2 verde, C(120,300) valor 0 azul;
    ' arcos A->B (min 1, max 5, coste 2.5, "ab", naranja, grosor 2), B->C (0, 4, 3, "bc", negro),
    ' C->A (2, 6, 1.25, "", púrpura).
    Private Shared Sub Grafo3(f As G)
        G.TotalNodos = 3 : G.TotalArcos = 3
        ReDim G.Nodos(2) : ReDim G.Arcos(2)
        Dim n = {("A", 10.0F, 20.0F, 1.5F, Color.FromArgb(255, 255, 0, 0)),
                 ("B", 200.0F, 40.0F, 2.0F, Color.FromArgb(255, 0, 128, 0)),
                 ("C", 120.0F, 300.0F, 0.0F, Color.FromArgb(255, 0, 0, 255))}
        For i = 0 To 2
            G.Nodos(i).Texto = n(i).Item1 : G.Nodos(i).X = n(i).Item2 : G.Nodos(i).Y = n(i).Item3
            G.Nodos(i).Valor = n(i).Item4 : G.Nodos(i).Col = n(i).Item5
            G.Nodos(i).Radio = 15 : G.Nodos(i).Grosor = 1
        Next
        Dim a = {(0, 1, 1.0F, 5.0F, 2.5F, "ab", Color.FromArgb(255, 255, 165, 0), 2.0F),
                 (1, 2, 0.0F, 4.0F, 3.0F, "bc", Color.FromArgb(255, 0, 0, 0), 1.0F),
                 (2, 0, 2.0F, 6.0F, 1.25F, "", Color.FromArgb(255, 128, 0, 128), 1.0F)}
        For i = 0 To 2
            G.Arcos(i).Nd1 = a(i).Item1 : G.Arcos(i).Nd2 = a(i).Item2
            G.Arcos(i).Min = a(i).Item3 : G.Arcos(i).Max = a(i).Item4 : G.Arcos(i).Coste = a(i).Item5
            G.Arcos(i).Texto = a(i).Item6 : G.Arcos(i).Col = a(i).Item7 : G.Arcos(i).Grosor = a(i).Item8
            G.Arcos(i).EstiloFlechaArco = 1
        Next
        Programa.Llama(f, "DibujaGrafo")
    End Sub

    ' El grafo de Grafo3 tal como queda tras abrirlo de nuevo.
    Private Shared Sub EsGrafo3()
        Assert.Equal(3, G.TotalNodos) : Assert.Equal(3, G.TotalArcos)
        Assert.Equal("A B C", String.Join(" ", G.Nodos.Take(3).Select(Function(x) x.Texto)))
        Assert.Equal("10,20,1.5 200,40,2 120,300,0",
                     String.Join(" ", G.Nodos.Take(3).Select(Function(x) $"{x.X},{x.Y},{x.Valor}")))
        Assert.Equal({Color.Red.ToArgb(), Color.Green.ToArgb(), Color.Blue.ToArgb()},
                     G.Nodos.Take(3).Select(Function(x) x.Col.ToArgb()).ToArray())
        Assert.Equal("0>1 1,5,2.5 ab 2|1>2 0,4,3 bc 1|2>0 2,6,1.25  1",
                     String.Join("|", G.Arcos.Take(3).Select(Function(x) $"{x.Nd1}>{x.Nd2} {x.Min},{x.Max},{x.Coste} {x.Texto} {x.Grosor}")))
        Assert.Equal({Color.Orange.ToArgb(), Color.Black.ToArgb(), Color.Purple.ToArgb()},
                     G.Arcos.Take(3).Select(Function(x) x.Col.ToArgb()).ToArray())
    End Sub

    Private Shared Function Temporal(nombre As String) As String
        Dim d = Path.Combine(Path.GetTempPath(), "calvavan-archivo-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return Path.Combine(d, nombre)
    End Function

    <Fact>
    Public Sub GuardarComo_GraphML_YAbrir_DevuelveElMismoGrafo()
        Dim f = Programa.Principal()
        Dim ruta = Temporal("g.graphml")
        Try
            f.mnuArchivoNuevo.PerformClick()
            Grafo3(f)
            G.Grafico.ColArco = Color.FromArgb(255, 10, 20, 30)
            Contesta(ruta, 1)
            f.mnuArchivoGuardar.PerformClick()
            Assert.True(File.Exists(ruta))
            Assert.Equal(ruta, G.Grafico.Fichero)

            f.mnuArchivoNuevo.PerformClick()
            Assert.Equal(0, G.TotalNodos)
            Programa.Mensajes.Clear()
            Contesta(ruta, 1)
            f.mnuArchivoAbrir.PerformClick()
            Assert.Empty(Programa.Mensajes)
            EsGrafo3()
            Assert.Equal(Color.FromArgb(255, 10, 20, 30), G.Grafico.ColArco)
            Assert.Equal(ruta, f.StatusBar.Items(8).Text)
        Finally
            Programa.Cierra()
            Directory.Delete(Path.GetDirectoryName(ruta), True)
        End Try
    End Sub

End Class
