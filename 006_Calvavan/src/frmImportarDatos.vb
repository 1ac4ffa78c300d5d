''' <summary>
''' Dialog that reads a delimited text file into MatrizGenerica and then rebuilds or updates
''' Form1.Nodos and Form1.Arcos. With ControlBox off, Cancelar is the only way out, and it hides the
''' form rather than closing it, so the chosen options are still there on the next import.
''' </summary>
Public Class frmImportarDatos
    ' frmImportarDatos
    ' Herramienta de Calvavan 1.3 - 05 Sept 2017
    ' Form para llamar al formulario para importar datos
    ' Depende: Módulo Inicio y Form Principal

    ' eventos:
    Public Event ActualizaGrafo(ByVal valor As Boolean)

    ' definición del nombre de las matrices globales:
    Dim MatrizGenerica(,) As String = New String(-1, -1) {}
    ' al terminar de leer el fichero, en esta matriz tenemos el contenido del fichero, sin los separadores(\t / ,/ ;)
    ' segun el formato elegido, podemos sacar las siguientes matrices u otras:
    Dim MatrizBinario(,) As String = New String(-1, -1) {}
    Dim MatrizMinimo(,) As String = New String(-1, -1) {}
    Dim MatrizMaximo(,) As String = New String(-1, -1) {}
    Dim MatrizCoste(,) As String = New String(-1, -1) {}
    Dim MatrizNodosEtiqueta() As String
    Dim MatrizNodosValor() As String
    ' resto de opciones con nodos

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' ActualizaGrafo is raised here and after a successful import, never from the Catch path.
        RaiseEvent ActualizaGrafo(True)
        Me.Visible = False
    End Sub

    Private Sub btnImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportar.Click
        Dim RutaFXImport As String

        ' observar el separador de campo elegido por el usuario
        Dim SfCampo As String
        If (chkSPTab.Checked = False) Then
            'quitar espacios en txtSP:
            If (txtSP.Text.Length < 1) Then
                ' An empty separator box becomes a single space. Parsing compares one character at
                ' a time, so SfCampo must be exactly one character; MaxLength 1 keeps it so.
                txtSP.Text = " "
            End If
            SfCampo = txtSP.Text
        Else
            ' While the tab box is checked, whatever is typed in txtSP is ignored.
            SfCampo = vbTab
        End If

        ' preguntas di-suasorias
        Dim r As MsgBoxResult
        ' preguntamos antes de eliminar algo
        If Form1.TotalNodos > 0 And opSustituir.Checked = True Then
            ' Both warnings appear only when the graph already has nodes. Cancelling here or in
            ' the file dialog returns before anything is disabled or changed.
            r = MsgBox("Con la opción Sustituir activada, si abre un fichero para importar," & vbNewLine & _
                      "perderá los datos actuales del grafo." & vbNewLine & vbNewLine & _
                      "¿Desea realmente proseguir e importar los datos del fichero?", _
                      MsgBoxStyle.OkCancel, "Calvavan")
            If (r = MsgBoxResult.Cancel) Then
                Exit Sub
            End If
        End If
        If Form1.TotalNodos > 0 And opActualizar.Checked = True Then
            r = MsgBox("Con la opción Actualizar activada, si abre un fichero para importar," & vbNewLine & _
                      "se actualizarán los datos y dimensiones actuales del grafo." & vbNewLine & vbNewLine & _
                      "¿Desea realmente proseguir e importar los datos del fichero?", _
                      MsgBoxStyle.OkCancel, "Calvavan")
            If (r = MsgBoxResult.Cancel) Then
                Exit Sub
            End If
        End If

        ' seleccionar fichero para importar
        Dim fimp As New OpenFileDialog
        fimp.Title = "Importar Datos del Grafo"
        fimp.AddExtension = True
        fimp.DefaultExt = ".txt"
        fimp.Filter = "Documento de texto (*.txt)|*.txt|Fichero delimitado por comas (*.csv)|*.csv|Todos los archivos (*.*)|*.*"
        fimp.FilterIndex = 1
        fimp.RestoreDirectory = True
        If fimp.ShowDialog() = DialogResult.OK Then
            RutaFXImport = fimp.FileName
        Else
            Exit Sub
        End If

        Form1.pgbstatus.Visible = True 'barra de estado

        Me.Cursor = Cursors.WaitCursor

        btnImportar.Enabled = False
        btnCancelar.Enabled = False
        gbOpciones.Enabled = False

        ' definimos una propiedad extendida para la barra de estado
        Dim num As Integer = 5 '5 pasos

        ' inicializar la barra
        Form1.pgbstatus.Value = CInt(0 / num) '1 pasos

        Try
            ' leer fichero
            Dim FichEntero As String = ""
            LeeFicheroTexto(RutaFXImport, FichEntero)

            ' num = 5 splits the bar into steps of 20: 0, 20, 40, 60, 80, 100.
            Form1.pgbstatus.Value = CInt(100 / num) '2 pasos

            ' A file of zero or one character is rejected before any counting.
            If FichEntero.Length <= 1 = True Then
                Err.Description = "Error de formato en el fichero seleccionado." & vbNewLine & _
                                "Este fichero no contiene datos."
                ' Err.Raise keeps the Description set just before it, so that text reaches the
                ' Catch as qex.Message.
                Err.Raise(1)
            End If

            Dim c As String = ""
            Dim nc As Long = 0
            Dim nf As Long = 0
            Dim i As Long

            ' primero necesitamos averiguar el numero de filas y columnas que tiene el fichero;
            ' mientras esto se pueda hacer.... todos los fichero van a tener el mismo rango
            For i = 0 To FichEntero.Length - 1
                c = FichEntero.Substring(CInt(i), 1) ' devuelve el caracter entre las posiciones i e i+1
                ' Columns are counted only on the first line (nf = 0); rows are the number of CR
                ' characters. The last row therefore needs its own CR, and a file with LF-only
                ' line ends gives nf = 0. Example: "1\t2\t3\r\n4\t5\t6\r\n" gives 2 separators + 1
                ' CR = nc 3, and nf 2.
                If (c = SfCampo Or Asc(c) = 13) And nf = 0 Then
                    nc = nc + 1
                    If (i > 0) Then
                        'si es tabulador y salto de linea (caso de [\t\n])
                        If (FichEntero.Substring(CInt(i - 1), 1) = SfCampo And Asc(c) = 13) Then
                            ' A separator right before CR is not a column: "1\t2\t3\t\r\n" counts
                            ' 3 tabs + 1 CR = 4, less 1 = 3.
                            nc = nc - 1
                        End If
                        'si es caracter final de linea y salto de linea (caso de [;\n])
                        If (FichEntero.Substring(CInt(i - 1), 1) = txtFL.Text And txtFL.Text <> "" And Asc(c) = 13) Then
                            ' The same applies to the end-of-line character typed in txtFL, as in
                            ' "1;2;3;\r\n".
                            nc = nc - 1
                        End If
                    End If
                End If
                If Asc(c) = 13 Then nf = nf + 1
            Next
            'caso de que el fichero acabe con tabulador o punto y coma y salto de linea:
            If (c = SfCampo And txtFL.Text = SfCampo) Then nc = nc - 1

            Form1.pgbstatus.Value = CInt(200 / num) '3 pasos

            If (nf <= 0) Then
                Err.Description = "Error de formato en el fichero seleccionado." & vbNewLine & _
                                "Número de filas insuficiente."
                Err.Raise(1)
            End If
            If (nc <= 0) Then
                Err.Description = "Error de formato en el fichero seleccionado." & vbNewLine & _
                                "Número de columnas insuficiente."
                Err.Raise(1)
            End If
            ' Arc formats need a square matrix, since row and column indexes are both node
            ' numbers.
            If (opMatrizBinaria.Checked Or opMatrizMinimo.Checked Or opMatrizMaximo.Checked Or opMatrizCoste.Checked) _
                                            AndAlso (nc <> nf) Then
                Err.Description = "Error de formato en el fichero seleccionado." & vbNewLine & _
                "La matriz debe ser cuadrada."
                Err.Raise(1)
            End If
            If (opMatrizEtiqueta.Checked Or opMatrizValor.Checked) AndAlso (nc <> 1) Then
                Err.Description = "Error de formato en el fichero seleccionado." & vbNewLine & _
                "Número de columnas incorrecto."
                Err.Raise(1)
            End If
            If (opMatrizEtiquetaValor.Checked) AndAlso (nc <> 2) Then
                Err.Description = "Error de formato en el fichero seleccionado." & vbNewLine & _
                "Número de columnas incorrecto."
                Err.Raise(1)
            End If
            If (opMatrizEtiquetaCoordXY.Checked) AndAlso (nc <> 3) Then
                Err.Description = "Error de formato en el fichero seleccionado." & vbNewLine & _
                "Número de columnas incorrecto."
                Err.Raise(1) ' provocamos error
            End If
            ' For the square arc formats, this cap also limits the graph to 200 nodes.
            If (nc > 200) Then
                Err.Description = "Error de formato en el fichero seleccionado." & vbNewLine & _
                "Número de columnas demasiado grande."
                Err.Raise(1)
            End If
            Form1.pgbstatus.Value = CInt(300 / num) '4 pasos

            ' redefinimos las matrices (nf-1 y nc-1 porque empiezan en cero)
            ReDim MatrizGenerica(nf - 1, nc - 1)
            ' leemos el fichero de nuevo y lo almacenamos en MatrizGenerica():
            Dim ClNumero As String = ""
            Dim cf As Long = 0
            Dim cc As Long = 0
            For i = 0 To FichEntero.Length - 1
                c = FichEntero.Substring(CInt(i), 1) ' devuelve el caracter entre las posiciones i e i+1
                ' quitamos tabulador, retornos, puntos y comas, saltos de linea
                ' y guardamos los números entre separadores;
                If (c <> SfCampo And Asc(c) <> 13 And Asc(c) <> 13 And Asc(c) <> 10) Then
                    ' sustituimos la coma decimal (',') por un punto ('.') si fuera necesario:
                    If (c = ",") Then
                        ' Val only reads '.' as the decimal point, so "3,5" would give 3 without
                        ' this swap. The swap never applies when the separator itself is ",",
                        ' because that character is consumed as a separator.
                        c = "."
                    End If
                    ClNumero = CStr(ClNumero) & CStr(c)
                End If

                ' si llegamos a un separtador, 
                If c = SfCampo Or (Asc(c) = 13 And cc = nc - 1) Then
                    ' A cell is stored at each separator, or at the CR of the last column. This
                    ' lets a trailing separator work: the tab after "3" already stores column 2
                    ' and wraps cc to 0, so the CR stores nothing.
                    MatrizGenerica(cf, cc) = CStr(ClNumero)
                    cc = cc + 1
                    If cc > (nc - 1) Then cc = 0
                    ClNumero = ""
                End If

                ' si llegamos a un retorno = cambio de fila:
                If Asc(c) = 13 Then
                    ' The CR does not reset cc; only the wrap does. Each row must therefore hold
                    ' exactly nc fields for its cells to land in the right row. A separator after
                    ' the last CR writes to row nf, which is out of range and ends in the Catch.
                    cf = cf + 1
                    ClNumero = ""
                End If

            Next
            Form1.pgbstatus.Value = CInt(400 / num) '5 pasos

            ' creamos nodos segun el fichero:
            If opSustituir.Checked = True Or (Form1.TotalNodos = 0 And opActualizar.Checked = True) Then
                ' This block runs for Sustituir, or for Actualizar on an empty graph. Both build
                ' the graph from scratch.
                If (opMatrizValor.Checked = True Or opMatrizEtiqueta.Checked = True _
                    Or opMatrizEtiquetaValor.Checked = True Or opMatrizEtiquetaCoordXY.Checked = True) Then
                    ' definimos los nodos del fichero: reseteamos todo;
                    Form1.TotalNodos = nf
                    Form1.TotalArcos = 0 '(=nf*nf)
                    ReDim Form1.Nodos(Form1.TotalNodos - 1)
                    ' Arcos keeps one slot while TotalArcos is 0. The count lives in TotalArcos,
                    ' not in the array length.
                    ReDim Form1.Arcos(0) ' redimensionamos el vector arco a 0;

                    For cf = 0 To nf - 1
                        ' Nodes get random positions inside the tapiz. The XY format overwrites
                        ' them below.
                        Form1.Nodos(cf).X = CSng(Rnd() * Form1.Grafico.TapizX)
                        Form1.Nodos(cf).Y = CSng(Rnd() * Form1.Grafico.TapizY)
                        Form1.Nodos(cf).Col = Form1.Grafico.ColNodo
                        Form1.Nodos(cf).Radio = Form1.Grafico.RadioNodo
                        Form1.Nodos(cf).Grosor = Form1.Grafico.TrazoNodo
                        If (opMatrizValor.Checked = True) Then
                            Form1.Nodos(cf).Valor = CSng(Val(MatrizGenerica(cf, 0)))
                            ' With values only, the node index doubles as its label.
                            Form1.Nodos(cf).Texto = CStr(cf)
                        End If
                        If (opMatrizEtiqueta.Checked = True) Then
                            Form1.Nodos(cf).Valor = 0
                            Form1.Nodos(cf).Texto = MatrizGenerica(cf, 0)
                        End If
                        If (opMatrizEtiquetaValor.Checked = True) Then
                            Form1.Nodos(cf).Texto = MatrizGenerica(cf, 0)
                            Form1.Nodos(cf).Valor = CSng(Val(MatrizGenerica(cf, 1)))
                        End If
                        If (opMatrizEtiquetaCoordXY.Checked = True) Then
                            Form1.Nodos(cf).Texto = MatrizGenerica(cf, 0)
                            Form1.Nodos(cf).X = CSng(Val(MatrizGenerica(cf, 1)))
                            Form1.Nodos(cf).Y = CSng(Val(MatrizGenerica(cf, 2)))
                        End If
                    Next cf
                Else
                    ' cuando el fichero no es de nodos podemos utilizar tambien opSustituir
                    ' entonces primero creamos los nodos
                    ' definimos los nodos del fichero: reseteamos todo;
                    Form1.TotalNodos = nf
                    Form1.TotalArcos = 0
                    ReDim Form1.Nodos(Form1.TotalNodos - 1)
                    ReDim Form1.Arcos(0) ' redimensionamos el vector arco a 0;
                    For cf = 0 To nf - 1
                        Form1.Nodos(cf).X = CSng(Rnd() * Form1.Grafico.TapizX)
                        Form1.Nodos(cf).Y = CSng(Rnd() * Form1.Grafico.TapizY)
                        Form1.Nodos(cf).Col = Form1.Grafico.ColNodo
                        Form1.Nodos(cf).Radio = Form1.Grafico.RadioNodo
                        Form1.Nodos(cf).Grosor = Form1.Grafico.TrazoNodo
                        Form1.Nodos(cf).Valor = 0
                        Form1.Nodos(cf).Texto = CStr(cf)
                    Next cf
                    ' descubrimos el número total de arcos
                    ' y creamos los arcos en una segunda pasada por los datos:
                    For cf = 0 To nf - 1
                        For cc = 0 To nc - 1
                            ' A cell is absent only if it matches the txtNV text exactly. An empty
                            ' cell still creates an arc, with Val("") = 0, and a diagonal cell
                            ' creates an arc from a node to itself.
                            If MatrizGenerica(cf, cc) <> txtNV.Text Then
                                Form1.TotalArcos = Form1.TotalArcos + 1
                                i = Form1.TotalArcos - 1
                                ReDim Preserve Form1.Arcos(Form1.TotalArcos - 1) ' redefinimos el vector arco;
                                Form1.Arcos(i).Texto = CStr(i)
                                Form1.Arcos(i).Col = Form1.Grafico.ColArco
                                Form1.Arcos(i).Grosor = Form1.Grafico.TrazoNodo
                                Form1.Arcos(i).EstiloFlechaArco = Form1.Grafico.EstiloFlechaArco
                                ' The row is the origin node and the column is the destination.
                                Form1.Arcos(i).Nd1 = cf
                                Form1.Arcos(i).Nd2 = cc
                                ' In binary mode the cell content is ignored; Min, Max and Coste
                                ' are all 0.
                                If opMatrizBinaria.Checked = True Then
                                    Form1.Arcos(i).Min = CSng(0)
                                    Form1.Arcos(i).Max = CSng(0)
                                    Form1.Arcos(i).Coste = CSng(0)
                                End If
                                If opMatrizMinimo.Checked = True Then
                                    Form1.Arcos(i).Min = CSng(Val(MatrizGenerica(cf, cc)))
                                    Form1.Arcos(i).Max = CSng(0)
                                    Form1.Arcos(i).Coste = CSng(0)
                                End If
                                If opMatrizMaximo.Checked = True Then
                                    Form1.Arcos(i).Min = CSng(0)
                                    Form1.Arcos(i).Max = CSng(Val(MatrizGenerica(cf, cc)))
                                    Form1.Arcos(i).Coste = CSng(0)
                                End If
                                If opMatrizCoste.Checked = True Then
                                    Form1.Arcos(i).Min = CSng(0)
                                    Form1.Arcos(i).Max = CSng(0)
                                    Form1.Arcos(i).Coste = CSng(Val(MatrizGenerica(cf, cc)))
                                End If
                            End If
                        Next cc
                    Next cf
                End If

                Form1.pgbstatus.Value = CInt(500 / num) '6 pasos
            End If

            ' actualizamos los nodos segun el fichero:
            If (opActualizar.Checked = True) And (Form1.TotalNodos > 0) Then
                ' definir un vector arco auxiliar con los arcos actuales
                Dim ArcoTemporal(Form1.TotalArcos - 1) As Form1.Arco
                ' On Actualizar from an empty graph, the block above has already set TotalNodos to
                ' nf, so this block also runs and writes the same data again. ArcoTemporal still
                ' refers to the old array, because each ReDim Preserve of Form1.Arcos below
                ' allocates a new one.
                ArcoTemporal = CType(Form1.Arcos, Form1.Arco())
                'creamos un telémetro para saber cual era el TotalNodos inicial:
                Dim TempTotalNodos As Long = Form1.TotalNodos
                ' guardamos el total anterior de arcos;
                Dim NumeroArcos As Long = Form1.TotalArcos
                ' redefinimos el numero total de nodos segun el archivo cargado
                Form1.TotalNodos = nf
                ' Shrinking drops the last nodes; growing adds nodes that are filled in just
                ' below.
                ReDim Preserve Form1.Nodos(Form1.TotalNodos - 1)

                If (opMatrizBinaria.Checked = True Or opMatrizMinimo.Checked = True _
                    Or opMatrizMaximo.Checked = True Or opMatrizCoste.Checked = True) Then
                    ' contar el número de arcos del fichero y redimensionar el vector arco (solo necesario con estos 4 formatos)
                    i = 0
                    For cf = 0 To nf - 1
                        For cc = 0 To nc - 1
                            If MatrizGenerica(cf, cc) <> txtNV.Text Then
                                i = i + 1
                            End If
                        Next
                    Next
                    Form1.TotalArcos = i
                    ' This is sized to exactly the cells that carry a value. Zero cells leave an
                    ' empty array.
                    ReDim Preserve Form1.Arcos(Form1.TotalArcos - 1)
                End If

                ' actualizamos los Nodos existentes y añadimos nuevos en caso de que los haya
                For cf = 0 To Form1.TotalNodos - 1
                    ' hay dos casos para actualizar los nodos:
                    ' si el contador actual es mayor que el total anterior, añadimos nodos a los existentes
                    ' en caso contrario, incorporamos el in-put de las diferentes opciones.
                    If (cf + 1) > TempTotalNodos Then
                        ' Only indexes at or beyond the old node count get these defaults.
                        ' Existing nodes keep their look and change only through the fields of the
                        ' chosen format.
                        Form1.Nodos(cf).X = CSng(Rnd() * Form1.Grafico.TapizX)
                        Form1.Nodos(cf).Y = CSng(Rnd() * Form1.Grafico.TapizY)
                        Form1.Nodos(cf).Col = Form1.Grafico.ColNodo
                        Form1.Nodos(cf).Radio = Form1.Grafico.RadioNodo
                        Form1.Nodos(cf).Grosor = Form1.Grafico.TrazoNodo
                        Form1.Nodos(cf).Valor = 0
                        Form1.Nodos(cf).Texto = CStr(cf)
                    End If
                    ' posteriormente, incorporamos el in-put de las diferentes opciones.
                    If (opMatrizValor.Checked = True) Then
                        Form1.Nodos(cf).Valor = CSng(Val(MatrizGenerica(cf, 0)))
                        Form1.Nodos(cf).Texto = CStr(cf)
                    End If
                    If (opMatrizEtiqueta.Checked = True) Then
                        Form1.Nodos(cf).Valor = 0
                        Form1.Nodos(cf).Texto = MatrizGenerica(cf, 0)
                    End If
                    If (opMatrizEtiquetaValor.Checked = True) Then
                        Form1.Nodos(cf).Texto = MatrizGenerica(cf, 0)
                        Form1.Nodos(cf).Valor = CSng(Val(MatrizGenerica(cf, 1)))
                    End If
                    If (opMatrizEtiquetaCoordXY.Checked = True) Then
                        Form1.Nodos(cf).Texto = MatrizGenerica(cf, 0)
                        Form1.Nodos(cf).X = CSng(Val(MatrizGenerica(cf, 1)))
                        Form1.Nodos(cf).Y = CSng(Val(MatrizGenerica(cf, 2)))
                    End If
                Next

                ' recuperamos los arcos que no han cambiado (su grafo existe tambien en el fichero)
                ' solo con las opciones Valor, Etiqueta, EtiquetaValor y EtiquetaCoordXY
                If (opMatrizValor.Checked = True Or opMatrizEtiqueta.Checked = True _
                    Or opMatrizEtiquetaValor.Checked = True Or opMatrizEtiquetaCoordXY.Checked = True) Then
                    ' Kept arcs are packed in their original order and keep their own Texto.
                    ' Example: going from 5 nodes to a 3-row file drops every arc that touches
                    ' node 3 or 4.
                    Form1.TotalArcos = 0
                    For i = 0 To NumeroArcos - 1
                        ' solo recuperamos los arcos que estan contenidos en la geometría del archivo:
                        If (ArcoTemporal(i).Nd1 <= (nf - 1) And ArcoTemporal(i).Nd2 <= (nf - 1)) Then
                            Form1.TotalArcos = Form1.TotalArcos + 1
                            ReDim Preserve Form1.Arcos(Form1.TotalArcos - 1)
                            ' rellenamos los arcos con uno completo
                            Form1.Arcos(Form1.TotalArcos - 1) = ArcoTemporal(i)
                        End If
                    Next
                End If
                ' actualizamos los Arcos existentes y en caso de que los haya
                ' añadimos nuevos arcos en las opciones Binario, Minimo, Maximo y coste
                ' (si las opciones son Valor, Etiqueta, EtiquetaValor o EtiquetaCoordXY,
                ' los arcos no se actualizan)
                If (opMatrizBinaria.Checked = True Or opMatrizMinimo.Checked = True _
                    Or opMatrizMaximo.Checked = True Or opMatrizCoste.Checked = True) Then
                    ' Starting at -1 makes the first valued cell arc 0. Old arcs are matched to
                    ' cells by position in row-major order, not by endpoints, so arc i is moved to
                    ' the i-th valued cell.
                    i = -1
                    For cf = 0 To nf - 1
                        For cc = 0 To nc - 1
                            If MatrizGenerica(cf, cc) <> txtNV.Text Then
                                i = i + 1
                                ' Only arcs beyond the old count get default style; reused arcs
                                ' keep theirs.
                                If (i + 1) > NumeroArcos Then
                                    Form1.Arcos(i).Texto = CStr(i)
                                    Form1.Arcos(i).Col = Form1.Grafico.ColArco
                                    Form1.Arcos(i).Grosor = Form1.Grafico.TrazoNodo
                                    Form1.Arcos(i).EstiloFlechaArco = Form1.Grafico.EstiloFlechaArco
                                End If
                                Form1.Arcos(i).Nd1 = cf
                                Form1.Arcos(i).Nd2 = cc
                                ' Binary mode writes no values, so reused arcs keep their Min, Max
                                ' and Coste.
                                If opMatrizMinimo.Checked = True Then
                                    Form1.Arcos(i).Min = CSng(Val(MatrizGenerica(cf, cc)))
                                End If
                                If opMatrizMaximo.Checked = True Then
                                    Form1.Arcos(i).Max = CSng(Val(MatrizGenerica(cf, cc)))
                                End If
                                If opMatrizCoste.Checked = True Then
                                    Form1.Arcos(i).Coste = CSng(Val(MatrizGenerica(cf, cc)))
                                End If
                            End If
                        Next
                    Next
                End If

                Form1.pgbstatus.Value = CInt(500 / num)
            End If
            ' fin bloque

            ' controlamos que todos los nodos quedan dentro del tapiz:
            ' solo necesario si las coordenadas vienen definidas en el archivo (segunda pasada del fichero)
            If opMatrizEtiquetaCoordXY.Checked = True Then
                ' This counts nodes outside 0..TapizX by 0..TapizY, edges included as inside.
                Dim uv As Integer = 0
                For cf = 0 To Form1.TotalNodos - 1
                    If Form1.Nodos(cf).X > Form1.Grafico.TapizX Or Form1.Nodos(cf).X < 0 _
                        Or Form1.Nodos(cf).Y > Form1.Grafico.TapizY Or Form1.Nodos(cf).Y < 0 Then uv = uv + 1
                Next
                If uv > 0 Then
                    r = MsgBox("Se han importado " & CStr(uv) & " nodos cuyas coordenadas quedan fuera del tapiz:" & vbNewLine & _
                                "Pulse Sí para agrandar el tapiz y ajustarse a la nueva extensión." & vbNewLine & _
                                "Pulse No para dejar las coordenadas importadas (no verá esos nodos).", _
                                MsgBoxStyle.YesNo, "Calvavan")
                    If (r = MsgBoxResult.Yes) Then
                        Form1.FormatoAjustar(False, False)
                    End If
                End If
            End If

        Catch qex As Exception
            ' Changes already made to Form1 before the failure are left as they are.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Ha fallado el proceso de importar datos." & vbNewLine & qex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
            btnImportar.Enabled = True
            btnCancelar.Enabled = True
            gbOpciones.Enabled = True
            ' reinicializar la barra de progreso
            Form1.pgbstatus.Value = CInt(0 / num)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        Finally
        End Try

        btnImportar.Enabled = True
        btnCancelar.Enabled = True
        gbOpciones.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

        Form1.pgbstatus.Value = CInt(0 / num) '0 pasos

        Form1.pgbstatus.Visible = False
        RaiseEvent ActualizaGrafo(True)

    End Sub

    Private Sub chkSPTab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSPTab.CheckedChanged
        If chkSPTab.Checked = True Then
            ' The separator box is disabled while the tab is used.
            txtSP.Enabled = False
        Else
            txtSP.Enabled = True
        End If
    End Sub


    Private Sub txtFL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFL.KeyPress
        ' Digits, signs and '.' can appear inside numbers, so they cannot act as line-end or
        ' separator characters.
        If e.KeyChar = "-" Or e.KeyChar = "+" Or (e.KeyChar >= "0" And e.KeyChar <= "9") _
                   Or e.KeyChar = "." Then e.Handled = True
    End Sub

    Private Sub txtSP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                                                            Handles txtSP.KeyPress
        If e.KeyChar = "-" Or e.KeyChar = "+" Or (e.KeyChar >= "0" And e.KeyChar <= "9") _
                   Or e.KeyChar = "." Then e.Handled = True
    End Sub


    Private Sub txtNV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                                                            Handles txtNV.KeyPress
        ' '0' and '-' are still accepted as the no-value marker. Since cells are matched as whole
        ' strings, with "0" a cell "0.0" still creates an arc.
        If (e.KeyChar >= "1" And e.KeyChar <= "9") Or e.KeyChar = "," Or e.KeyChar = "." Then e.Handled = True
    End Sub

    Private Sub txtSP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSP.TextChanged
    End Sub

End Class
