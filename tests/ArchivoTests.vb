Imports System.IO
Imports System.Reflection
Imports Xunit
Imports G = Calvavan.Form1

' Menús Archivo y Ayuda, cada trabajo desde su elemento de menú en la ventana principal.
Public Class ArchivoTests

    ''' <summary>
    ''' Reaches non-public instance members by reflection: the dialog's option buttons in Importa
    ''' (combined with Public there) and the preview control's page list in the printing test.
    ''' </summary>
    Private Const Priv As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ' Grafo de prueba: A(10,20) valor 1.5 rojo, B(200,40) valor 2 verde, C(120,300) valor 0 azul;
    ' arcos A->B (min 1, max 5, coste 2.5, "ab", naranja, grosor 2), B->C (0, 4, 3, "bc", negro),
    ' C->A (2, 6, 1.25, "", púrpura).
    Private Shared Sub Grafo3(f As G)
        ' Writes the form's shared graph state directly instead of going through the editor; the
        ' counts are set first and ReDim with upper bound 2 gives exactly three slots in each
        ' array.
        G.TotalNodos = 3 : G.TotalArcos = 3
        ReDim G.Nodos(2) : ReDim G.Arcos(2)
        ' Each tuple is (label, X, Y, value, colour); these ARGB values equal Color.Red,
        ' Color.Green and Color.Blue, which is why EsGrafo3 can compare against the named colours
        ' by ToArgb.
        Dim n = {("A", 10.0F, 20.0F, 1.5F, Color.FromArgb(255, 255, 0, 0)),
                 ("B", 200.0F, 40.0F, 2.0F, Color.FromArgb(255, 0, 128, 0)),
                 ("C", 120.0F, 300.0F, 0.0F, Color.FromArgb(255, 0, 0, 255))}
        For i = 0 To 2
            G.Nodos(i).Texto = n(i).Item1 : G.Nodos(i).X = n(i).Item2 : G.Nodos(i).Y = n(i).Item3
            G.Nodos(i).Valor = n(i).Item4 : G.Nodos(i).Col = n(i).Item5
            G.Nodos(i).Radio = 15 : G.Nodos(i).Grosor = 1
        Next
        ' Each tuple is (from index, to index, Min, Max, Coste, label, colour, thickness); the
        ' colours equal Color.Orange, Color.Black and Color.Purple by ARGB.
        Dim a = {(0, 1, 1.0F, 5.0F, 2.5F, "ab", Color.FromArgb(255, 255, 165, 0), 2.0F),
                 (1, 2, 0.0F, 4.0F, 3.0F, "bc", Color.FromArgb(255, 0, 0, 0), 1.0F),
                 (2, 0, 2.0F, 6.0F, 1.25F, "", Color.FromArgb(255, 128, 0, 128), 1.0F)}
        For i = 0 To 2
            G.Arcos(i).Nd1 = a(i).Item1 : G.Arcos(i).Nd2 = a(i).Item2
            G.Arcos(i).Min = a(i).Item3 : G.Arcos(i).Max = a(i).Item4 : G.Arcos(i).Coste = a(i).Item5
            G.Arcos(i).Texto = a(i).Item6 : G.Arcos(i).Col = a(i).Item7 : G.Arcos(i).Grosor = a(i).Item8
            G.Arcos(i).EstiloFlechaArco = 1
        Next
        ' Redraws the form by member name so the picture box image matches these arrays; the
        ' image-copy test reads node A's pixels from that image right after this call.
        Programa.Llama(f, "DibujaGrafo")
    End Sub

    ' El grafo de Grafo3 tal como queda tras abrirlo de nuevo.
    Private Shared Sub EsGrafo3()
        ' The interpolated numbers below format with the current culture, so callers must run this
        ' under a culture with a dot decimal separator or "1.5" would become "1,5".
        Assert.Equal(3, G.TotalNodos) : Assert.Equal(3, G.TotalArcos)
        Assert.Equal("A B C", String.Join(" ", G.Nodos.Take(3).Select(Function(x) x.Texto)))
        Assert.Equal("10,20,1.5 200,40,2 120,300,0",
                     String.Join(" ", G.Nodos.Take(3).Select(Function(x) $"{x.X},{x.Y},{x.Valor}")))
        Assert.Equal({Color.Red.ToArgb(), Color.Green.ToArgb(), Color.Blue.ToArgb()},
                     G.Nodos.Take(3).Select(Function(x) x.Col.ToArgb()).ToArray())
        ' The third arc has an empty label, which is why its part of the expected string holds two
        ' spaces before the thickness.
        Assert.Equal("0>1 1,5,2.5 ab 2|1>2 0,4,3 bc 1|2>0 2,6,1.25  1",
                     String.Join("|", G.Arcos.Take(3).Select(Function(x) $"{x.Nd1}>{x.Nd2} {x.Min},{x.Max},{x.Coste} {x.Texto} {x.Grosor}")))
        Assert.Equal({Color.Orange.ToArgb(), Color.Black.ToArgb(), Color.Purple.ToArgb()},
                     G.Arcos.Take(3).Select(Function(x) x.Col.ToArgb()).ToArray())
    End Sub

    ''' <summary>
    ''' Each call makes a fresh directory named with a 32-digit GUID and returns a path inside it
    ''' without creating the file; callers remove the whole directory through GetDirectoryName.
    ''' </summary>
    Private Shared Function Temporal(nombre As String) As String
        Dim d = Path.Combine(Path.GetTempPath(), "calvavan-archivo-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return Path.Combine(d, nombre)
    End Function

    ' Importar datos con la opción, el modo y el separador dados ("" = tabulador).
    Private Shared Sub Importa(f As G, texto As String, opcion As String, sustituir As Boolean, Optional separador As String = "")
        ' Writes the data to a temporary file, opens the import dialog from its menu item, sets
        ' the option, mode and separator, answers the file prompt with that file and presses
        ' Import.
        Dim ruta = Temporal("i.txt")
        Try
            File.WriteAllText(ruta, texto)
            f.mnuArchivoImportarDatos.PerformClick()
            Dim c = DirectCast(Programa.Campo(f, "CajaImportar"), Calvavan.frmImportarDatos)
            Assert.True(c.Visible)
            ' The option is looked up by property name, so a misspelt name makes GetProperty
            ' return Nothing and the call fails with a NullReferenceException.
            CType(c.GetType().GetProperty(opcion, Priv Or BindingFlags.Public).GetValue(c), RadioButton).Checked = True
            ' Both mode buttons are set, so the result does not depend on what an earlier call
            ' left checked on the same dialog.
            c.opSustituir.Checked = sustituir : c.opActualizar.Checked = Not sustituir
            ' With an empty separator only the tab check box is set and the separator text box is
            ' left as it was.
            c.chkSPTab.Checked = (separador = "")
            If separador <> "" Then c.txtSP.Text = separador
            ' Queued before the click so the file prompt opened by Import receives this path.
            Programa.ContestaFichero(ruta)
            c.btnImportar.PerformClick()
        Finally
            ' Runs even when the import throws, so the temporary directory never outlives the
            ' call.
            Directory.Delete(Path.GetDirectoryName(ruta), True)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first TotalArcos entries count, rendered as "from&gt;to min,max,cost", e.g. "0&gt;1
    ''' 1,5,2.5" for Grafo3's first arc.
    ''' </summary>
    Private Shared Function Arcos() As String
        Return String.Join("|", G.Arcos.Take(CInt(G.TotalArcos)).Select(Function(x) $"{x.Nd1}>{x.Nd2} {x.Min},{x.Max},{x.Coste}"))
    End Function

    ''' <summary>
    ''' Only the first TotalNodos entries count, rendered as "label value".
    ''' </summary>
    Private Shared Function Nodos() As String
        Return String.Join("|", G.Nodos.Take(CInt(G.TotalNodos)).Select(Function(x) $"{x.Texto} {x.Valor}"))
    End Function

    <Fact>
    Public Sub Nuevo_PideConfirmacion_YDejaElGrafoVacioConLosValoresPorDefecto()
        Dim f = Programa.Principal()
        Try
            Grafo3(f)
            ' Non-default values, so the reset after New is visible in each of them.
            G.Grafico.Zoom = 2 : G.Grafico.ColNodo = Color.Red : G.Grafico.Fichero = "x.grf"
            ' This Cancel answers the first New confirmation, which must leave all three nodes in
            ' place.
            Programa.Respuestas.Enqueue(DialogResult.Cancel)
            f.mnuArchivoNuevo.PerformClick()
            Assert.Equal(3, G.TotalNodos)
            ' No answer is queued this time and the test expects the graph to be cleared, so
            ' exactly two messages exist, the second being the confirmation question.
            f.mnuArchivoNuevo.PerformClick()
            Assert.Equal(2, Programa.Mensajes.Count)
            Assert.Contains("¿Desea realmente crear un nuevo grafo?", Programa.Mensajes(1))
            Assert.Equal(0, G.TotalNodos) : Assert.Equal(0, G.TotalArcos)
            Assert.Equal(1.0F, G.Grafico.Zoom) : Assert.Equal(Color.LightSteelBlue, G.Grafico.ColNodo)
            Assert.Equal(800.0F, G.Grafico.TapizX)
            Assert.Equal("", G.Grafico.Fichero) : Assert.Equal(".graphML", G.Grafico.Extension)
            Assert.True(f.mnuEdicionGrafica.Checked)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub CrearAleatorio_DaNNodosYLaDensidadPedida()
        Dim f = Programa.Principal()
        Try
            f.mnuArchivoNuevo.PerformClick()
            f.mnuArchivoNuevoAleatorio.PerformClick()
            Dim c = DirectCast(Programa.Campo(f, "CajaNuevoAleatorio"), Calvavan.frmNuevoAleatorio)
            Assert.True(c.Visible)
            ' Densidad 100 %: cada par ordenado i <> j tiene arco; sin arcos sobre un mismo nodo.
            c.udTNodos.Value = 6 : c.udTArcos.Value = 100 : c.chkArcosMismoNodo.Checked = False
            c.btnCrear.PerformClick()
            Assert.False(c.Visible)
            Assert.Equal(6, G.TotalNodos) : Assert.Equal(30, G.TotalArcos)
            Assert.DoesNotContain(G.Arcos.Take(30), Function(a) a.Nd1 = a.Nd2)
            ' Every generated node must lie horizontally within the canvas width.
            Assert.All(G.Nodos.Take(6), Sub(n) Assert.InRange(n.X, 0, G.Grafico.TapizX))
            ' Con arcos sobre un mismo nodo, los 6 lazos también; con densidad 0, ninguno.
            Programa.Respuestas.Enqueue(DialogResult.Yes)
            f.mnuArchivoNuevoAleatorio.PerformClick()
            ' Only the loop option changes; the count 36 = 6 × 6 relies on the dialog still
            ' holding 6 nodes and 100 % density from the previous run.
            c.chkArcosMismoNodo.Checked = True
            c.btnCrear.PerformClick()
            Assert.Equal(36, G.TotalArcos)
            Programa.Respuestas.Enqueue(DialogResult.Yes)
            f.mnuArchivoNuevoAleatorio.PerformClick()
            ' Four nodes at density 0 give no arcs at all.
            c.udTNodos.Value = 4 : c.udTArcos.Value = 0
            c.btnCrear.PerformClick()
            Assert.Equal(4, G.TotalNodos) : Assert.Equal(0, G.TotalArcos)
            ' A generated graph has no file name.
            Assert.Equal("", G.Grafico.Fichero)
            ' Contestar No a la confirmación deja el grafo.
            Programa.Respuestas.Enqueue(DialogResult.No)
            f.mnuArchivoNuevoAleatorio.PerformClick()
            Assert.False(c.Visible)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub Abrir_FicherosDefectuosos_DanElMensajeDelCodigo()
        Dim f = Programa.Principal()
        Dim ruta = Temporal("mal.grf")
        Try
            f.mnuArchivoNuevo.PerformClick()
            ' Two header lines followed by a line "x" where graph data is expected, so reading the
            ' .grf must fail.
            File.WriteAllText(ruta, """Calvavan""" & vbCrLf & """versión: 1.2.7""" & vbCrLf & "x" & vbCrLf)
            ' The second argument picks the dialog filter; across these tests 1 is GraphML, 2 is
            ' .grf and 3 is all files.
            Programa.ContestaFichero(ruta, 2)
            f.mnuArchivoAbrir.PerformClick()
            Assert.StartsWith("Ha fallado la operación de abrir fichero .grf", Programa.Mensajes.Last())
            ' Un GraphML con la cabecera de Calvavan pero XML roto.
            Dim xml = Temporal("mal.graphml")
            ' The unclosed graph element and stray closing node tag make the XML not well formed,
            ' so loading it fails after the comment lines.
            File.WriteAllText(xml, "<?xml version=""1.0""?>" & vbCrLf & "<!-- a -->" & vbCrLf & "<!-- b -->" & vbCrLf &
                              "<!-- c -->" & vbCrLf & "<!-- Fecha: 1/1/2020 -->" & vbCrLf & "<!-- Version: 1.2.7  -->" & vbCrLf & "<graphml><graph></node>")
            Programa.ContestaFichero(xml, 1)
            f.mnuArchivoAbrir.PerformClick()
            Assert.StartsWith("Ha fallado la operación de abrir fichero .graphML", Programa.Mensajes.Last())
            ' This file lives in its own temporary directory, separate from the one removed in
            ' Finally.
            Directory.Delete(Path.GetDirectoryName(xml), True)
            ' Guardar sin nodos.
            G.TotalNodos = 0
            f.mnuArchivoGuardar.PerformClick()
            Assert.Equal("Debe de crear primero algún nodo", Programa.Mensajes.Last())
        Finally
            Programa.Cierra()
            Directory.Delete(Path.GetDirectoryName(ruta), True)
        End Try
    End Sub

    <Fact>
    Public Sub ImportarDatos_MatricesDeArcos_SustituirYActualizar()
        Dim f = Programa.Principal()
        Try
            f.mnuArchivoNuevo.PerformClick()
            Grafo3(f)
            ' Sustituir con una matriz de mínimos separada por tabuladores: A->B 4, B->C 7.5, C->A 2.
            Importa(f, "#" & vbTab & "4" & vbTab & "#" & vbCrLf & "#" & vbTab & "#" & vbTab & "7.5" & vbCrLf &
                       "2" & vbTab & "#" & vbTab & "#" & vbCrLf, "opMatrizMinimo", True)
            Assert.Contains("Con la opción Sustituir activada", Programa.Mensajes.Last())
            ' Replacing gives nodes labelled by index with value 0, and each arc gets only its
            ' minimum, with maximum and cost 0.
            Assert.Equal("0 0|1 0|2 0", Nodos())
            Assert.Equal("0>1 4,0,0|1>2 7.5,0,0|2>0 2,0,0", Arcos())
            ' Actualizar con matrices de coste y de máximo separadas por comas: guardan el mínimo.
            Importa(f, "#,3,#" & vbCrLf & "#,#,1" & vbCrLf & "5,#,#" & vbCrLf, "opMatrizCoste", False, ",")
            Assert.Contains("Con la opción Actualizar activada", Programa.Mensajes.Last())
            Importa(f, "#,9,#" & vbCrLf & "#,#,8" & vbCrLf & "7,#,#" & vbCrLf, "opMatrizMaximo", False, ",")
            ' The last import adds maxima 9, 8 and 7, leaving all three fields filled across the
            ' three imports.
            Assert.Equal("0>1 4,9,3|1>2 7.5,8,1|2>0 2,7,5", Arcos())
            ' After a successful import the dialog is hidden.
            Assert.False(DirectCast(Programa.Campo(f, "CajaImportar"), Calvavan.frmImportarDatos).Visible)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub ImportarDatos_ListasDeNodosDeUnaDosYTresColumnas()
        Dim f = Programa.Principal()
        Try
            f.mnuArchivoNuevo.PerformClick()
            Grafo3(f)
            ' Labels and values of the three existing nodes change while the three arcs are kept.
            Importa(f, "X" & vbTab & "1.5" & vbCrLf & "Y" & vbTab & "2" & vbCrLf & "Z" & vbTab & "3" & vbCrLf, "opMatrizEtiquetaValor", False)
            Assert.Equal("X 1.5|Y 2|Z 3", Nodos())
            Assert.Equal(3, G.TotalArcos)
            Importa(f, "4" & vbCrLf & "5" & vbCrLf & "6" & vbCrLf, "opMatrizValor", False)
            ' A value-only list leaves the labels as node indices, as this expected string shows.
            Assert.Equal("0 4|1 5|2 6", Nodos())
            ' Only two rows, so the expected result has two nodes with value 0 and only A->B
            ' remains, since the other two arcs touch node index 2.
            Importa(f, "M" & vbCrLf & "N" & vbCrLf, "opMatrizEtiqueta", False)
            Assert.Equal("M 0|N 0", Nodos())
            Assert.Equal("0>1 1,5,2.5", Arcos())
            ' Replacing with label and X, Y coordinates, comma-separated, leaves two positioned
            ' nodes and no arcs.
            Importa(f, "P,100,50" & vbCrLf & "Q,300,200" & vbCrLf, "opMatrizEtiquetaCoordXY", True, ",")
            Assert.Equal("P 0|Q 0", Nodos())
            Assert.Equal("100,50 300,200", $"{G.Nodos(0).X},{G.Nodos(0).Y} {G.Nodos(1).X},{G.Nodos(1).Y}")
            Assert.Equal(0, G.TotalArcos)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub ImportarDatos_FicherosQueNoEncajan_DanElMensajeDelCodigo()
        Dim f = Programa.Principal()
        Try
            f.mnuArchivoNuevo.PerformClick()
            ' Cleared so the count of five below holds only the import failures.
            Programa.Mensajes.Clear()
            ' Filas de distinta longitud: la primera da 3 columnas para 2 filas.
            Importa(f, "1" & vbTab & "2" & vbTab & "3" & vbCrLf & "4" & vbTab & "5" & vbCrLf, "opMatrizCoste", True)
            Assert.EndsWith("La matriz debe ser cuadrada.", Programa.Mensajes.Last())
            ' One row of two columns is not square either.
            Importa(f, "1" & vbTab & "2" & vbCrLf, "opMatrizCoste", True)
            Assert.EndsWith("La matriz debe ser cuadrada.", Programa.Mensajes.Last())
            ' Label and one number where label, X and Y are expected.
            Importa(f, "A" & vbTab & "1" & vbCrLf, "opMatrizEtiquetaCoordXY", True)
            Assert.EndsWith("Número de columnas incorrecto.", Programa.Mensajes.Last())
            Importa(f, "", "opMatrizEtiqueta", True)
            Assert.EndsWith("Este fichero no contiene datos.", Programa.Mensajes.Last())
            ' Lines here end in a bare LF rather than CR LF.
            Importa(f, "1" & vbLf & "2" & vbLf, "opMatrizValor", True)
            Assert.EndsWith("Número de filas insuficiente.", Programa.Mensajes.Last())
            Assert.Equal(5, Programa.Mensajes.Count)
            Assert.All(Programa.Mensajes, Sub(m) Assert.StartsWith("Ha fallado el proceso de importar datos.", m))
            ' None of the failed imports may create nodes.
            Assert.Equal(0, G.TotalNodos)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub ExportarDatos_CadaMatrizEnSuFichero_QueImportarLee()
        Dim f = Programa.Principal()
        Dim ruta = Temporal("e.txt")
        Try
            f.mnuArchivoNuevo.PerformClick()
            f.mnuArchivoExportarDatos.PerformClick()
            ' An empty graph is refused before the export dialog opens.
            Assert.StartsWith("No existen datos del grafo para exportar.", Programa.Mensajes.Last())
            Grafo3(f)
            f.mnuArchivoExportarDatos.PerformClick()
            Dim c = DirectCast(Programa.Campo(f, "CajaExportar"), Calvavan.frmExportarDatos)
            Assert.True(c.Visible)
            c.chkInfoCalvavan.Checked = True
            Programa.ContestaFichero(ruta, 1)
            c.btnExportar.PerformClick()
            ' Strips ".txt" (four characters); each matrix is written to the base name plus its
            ' own suffix.
            Dim base = ruta.Substring(0, ruta.Length - 4)
            Dim t = vbTab, nl = vbCrLf
            ' Minimum matrix: A->B 1, B->C 0, C->A 2, with "#" where no arc exists; a zero minimum
            ' is written as 0, not as "#".
            Assert.Equal("#" & t & "1" & t & "#" & nl & "#" & t & "#" & t & "0" & nl & "2" & t & "#" & t & "#" & nl, File.ReadAllText(base & "_amin.txt"))
            ' Every existing arc appears as 1 in this matrix, whatever its values.
            Assert.Equal("#" & t & "1" & t & "#" & nl & "#" & t & "#" & t & "1" & nl & "1" & t & "#" & t & "#" & nl, File.ReadAllText(base & "_abin.txt"))
            Assert.Equal("A" & nl & "B" & nl & "C" & nl, File.ReadAllText(base & "_netq.txt"))
            Assert.Equal("1.5" & nl & "2" & nl & "0" & nl, File.ReadAllText(base & "_nval.txt"))
            Assert.Equal("A" & t & "1.5" & nl & "B" & t & "2" & nl & "C" & t & "0" & nl, File.ReadAllText(base & "_nmat.txt"))
            Assert.Equal("A" & t & "10" & t & "20" & nl & "B" & t & "200" & t & "40" & nl & "C" & t & "120" & t & "300" & nl, File.ReadAllText(base & "_nxy.txt"))
            ' Written because the information check box was set above.
            Assert.Equal("nodos =" & t & "3" & nl & "arcos =" & t & "3" & nl, File.ReadAllText(base & "_ginf.txt"))
            ' Importar datos lee de vuelta la matriz de costes y la de máximos.
            Importa(f, File.ReadAllText(base & "_acst.txt"), "opMatrizCoste", True)
            Importa(f, File.ReadAllText(base & "_amax.txt"), "opMatrizMaximo", False)
            Assert.Equal("0>1 0,5,2.5|1>2 0,4,3|2>0 0,6,1.25", Arcos())
        Finally
            Programa.Cierra()
            Directory.Delete(Path.GetDirectoryName(ruta), True)
        End Try
    End Sub

    <Fact>
    Public Sub CopiarImagen_MenuYBoton_EntreganLaImagenDelGrafoAlPortapapeles()
        ' El portapapeles X11 de Mono 6.8 no guarda imágenes (GetImage da Nothing incluso con
        ' Clipboard.SetImage): aquí se prueba que ambos llaman sin error con la imagen del grafo.
        Dim f = Programa.Principal()
        Try
            f.mnuArchivoNuevo.PerformClick()
            Grafo3(f)
            ' El nodo A (rojo, radio 15) está en (10, 20) de la imagen que se copia.
            Dim img = CType(f.PictureBox1.Image, Bitmap)
            ' Node A, radius 15 centred at (10, 20), spans x from -5 to 25 and y from 5 to 35; the
            ' scan covers x 0 to 24 and y 5 to 34 and needs one pure red pixel.
            Assert.Contains(Color.Red.ToArgb(), From x In Enumerable.Range(0, 25) From y In Enumerable.Range(5, 30) Select img.GetPixel(x, y).ToArgb())
            f.mnuArchivoCopiarImg.PerformClick()
            f.btnCopiaImagen.PerformClick()
            ' Only failure messages are checked, because the clipboard cannot be read back.
            Assert.Empty(Programa.Mensajes.Where(Function(m) m.StartsWith("Ha fallado")))
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub ExportarImagen_EnCadaFormato()
        Dim f = Programa.Principal()
        ' Temporal is called only for its new directory; the "x" file is never written.
        Dim dir = Path.GetDirectoryName(Temporal("x"))
        Try
            f.mnuArchivoNuevo.PerformClick()
            Grafo3(f)
            ' The order matches the filter index passed below as i + 1: gif 1, bmp 2, tif 3, png
            ' 4, and svg 5.
            Dim formatos = {("g.gif", Imaging.ImageFormat.Gif), ("g.bmp", Imaging.ImageFormat.Bmp),
                            ("g.tif", Imaging.ImageFormat.Tiff), ("g.png", Imaging.ImageFormat.Png)}
            For i = 0 To 3
                ' Cada imagen en una carpeta vacía: el diálogo de Mono, al cerrarse mientras hace
                ' miniaturas de las imágenes de la carpeta, tira el proceso.
                Dim ruta = Path.Combine(Directory.CreateDirectory(Path.Combine(dir, CStr(i))).FullName, formatos(i).Item1)
                Programa.ContestaFichero(ruta, i + 1)
                f.mnuArchivoExportarImg.PerformClick()
                ' Using releases the file that Image.FromFile keeps open, so the directory can be
                ' deleted in Finally.
                Using img = Image.FromFile(ruta)
                    ' Formats are compared by Guid, since ImageFormat identity rests on it.
                    Assert.Equal(formatos(i).Item2.Guid, img.RawFormat.Guid)
                    Assert.Equal(f.PictureBox1.Image.Size, img.Size)
                End Using
            Next
            Dim svg = Path.Combine(Directory.CreateDirectory(Path.Combine(dir, "4")).FullName, "g.svg")
            Programa.ContestaFichero(svg, 5)
            f.mnuArchivoExportarImg.PerformClick()
            Assert.Empty(Programa.Mensajes.Where(Function(m) m.StartsWith("Ha fallado")))
            Dim x = Xml.Linq.XDocument.Load(svg), ns As Xml.Linq.XNamespace = "http://www.w3.org/2000/svg"
            ' One ellipse per node.
            Assert.Equal(3, x.Descendants(ns + "ellipse").Count())
            ' Keeps only the text elements starting with A, B, C or a digit, so the first six come
            ' as label then value for each node in order.
            Assert.Equal({"A", "1.5", "B", "2", "C", "0"}, x.Descendants(ns + "text").Select(Function(t) t.Value).Where(Function(t) "ABC".Contains(t.Substring(0, 1)) OrElse Char.IsDigit(t(0))).Take(6).ToArray())
            ' The first ellipse is node A, drawn red.
            Assert.Contains("rgb(255,0,0)", x.Descendants(ns + "ellipse").First().Attribute("style").Value)
            ' An HTML page is written next to the SVG, embedding it by its full path.
            Assert.Contains("<EMBED SRC=""" & svg, File.ReadAllText(svg & ".htm"))
        Finally
            Programa.Cierra()
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub Imprimir_LaVistaPreviaMuestraElGrafo()
        ' La impresora es la PDF de CUPS que instala .ci/run (un dispositivo: aquí el resultado es la
        ' vista previa, cuya página debe llevar el nodo A rojo del grafo).
        Dim f = Programa.Principal()
        Dim paginas As Printing.PreviewPageInfo() = Nothing, hoja As Bitmap = Nothing
        Try
            f.mnuArchivoNuevo.PerformClick()
            Grafo3(f)
            Programa.Mensajes.Clear()
            ' Both setup dialogs must close without any error message.
            f.mnuArchivoConfigurarImp.PerformClick()
            f.mnuArchivoConfigurarPag.PerformClick()
            Assert.Empty(Programa.Mensajes)
            Assert.True(f.PrintDocument1.PrinterSettings.IsValid)
            ' Every dialog other than the preview is accepted with OK; the preview is closed once
            ' its pages can be read.
            Programa.AlDialogo =
                Sub(d As Form)
                    Dim vista = TryCast(d, PrintPreviewDialog)
                    If vista Is Nothing Then d.DialogResult = DialogResult.OK : Return
                    ' The pages rendered by the preview are held in a non-public field of the
                    ' preview control, read here by reflection.
                    paginas = CType(GetType(PrintPreviewControl).GetField("page_infos", Priv).GetValue(vista.PrintPreviewControl), Printing.PreviewPageInfo())
                    If paginas Is Nothing Then Return
                    ' La página se copia antes de cerrar: al cerrarse la vista previa se libera.
                    If paginas.Length > 0 Then hoja = New Bitmap(paginas(0).Image)
                    vista.Close()
                End Sub
            f.mnuArchivoImprimir.PerformClick()
            Assert.Empty(Programa.Mensajes)
            ' The three-node graph fits on one page.
            Assert.Single(paginas)
            ' Scans the whole page for one exact red pixel from node A.
            Dim rojo = Enumerable.Range(0, hoja.Width).Any(Function(x) Enumerable.Range(0, hoja.Height).Any(Function(y) hoja.GetPixel(x, y).ToArgb() = Color.Red.ToArgb()))
            Assert.True(rojo)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub Salir_ConCancelarSigueElPrograma()
        ' Aceptar ejecuta End, que termina el proceso (también el de las pruebas): solo se prueba
        ' aquí la rama de Cancelar.
        Dim f = Programa.Principal()
        Try
            ' Cancel answers the exit confirmation.
            Programa.Respuestas.Enqueue(DialogResult.Cancel)
            f.mnuArchivoSalir.PerformClick()
            Assert.Equal("¿Desea realmente finalizar el programa?", Programa.Mensajes.Last())
            Assert.True(f.Visible)
        Finally
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub AcercaDe_MuestraVersionComentariosYCopyright()
        Dim f = Programa.Principal()
        Dim v As Calvavan.frmAcercade = Nothing
        ' The file's previous existence is recorded so Finally removes it only when this test was
        ' the one that created it.
        Dim version = Path.Combine(Application.StartupPath, "version.txt")
        Dim habia = File.Exists(version)
        Try
            f.mnuAcercade.PerformClick()
            ' Exactly one About form must be open.
            v = Application.OpenForms.OfType(Of Calvavan.frmAcercade)().Single()
            Assert.Equal("Acerca de Calvavan", v.Text)
            Assert.Equal("versión: 1.2.7", v.lblVersion.Text)
            Assert.StartsWith("Calvavan es un editor de grafos", v.lblDescripcion.Text)
            Assert.Equal("Copyright © Calvavan", v.lblCopyR.Text)
            ' "comprobar versión": la dirección fija no se alcanza desde aquí; el código lo calla.
            Programa.Mensajes.Clear()
            v.btnCompruebaVersion.PerformClick()
            Assert.Empty(Programa.Mensajes)
            ' The cursor must be back to Default after the check.
            Assert.Equal(Cursors.Default, v.Cursor)
        Finally
            ' The null-conditional call covers a failure before the form was found.
            v?.Close()
            If Not habia Then File.Delete(version)
            Programa.Cierra()
        End Try
    End Sub

    <Fact>
    Public Sub GuardarComo_GraphML_YAbrir_DevuelveElMismoGrafo()
        Dim f = Programa.Principal()
        Dim ruta = Temporal("g.graphml")
        ' Kept to check that opening through the file dialog leaves the working directory
        ' unchanged.
        Dim actual = Environment.CurrentDirectory
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Try
            f.mnuArchivoNuevo.PerformClick()
            Grafo3(f)
            G.Grafico.ColArco = Color.FromArgb(255, 10, 20, 30)
            ' Characters that XML must escape, to check they survive saving and reopening.
            G.Nodos(0).Texto = "A&B" : G.Arcos(0).Texto = "a<b"
            ' Con coma decimal en la cultura, el fichero lleva punto y se lee igual.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
            Programa.ContestaFichero(ruta, 1)
            ' New cleared the file name, so Save asks for a path and gets the GraphML one queued
            ' above.
            f.mnuArchivoGuardar.PerformClick()
            ' Under es-ES the value 1.5 would print as "1,5", yet the file holds a dot.
            Assert.Contains("<data key=""nV"">1.5</data>", File.ReadAllText(ruta))
            ' After saving, the graph remembers the path it was written to.
            Assert.Equal(ruta, G.Grafico.Fichero)

            f.mnuArchivoNuevo.PerformClick()
            Assert.Equal(0, G.TotalNodos)
            Programa.Mensajes.Clear()
            Programa.ContestaFichero(ruta, 1)
            f.mnuArchivoAbrir.PerformClick()
            ' Restored before the assertions because EsGrafo3 formats its numbers with the current
            ' culture.
            Threading.Thread.CurrentThread.CurrentCulture = cultura
            Assert.Empty(Programa.Mensajes)
            Assert.Equal({"A&B", "a<b"}, {G.Nodos(0).Texto, G.Arcos(0).Texto})
            ' Original labels are put back so EsGrafo3's expected strings apply.
            G.Nodos(0).Texto = "A" : G.Arcos(0).Texto = "ab"
            EsGrafo3()
            Assert.Equal(Color.FromArgb(255, 10, 20, 30), G.Grafico.ColArco)
            ' Status bar item 8 shows the open file's path.
            Assert.Equal(ruta, f.StatusBar.Items(8).Text)
            ' Con el filtro "Todos los archivos" se lee también como GraphML.
            f.mnuArchivoNuevo.PerformClick()
            Programa.Mensajes.Clear()
            ' Filter 3 is "all files", and the file must still be read as GraphML.
            Programa.ContestaFichero(ruta, 3)
            f.mnuArchivoAbrir.PerformClick()
            Assert.Empty(Programa.Mensajes)
            Assert.Equal("A&B", G.Nodos(0).Texto)
            Assert.Equal(actual, Environment.CurrentDirectory)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
            Programa.Cierra()
            Directory.Delete(Path.GetDirectoryName(ruta), True)
        End Try
    End Sub

    <Fact>
    Public Sub Guardar_Grf_YAbrirConSuFiltro_DevuelveElMismoGrafo()
        Dim f = Programa.Principal()
        Dim ruta = Temporal("g.grf")
        Try
            f.mnuArchivoNuevo.PerformClick()
            Grafo3(f)
            G.Grafico.ColArco = Color.FromArgb(255, 10, 20, 30)
            ' With a file name and extension already set, Save is expected to write there
            ' directly; no file answer is queued.
            G.Grafico.Fichero = ruta : G.Grafico.Extension = ".grf"
            f.mnuArchivoGuardar.PerformClick()
            ' A .grf file starts with the quoted program name line.
            Assert.StartsWith("""Calvavan", File.ReadAllText(ruta))

            f.mnuArchivoNuevo.PerformClick()
            Programa.Mensajes.Clear()
            ' Filter 2 is the .grf filter.
            Programa.ContestaFichero(ruta, 2)
            f.mnuArchivoAbrir.PerformClick()
            Assert.Empty(Programa.Mensajes)
            EsGrafo3()
            Assert.Equal(Color.FromArgb(255, 10, 20, 30), G.Grafico.ColArco)
            Assert.Equal(".grf", G.Grafico.Extension)
        Finally
            Programa.Cierra()
            Directory.Delete(Path.GetDirectoryName(ruta), True)
        End Try
    End Sub

End Class
