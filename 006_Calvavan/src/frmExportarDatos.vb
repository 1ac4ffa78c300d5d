''' <summary>
''' Exports the graph held on Form1 as plain-text files, one per checked option, all sharing a base
''' name chosen in a save dialog. The export click first sizes and fills the form's node arrays and
''' node-by-node matrices from Form1's nodes and arcs. It then builds each selected table as one
''' string and passes it to EscribeFicheroTexto with a suffix such as "_abin" or "_nxy". The text
''' boxes supply the column separator, a marker added to every row and the filler for pairs with no
''' arc; their key handlers refuse digits, signs and decimal marks.
''' </summary>
Public Class frmExportarDatos
    ''' <summary>
    ''' Node-by-node string tables indexed (row node, column node); a cell keeps the txtNV filler
    ''' unless an arc runs from the row node to the column node. They stay empty until
    ''' RellenaMatricesExportar sizes them.
    ''' </summary>
    Dim MatrizBinario(,) As String = {}
    Dim MatrizMinimo(,) As String = {}
    Dim MatrizMaximo(,) As String = {}
    Dim MatrizCoste(,) As String = {}
    ''' <summary>
    ''' Per-node tables in node order: the label, the value text with a dot decimal mark, and the X
    ''' and Y positions.
    ''' </summary>
    Dim MatrizNodosEtiqueta() As String
    Dim MatrizNodosValor() As String
    Dim MatrizNodosX() As Single
    Dim MatrizNodosY() As Single

    ''' <summary>
    ''' Rebuilds every export array from Form1, so each call reflects the graph as it is at that
    ''' moment. With TotalNodos of 0 the ReDim bounds are -1, the arrays are empty and no loop runs.
    ''' Arcs are entered only at (Nd1, Nd2), so the matrices are directed: an arc from node 2 to
    ''' node 5 fills row 2, column 5 and leaves row 5, column 2 at the filler. If two arcs join the
    ''' same ordered pair, the later one in Form1.Arcs overwrites the earlier one.
    ''' </summary>
    Public Sub RellenaMatricesExportar()
        Dim Fila As Long
        Dim COlumna As Long
        Dim Arco As Long

        ReDim MatrizBinario(Form1.TotalNodos - 1, Form1.TotalNodos - 1)
        ReDim MatrizMinimo(Form1.TotalNodos - 1, Form1.TotalNodos - 1)
        ReDim MatrizMaximo(Form1.TotalNodos - 1, Form1.TotalNodos - 1)
        ReDim MatrizCoste(Form1.TotalNodos - 1, Form1.TotalNodos - 1)
        ReDim MatrizNodosEtiqueta(Form1.TotalNodos - 1)
        ReDim MatrizNodosValor(Form1.TotalNodos - 1)
        ReDim MatrizNodosX(Form1.TotalNodos - 1)
        ReDim MatrizNodosY(Form1.TotalNodos - 1)


        For Fila = 0 To Form1.TotalNodos - 1
            MatrizNodosEtiqueta(Fila) = Form1.Nodos(Fila).Texto
            ' The comma is swapped for a dot, so a value shown as "2,5" under a comma-decimal
            ' culture is written as "2.5".
            MatrizNodosValor(Fila) = Form1.Nodos(Fila).Valor.ToString.Replace(",", ".")
            MatrizNodosX(Fila) = Form1.Nodos(Fila).X
            MatrizNodosY(Fila) = Form1.Nodos(Fila).Y

            For COlumna = 0 To Form1.TotalNodos - 1
                ' Every cell starts as the txtNV text, which marks a pair with no arc; the arc
                ' loop below overwrites only the cells that have one.
                MatrizBinario(Fila, COlumna) = txtNV.Text
                MatrizMinimo(Fila, COlumna) = txtNV.Text
                MatrizMaximo(Fila, COlumna) = txtNV.Text
                MatrizCoste(Fila, COlumna) = txtNV.Text
            Next
        Next


        For Arco = 0 To Form1.TotalArcos - 1
            Fila = Form1.Arcos(Arco).Nd1
            COlumna = Form1.Arcos(Arco).Nd2

            ' The Integer 1 is stored in the String matrix as "1".
            MatrizBinario(Fila, COlumna) = 1
            MatrizMinimo(Fila, COlumna) = Form1.Arcos(Arco).Min.ToString.Replace(",", ".")
            MatrizMaximo(Fila, COlumna) = Form1.Arcos(Arco).Max.ToString.Replace(",", ".")
            MatrizCoste(Fila, COlumna) = Form1.Arcos(Arco).Coste.ToString.Replace(",", ".")
        Next
    End Sub

    ''' <summary>
    ''' A tab takes the place of the typed separator, so the text box is disabled while this box is
    ''' checked.
    ''' </summary>
    Private Sub chkSPTab_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSPTab.CheckedChanged
        If chkSPTab.Checked = True Then
            txtSP.Enabled = False
        Else
            txtSP.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The form is only hidden, so its option settings are kept for the next time it is shown.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Picks the separator, asks for a file name, then writes one file per checked option while
    ''' moving Form1's progress bar. Controls are locked during the run and unlocked on both the
    ''' normal path and the failing path.
    ''' </summary>
    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        Dim Fila, COlumna As Long
        Dim Extension As String
        Dim NombreArchivoSinExt As String
        Dim ExportSaveFileDlg As SaveFileDialog
        Dim SEPARADOR As String

        If chkSPTab.Checked = False Then
            ' An empty separator becomes one space, and that space is also written back into the
            ' box.
            If txtSP.Text.Length < 1 Then txtSP.Text = " "
            SEPARADOR = txtSP.Text
        Else
            SEPARADOR = ControlChars.Tab
        End If

        ExportSaveFileDlg = New SaveFileDialog
        ExportSaveFileDlg.AddExtension = True
        ExportSaveFileDlg.DefaultExt = ".txt"
        ExportSaveFileDlg.Filter = "Documento de texto (*.txt)|*.txt|Fichero delimitado por comas (*.csv)|*.csv|Todos los archivos (*.*)|*.*"
        ExportSaveFileDlg.FilterIndex = 1
        ExportSaveFileDlg.Title = "Exportar Datos del Grafo"
        ExportSaveFileDlg.RestoreDirectory = True

        If ExportSaveFileDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Select Case ExportSaveFileDlg.FilterIndex
                Case 1
                    Extension = ".txt"
                Case 2
                    Extension = ".csv"
                Case Else
                    ' With "all files" chosen, the extension is taken from the name, e.g.
                    ' "grafo.dat" gives ".dat". The Remove below then yields "grafo",
                    ' and the outputs are named "grafo_nval.dat" and so on.
                    Extension = System.IO.Path.GetExtension(ExportSaveFileDlg.FileName)
            End Select
        Else
            Exit Sub
        End If


        Try
            NombreArchivoSinExt = ExportSaveFileDlg.FileName
            ' Cuts as many trailing characters as Extension has. For example, "grafo.csv" minus
            ' ".csv" gives "grafo", which later becomes "grafo_abin.csv".
            NombreArchivoSinExt = NombreArchivoSinExt.Remove(NombreArchivoSinExt.Length - Extension.Length, Extension.Length)

            Form1.pgbstatus.Visible = True
            btnExportar.Enabled = False
            btnCancelar.Enabled = False
            gbOpciones.Enabled = False

            Me.Cursor = Cursors.WaitCursor

            Dim TotalModos As Integer = 10
            ' Each value is a Double division converted to Integer, giving 0, 10, 20 and so on up
            ' to 100. The bar advances past every mode, whether or not that mode was checked.
            Form1.pgbstatus.Value = 0 / TotalModos

            ' The shared matrices are refilled on every export before any table is built from
            ' them.
            RellenaMatricesExportar()
            Form1.pgbstatus.Value = 100 / TotalModos

            Dim Texto As String = ""

            If chkMatrizValor.Checked = True Then
                'Modo 1: Opcional por pantalla -> Matriz de valores de los nodos
                Texto = ""
                For Fila = 0 To Form1.TotalNodos - 1
                    ' Writes one value per line, each line closed by the txtFL marker and a
                    ' newline.
                    Texto = Texto + MatrizNodosValor(Fila)
                    Texto = Texto + txtFL.Text + ControlChars.NewLine
                Next
                EscribeFicheroTexto(NombreArchivoSinExt + "_nval" + Extension, Texto)
            End If
            Form1.pgbstatus.Value = 200 / TotalModos

            If chkMatrizEtiqueta.Checked = True Then
                'Modo 2: Opcional por pantalla -> Matriz de etiquetas
                Texto = ""
                For Fila = 0 To Form1.TotalNodos - 1
                    Texto = Texto + MatrizNodosEtiqueta(Fila)
                    Texto = Texto + txtFL.Text + ControlChars.NewLine
                Next
                EscribeFicheroTexto(NombreArchivoSinExt + "_netq" + Extension, Texto)
            End If
            Form1.pgbstatus.Value = 300 / TotalModos

            If chkMatrizEtiquetaValor.Checked = True Then
                'Modo 2: Opcional por pantalla -> Matriz de etiquetas y valores
                Texto = ""
                For Fila = 0 To Form1.TotalNodos - 1
                    Texto = Texto + MatrizNodosEtiqueta(Fila)
                    ' Puts the label and the value on one line split by the separator. For
                    ' example, label "A", value 3.5 and ";" give "A;3.5".
                    Texto = Texto + SEPARADOR + MatrizNodosValor(Fila)
                    Texto = Texto + txtFL.Text + ControlChars.NewLine
                Next
                EscribeFicheroTexto(NombreArchivoSinExt + "_nmat" + Extension, Texto)
            End If
            Form1.pgbstatus.Value = 400 / TotalModos

            If chkMatrizBinaria.Checked = True Then
                'Modo 3: Opcional por pantalla -> Matriz binaria
                Texto = ""
                For Fila = 0 To Form1.TotalNodos - 1
                    For COlumna = 0 To Form1.TotalNodos - 1
                        Texto = Texto & MatrizBinario(Fila, COlumna)
                        ' The separator goes only between columns. With 3 nodes, filler "x", ";"
                        ' and a single arc to node 0, the row reads "1;x;x", with no separator
                        ' before the txtFL marker.
                        If COlumna < Form1.TotalNodos - 1 Then Texto = Texto & SEPARADOR
                    Next
                    Texto = Texto + txtFL.Text + ControlChars.NewLine
                Next
                EscribeFicheroTexto(NombreArchivoSinExt + "_abin" + Extension, Texto)
            End If
            Form1.pgbstatus.Value = 500 / TotalModos

            If chkMatrizMinimo.Checked = True Then
                'Modo 4: Opcional por pantalla -> Matriz mínimo
                Texto = ""
                For Fila = 0 To Form1.TotalNodos - 1
                    For COlumna = 0 To Form1.TotalNodos - 1
                        Texto = Texto & MatrizMinimo(Fila, COlumna)
                        If COlumna < Form1.TotalNodos - 1 Then Texto = Texto & SEPARADOR
                    Next
                    Texto = Texto + txtFL.Text + ControlChars.NewLine
                Next
                EscribeFicheroTexto(NombreArchivoSinExt + "_amin" + Extension, Texto)
            End If
            Form1.pgbstatus.Value = 600 / TotalModos

            If chkMatrizMaximo.Checked = True Then
                'Modo 5: Opcional por pantalla -> Matriz máximo
                Texto = ""
                For Fila = 0 To Form1.TotalNodos - 1
                    For COlumna = 0 To Form1.TotalNodos - 1
                        Texto = Texto & MatrizMaximo(Fila, COlumna)
                        If COlumna < Form1.TotalNodos - 1 Then Texto = Texto & SEPARADOR
                    Next
                    Texto = Texto + txtFL.Text + ControlChars.NewLine
                Next
                EscribeFicheroTexto(NombreArchivoSinExt + "_amax" + Extension, Texto)
            End If
            Form1.pgbstatus.Value = 700 / TotalModos

            If chkMatrizCoste.Checked = True Then
                'Modo 6: Opcional por pantalla -> Matriz coste
                Texto = ""
                For Fila = 0 To Form1.TotalNodos - 1
                    For COlumna = 0 To Form1.TotalNodos - 1
                        Texto = Texto & MatrizCoste(Fila, COlumna)
                        If COlumna < Form1.TotalNodos - 1 Then Texto = Texto & SEPARADOR
                    Next
                    Texto = Texto + txtFL.Text + ControlChars.NewLine
                Next
                EscribeFicheroTexto(NombreArchivoSinExt + "_acst" + Extension, Texto)
            End If
            Form1.pgbstatus.Value = 800 / TotalModos

            If chkInfoCalvavan.Checked = True Then
                'Modo 7: Opcional por pantalla -> Info. Calvavan
                Texto = ""
                ' Writes two lines with the counts. With 4 nodes, 5 arcs and ";" they read "nodos
                ' =;4" and "arcos =;5".
                Texto = Texto + "nodos =" + SEPARADOR + CStr(Form1.TotalNodos)
                Texto = Texto + txtFL.Text + ControlChars.NewLine
                Texto = Texto + "arcos =" + SEPARADOR + CStr(Form1.TotalArcos)
                Texto = Texto + txtFL.Text + ControlChars.NewLine
                EscribeFicheroTexto(NombreArchivoSinExt + "_ginf" + Extension, Texto)
            End If
            Form1.pgbstatus.Value = 900 / TotalModos


            If chkMatrizEtiquetaXY.Checked = True Then
                'Modo 8: Opcional por pantalla -> Matriz de Etiquetas y posiciones XY
                Texto = ""
                For Fila = 0 To Form1.TotalNodos - 1
                    Texto = Texto + MatrizNodosEtiqueta(Fila)
                    ' CStr of a Single follows the current culture, so its comma is swapped for a
                    ' dot as with the node values.
                    Texto = Texto + SEPARADOR + CStr(MatrizNodosX(Fila)).Replace(",", ".")
                    Texto = Texto + SEPARADOR + CStr(MatrizNodosY(Fila)).Replace(",", ".")
                    Texto = Texto + txtFL.Text + ControlChars.NewLine
                Next
                EscribeFicheroTexto(NombreArchivoSinExt + "_nxy" + Extension, Texto)
            End If
            Form1.pgbstatus.Value = 1000 / TotalModos


        Catch ex As Exception
            ' Files written by earlier modes stay on disk. The controls and progress bar are
            ' restored here because the Exit Sub skips the restore code after the Try.
            MsgBox("Ha fallado el proceso de exportar datos." & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")

            btnExportar.Enabled = True
            btnCancelar.Enabled = True
            gbOpciones.Enabled = True
            Form1.pgbstatus.Value = 0
            Form1.pgbstatus.Visible = False
            Me.Cursor = Cursors.Default

            Exit Sub
        Finally
        End Try


        btnExportar.Enabled = True
        btnCancelar.Enabled = True
        gbOpciones.Enabled = True
        Form1.pgbstatus.Value = 0
        Form1.pgbstatus.Visible = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Setting Handled to True drops the typed key, so the row marker cannot be typed with digits,
    ''' + or - signs, or a dot.
    ''' </summary>
    Private Sub txtFL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFL.KeyPress
        If e.KeyChar = "-" Or e.KeyChar = "+" Or (e.KeyChar >= "0" And e.KeyChar <= "9") _
           Or e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The separator refuses the same keys.
    ''' </summary>
    Private Sub txtSP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSP.KeyPress
        If e.KeyChar = "-" Or e.KeyChar = "+" Or (e.KeyChar >= "0" And e.KeyChar <= "9") _
           Or e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The no-arc filler refuses 1 to 9, comma and dot, so it cannot be typed as the "1" of an arc
    ''' in the binary table or as a decimal number. The digit 0 and the signs are still accepted.
    ''' </summary>
    Private Sub txtNV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNV.KeyPress
        If (e.KeyChar >= "1" And e.KeyChar <= "9") _
         Or e.KeyChar = "," _
         Or e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub
End Class
