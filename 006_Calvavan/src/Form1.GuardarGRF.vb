Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Every value is written positionally with no keys, so the code that loads the file must read
    ''' fields in exactly this order and count.
    ''' </summary>
    Private Sub GuardaFicheroGRF()
        ' el formato de fichero se basa en texto
        Dim A As Long, Version As String
        Try
            ' Output mode creates the file or overwrites an existing one; channel 1 is released in
            ' Finally.
            FileOpen(1, Grafico.Fichero, OpenMode.Output, OpenAccess.Write)
            WriteLine(1, "Calvavan - (cc) 2003..2010 - Juan Pérez Gómez")

            ' The version written is major.minor.build of the running assembly's file version,
            ' e.g. 1.4.2.
            Version = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart
            Version &= "." & System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart
            Version &= "." & System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart

            WriteLine(1, "versión: " & Version)
            WriteLine(1, Grafico.Zoom)                  ' factor de escala del grafo
            WriteLine(1, Grafico.Rejilla)               ' mostrar o no la rejilla
            WriteLine(1, Grafico.TapizX)                ' centro del grafo
            WriteLine(1, Grafico.TapizY)
            ' Each colour is stored as four separate 0-255 channels in A, R, G, B order.
            WriteLine(1, Grafico.ColorRejilla.A)        ' color rejilla
            WriteLine(1, Grafico.ColorRejilla.R)
            WriteLine(1, Grafico.ColorRejilla.G)
            WriteLine(1, Grafico.ColorRejilla.B)
            WriteLine(1, Grafico.ColorTapiz.A)          ' color tapiz
            WriteLine(1, Grafico.ColorTapiz.R)
            WriteLine(1, Grafico.ColorTapiz.G)
            WriteLine(1, Grafico.ColorTapiz.B)
            WriteLine(1, Grafico.Fuente.Name)           ' tipo fuente
            WriteLine(1, Grafico.Fuente.Size)           ' tamaño fuente
            ' The font style is written as its numeric enum value.
            WriteLine(1, Grafico.Fuente.Style)          ' estilo
            WriteLine(1, Grafico.TrazoNodo)             ' escala del trazo de los nodos
            WriteLine(1, Grafico.RadioNodo)             ' coeficiente nodo/fuente
            WriteLine(1, Grafico.ColNodo.A)             ' color de los nodos
            WriteLine(1, Grafico.ColNodo.R)
            WriteLine(1, Grafico.ColNodo.G)
            WriteLine(1, Grafico.ColNodo.B)
            WriteLine(1, Grafico.textoNodo)             ' mostrar o no el texto
            WriteLine(1, Grafico.costNodo)              ' mostrar o no el coste de los nodos
            WriteLine(1, Grafico.minArco)               ' valores a la hora de pintar los arcos
            WriteLine(1, Grafico.maxArco)
            WriteLine(1, Grafico.costArco)
            WriteLine(1, Grafico.TrazoArco)
            WriteLine(1, Grafico.BArco)
            WriteLine(1, Grafico.ColArco.A)             ' color de los arcos
            WriteLine(1, Grafico.ColArco.R)
            WriteLine(1, Grafico.ColArco.G)
            WriteLine(1, Grafico.ColArco.B)
            ' The counts precede the records so a reader knows how many node and edge blocks
            ' follow; a count of zero writes no blocks.
            WriteLine(1, TotalNodos)                    ' número total de nodos
            WriteLine(1, TotalArcos)                    '   "      "      arcos
            ' información de los nodos
            For A = 0 To TotalNodos - 1
                WriteLine(1, Nodos(A).Texto)            ' etiqueta y posición
                WriteLine(1, Nodos(A).X)                ' x, y
                WriteLine(1, Nodos(A).Y)
                WriteLine(1, Nodos(A).Valor)
                WriteLine(1, Nodos(A).Radio)            ' radio del nodo
                WriteLine(1, Nodos(A).Grosor)           ' grosor del nodo
                WriteLine(1, Nodos(A).Col.A)
                WriteLine(1, Nodos(A).Col.R)
                WriteLine(1, Nodos(A).Col.G)
                WriteLine(1, Nodos(A).Col.B)
            Next
            ' información de los arcos
            For A = 0 To TotalArcos - 1
                WriteLine(1, Arcos(A).Min)              ' valores mínimos y máximos
                WriteLine(1, Arcos(A).Max)
                WriteLine(1, Arcos(A).Coste)            ' coste del arco
                WriteLine(1, Arcos(A).Nd1)              ' nodo inicial
                WriteLine(1, Arcos(A).Nd2)              ' nodo final
                WriteLine(1, Arcos(A).B)                ' forma b ó s
                WriteLine(1, Arcos(A).Texto)            ' texto del arco
                WriteLine(1, Arcos(A).Col.A)            ' color
                WriteLine(1, Arcos(A).Col.R)
                WriteLine(1, Arcos(A).Col.G)
                WriteLine(1, Arcos(A).Col.B)
                WriteLine(1, Arcos(A).Grosor)           ' grosor
            Next
            WriteLine(1, Grafico.ImagenTapiz)           ' la imagen componente del tapiz
            WriteLine(1, Grafico.MostrarImagenTapiz)    ' mostrarla o no
            WriteLine(1, Grafico.EstiloFlechaArco)      ' compatibilidad con las flechas de las versiones antiguas. MAYOR que la 0.1.8.0 y MENOR igual que 0.1.8.1
                ' Arrow styles come after all other data, in the same edge order as the loop
                ' above, so the n-th value belongs to the n-th edge.
                For A = 0 To TotalArcos - 1
                    WriteLine(1, Arcos(A).EstiloFlechaArco)
                Next
        Catch Exc As Exception
            ' Restore the cursor before the message box.
            Me.Cursor = Cursors.Default
            MsgBox("Ha fallado la operación de guardar fichero." & vbCrLf & Exc.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
        Finally
            ' Runs on failure too, so the channel is freed even if the file is left partly
            ' written.
            FileClose(1)
        End Try
    End Sub

End Class
