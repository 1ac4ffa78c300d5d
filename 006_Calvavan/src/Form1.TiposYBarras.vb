Imports System.Diagnostics.Process

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '*************************************************************************
    '                    Matrices y variables globales
    '*************************************************************************
    '*****************************************
    '                del grafo
    '*****************************************
    'Estilos de punta de flecha de los arcos (1 es el estilo por defecto)
    Public Enum TipoEstiloFlechaArco
        Estandard = 1
    End Enum
    'Rutina de estructura de nodos
    Public Structure Nodo
        Public Texto As String 'Texto del nodo
        Public Valor As Single 'Valor asignado al nodo(1.e38,-1.e38) genérico ó ind/inf
        Public X As Single          'Posición X
        Public Y As Single          'Posición Y
        Public Z As Single          'Posición Z
        Public Col As System.Drawing.Color 'Color del nodo
        Public Radio As Single      'Radio del nodo
        Public Grosor As Single     'Grosor del borde del nodo
        Public EstiloNodo As Integer 'Estilo del nodo dentro del grupo 1,...,10
        Public Sel As Boolean       'Indica si el nodo está seleccionado
    End Structure
    ''' <summary>
    ''' Rutina de estructura de arcos
    ''' </summary>
    Public Structure Arco
        Public Texto As String      'Texto del arco 
        Public Min As Single        'Valor mínimo de capacidad del arco
        Public Max As Single        'Valor máximo de capacidad del arco
        Public Coste As Single      'Coste de recorrer el arco
        Public Col As System.Drawing.Color 'Color del arco
        Public Grosor As Single     'Grosor del arco
        Public EstiloFlechaArco As Integer  'Estilo flecha de arco dentro del grupo 1,...,10
        Public Nd1 As Long         'Primer Nodo que forma el arco
        Public Nd2 As Long         'Segundo Nodo que forma el arco
        Public B As Boolean         'Indica si el arco es bidireccional
        Public Sel As Boolean       'Indica si el arco está seleccionado
    End Structure
    ' Estado del grafo para deshacer y rehacer
    Public Structure Undo_Redo
        ''' <summary>
        ''' A saved state carries its own node and arc counts alongside the arrays.
        ''' </summary>
        Public TotalNodos As Long
        Public TotalArcos As Long
        Public Nodos() As Nodo
        Public Arcos() As Arco
    End Structure
    ' Número de nodos del grafo
    ' Número de arcos del grafo
    'Almacena datos del grafo
    Public Structure Graf
        ' Fichero de grafo
        Public Fichero As String
        ' Extension del fichero de grafo (gr)
        Public Extension As String
        ' Factor de escalado del grafo
        Public Zoom As Single
        ' Tamaño de la rejilla visible en el tapiz
        Public Rejilla As Single
        ' Indica si los nodos se imantan a rejilla
        Public Iman As Boolean
        ' Indica si el tapiz muestra rejilla
        Public MostrarRejilla As Boolean
        ' Tamaño de la imagen de fondo X
        Public TapizX As Single
        ' Tamaño de la imagen de fondo Y
        Public TapizY As Single
        ' Color de la rejilla
        Public ColorRejilla As System.Drawing.Color
        ' Color del tapiz
        Public ColorTapiz As System.Drawing.Color
        ' Nombre de la imagen de tapiz
        Public ImagenTapiz As String
        ' Indica si el tapiz muestra la imagen
        Public MostrarImagenTapiz As Boolean
        ' Fuente de escritura de texto
        Public Fuente As System.Drawing.Font
        ' Tamaño del nodo
        Public RadioNodo As Single
        ' Grosor del nodo
        Public TrazoNodo As Single
        ' Color del nodo
        Public ColNodo As System.Drawing.Color
        ' Estilo del nodo
        Public EstiloNodo As Integer
        ' Indica si muestra el texto del nodo
        Public textoNodo As Boolean
        ' Indica si muestra el costo del nodo
        Public costNodo As Boolean
        ' Indica si muestra la matriz minArco
        Public minArco As Boolean
        ' Indica si muestra la matriz maxArco
        Public maxArco As Boolean
        ' Indica si muestra la matriz costArco
        Public costArco As Boolean
        ' Color del arco-flecha
        Public ColArco As System.Drawing.Color
        ' Grosor del Arco-flecha
        Public TrazoArco As Single
        ' De haber flecha, estilo de la flecha del arco
        Public EstiloFlechaArco As Integer
        ' Indica si el arco es bidireccional
        Public BArco As Boolean
    End Structure

#Region "Control de la tabla"
    Private Sub btnTablaSimetrica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaSimetricaINF.Click
        Dim Segur As MsgBoxResult
        Dim aux1(,) As Single
        Dim minarco(,) As Single
        Dim maxarco(,) As Single
        Segur = MsgBox("A continuación se creará una matriz simétrica a partir de los" & vbNewLine & _
                        "datos de la diagonal inferior que serán copiados sobre" & vbNewLine & _
                        "la diagonal superior ¿Desea continuar con esta transformación?", MsgBoxStyle.OkCancel, "Calvavan")
        ' Si desea continuar ...
        If Segur = MsgBoxResult.Ok Then
            ReDim minarco(NodosMatriz - 1, NodosMatriz - 1)
            ReDim maxarco(NodosMatriz - 1, NodosMatriz - 1)
            ReDim aux1(NodosMatriz - 1, NodosMatriz - 1)
            ' Acopiar
            For i As Long = 0 To NodosMatriz - 1
                ' Only the source half is snapshotted into the temporary arrays, before any write
                ' to the live matrices. All three matrices must be at least NodosMatriz by
                ' NodosMatriz. With NodosMatriz = 0 the loops never run.
                For j As Long = i To NodosMatriz - 1
                    minarco(i, j) = MatrizMinArco(i, j)
                    maxarco(i, j) = MatrizMaxArco(i, j)
                    aux1(i, j) = MatrizCostArco(i, j)
                Next
            Next
            ' Copiar la mitad inferior en la superior
            For i As Long = 0 To NodosMatriz - 1
                For j As Long = i To NodosMatriz - 1
                    ' Index (i, j) with j >= i is grid column i, row j, which is on or below the
                    ' diagonal. It is written to (j, i). With 3 nodes, the value at (0, 2) goes to
                    ' (2, 0). The diagonal maps onto itself.
                    MatrizMinArco(j, i) = minarco(i, j)
                    MatrizMaxArco(j, i) = maxarco(i, j)
                    MatrizCostArco(j, i) = aux1(i, j)
                Next
            Next
            DibujaTabla()
        Else
            Exit Sub
        End If
    End Sub
    Private Sub btnTablaSimetricaSUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaSimetricaSUP.Click
        Dim Segur As MsgBoxResult
        Dim aux1(,) As Single
        Dim minarco(,) As Single
        Dim maxarco(,) As Single
        Segur = MsgBox("A continuación se creará una matriz simétrica a partir de los " & vbNewLine & _
                       "datos de la diagonal superior que serán copiados sobre" & vbNewLine & _
                       "la diagonal inferior ¿Desea continuar con esta transformación?", MsgBoxStyle.OkCancel, "Calvavan")
        ' Si desea continuar ...
        If Segur = MsgBoxResult.Ok Then
            ReDim minarco(NodosMatriz - 1, NodosMatriz - 1)
            ReDim maxarco(NodosMatriz - 1, NodosMatriz - 1)
            ReDim aux1(NodosMatriz - 1, NodosMatriz - 1)
            ' Acopiar
            For i As Long = 0 To NodosMatriz - 1
                ' The source half here is the one whose first index is the larger, which the grid
                ' shows above the diagonal.
                For j As Long = i To NodosMatriz - 1
                    minarco(j, i) = MatrizMinArco(j, i)
                    maxarco(j, i) = MatrizMaxArco(j, i)
                    aux1(j, i) = MatrizCostArco(j, i)
                Next
            Next
            ' Copiar la mitad superior en la inferior
            For i As Long = 0 To NodosMatriz - 1
                For j As Long = i To NodosMatriz - 1
                    ' This mirrors the lower-half routine: (j, i) with j >= i is written to (i,
                    ' j), so (2, 0) goes to (0, 2).
                    MatrizMinArco(i, j) = minarco(j, i)
                    MatrizMaxArco(i, j) = maxarco(j, i)
                    MatrizCostArco(i, j) = aux1(j, i)
                Next
            Next
            DibujaTabla()
        Else
            Exit Sub
        End If
    End Sub
    Private Sub btnTablaminArco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaminArco.Click
        ' The button's Checked state is flipped by hand here and is then the only value copied
        ' into Grafico.minArco.
        If btnTablaminArco.Checked Then
            btnTablaminArco.Checked = False
        Else
            btnTablaminArco.Checked = True
        End If
        ' Grafico is a Shared field of the value type Graf, so setting a member here changes the
        ' shared state directly. Copying Grafico into a local and setting the member there would
        ' change only the copy.
        Form1.Grafico.minArco = btnTablaminArco.Checked
    End Sub
    Private Sub btnTablamaxArco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablamaxArco.Click
        If btnTablamaxArco.Checked Then
            btnTablamaxArco.Checked = False
        Else
            btnTablamaxArco.Checked = True
        End If
        Form1.Grafico.maxArco = btnTablamaxArco.Checked
    End Sub
    Private Sub btnTablaCostArco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaCostArco.Click
        If btnTablaCostArco.Checked Then
            btnTablaCostArco.Checked = False
        Else
            btnTablaCostArco.Checked = True
        End If
        Form1.Grafico.costArco = btnTablaCostArco.Checked
    End Sub
    Private Sub btnImantarSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImantarSel.Click
        Call ImantarSel()
        ' The undo state is saved after the change and before redrawing.
        Call Guarda_Undo_Redo()
        Call DibujaGrafo()
        Call ModoGrafico()
    End Sub
    Private Sub btnTablaCopiarSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaCopiarSel.Click
        Try
            ' Any failure here is ignored, including having no cells selected, so the button then
            ' does nothing.
            Clipboard.SetDataObject(DGTabla.GetClipboardContent)
        Catch

        End Try
    End Sub

    Private Sub btnTablaGuardarDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaGuardarDatos.Click
        ' Guarda los datos de la tabla en fichero de texto
        Dim Extension As String
        Dim Fichero1 As String
        Dim GuardarComo As New SaveFileDialog
        GuardarComo.AddExtension = True
        GuardarComo.DefaultExt = ".txt"
        GuardarComo.Filter = "Documento de texto delimitado por tabulaciones (*.txt)|*.txt|Todos los archivos (*.*)|*.*"
        GuardarComo.FilterIndex = 1
        GuardarComo.Title = "Exportar tabla de datos del Grafo"
        GuardarComo.RestoreDirectory = True
        Dim _SaveData As DialogResult = GuardarComo.ShowDialog()
        Dim conjunto_datos As IDataObject
        Dim texto_portapapeles As String
        If _SaveData = Windows.Forms.DialogResult.OK Then
            Select Case GuardarComo.FilterIndex
                Case 1
                    Extension = ".txt"
                Case Else
                    ' For any filter but the first, the last four characters of the chosen name
                    ' are taken as the extension. For example, "datos.csv" gives ".csv".
                    Extension = (GuardarComo.FileName).Substring(GuardarComo.FileName.Length - 4)
            End Select
        Else
            Exit Sub
        End If
        Try
            Fichero1 = GuardarComo.FileName
            ' The same four characters are cut off and Extension is appended, so "datos.txt"
            ' becomes "datos" & ".txt". A name without a dot and three-letter extension loses its
            ' last four characters.
            Fichero1 = Fichero1.Remove(Fichero1.Length - 4, 4)
            Me.Cursor = Cursors.WaitCursor
            ' Para copiar del DataGrid al Clipboard, copiando también la cabecera, como Copiar tabla
            Call btnTablaCopiarTabla_Click(sender, e)
            texto_portapapeles = ""
            ' Crea objeto conjunto de datos
            conjunto_datos = Clipboard.GetDataObject()
            ' Obtiene el texto del portapapeles
            If conjunto_datos.GetDataPresent(DataFormats.Text, True) Then
                texto_portapapeles = conjunto_datos.GetData(DataFormats.Text, True).ToString
            End If

            Call EscribeFicheroTexto(Fichero1 & Extension, texto_portapapeles)
        Catch ex As Exception
            MsgBox("Ha fallado el proceso de exportar tabla de datos." & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
            ' The cursor is reset on both the failure path and the normal path.
            Me.Cursor = Cursors.Default
            Exit Sub
        Finally
        End Try
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub btnTablaImportarDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaImportarDatos.Click
        ' The toolbar states are copied into Grafico before Matrices_Grafo is called.
        Grafico.minArco = btnTablaminArco.Checked
        Grafico.maxArco = btnTablamaxArco.Checked
        Grafico.costArco = btnTablaCostArco.Checked

        Call Matrices_Grafo()
        ' The dialog is shown by setting Visible rather than ShowDialog, so this handler returns
        ' at once.
        CajaImportar.Visible = True
    End Sub
    Private Sub btnTablaExportarDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaExportarDatos.Click
        Grafico.minArco = btnTablaminArco.Checked
        Grafico.maxArco = btnTablamaxArco.Checked
        Grafico.costArco = btnTablaCostArco.Checked

        Call Matrices_Grafo()
        CajaExportar.Visible = True
    End Sub
#End Region
#Region "Barras de herramientas - menú"
    Private Sub mnuMostrarBH_Edicion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuMostrarBH_Edicion.Click
        ' The menu check mark and the toolbar's visibility are kept equal. Posiciona_BHs runs only
        ' after the new visibility is set.
        If mnuMostrarBH_Edicion.Checked Then
            mnuMostrarBH_Edicion.Checked = False
            BH_Edicion.Visible = False
            Call Posiciona_BHs()
        Else
            mnuMostrarBH_Edicion.Checked = True
            BH_Edicion.Visible = True
            Call Posiciona_BHs()
        End If
    End Sub
    Private Sub ToolStripContainer1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripContainer1.Resize
        ' Al cambiar de tamaño, Mono recoloca las barras en sus propias filas.
        Call Posiciona_BHs()
    End Sub
    Private Sub mnuMostrarBH_Analisis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuMostrarBH_Analisis.Click
        If mnuMostrarBH_Analisis.Checked Then
            mnuMostrarBH_Analisis.Checked = False
            BH_Analisis.Visible = False
            Call Posiciona_BHs()
        Else
            mnuMostrarBH_Analisis.Checked = True
            BH_Analisis.Visible = True
            Call Posiciona_BHs()
        End If
    End Sub
    Private Sub mnuMostrarBH_FormaGrafo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuMostrarBH_FormaGrafo.Click
        If mnuMostrarBH_FormaGrafo.Checked Then
            mnuMostrarBH_FormaGrafo.Checked = False
            BH_FormaGrafo.Visible = False
            Call Posiciona_BHs()
        Else
            mnuMostrarBH_FormaGrafo.Checked = True
            BH_FormaGrafo.Visible = True
            Call Posiciona_BHs()
        End If
    End Sub
    Private Sub mnuMostrarBH_Tabla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuMostrarBH_Tabla.Click
        If mnuMostrarBH_Tabla.Checked Then
            mnuMostrarBH_Tabla.Checked = False
            BH_Tabla.Visible = False
            Call Posiciona_BHs()
        Else
            mnuMostrarBH_Tabla.Checked = True
            BH_Tabla.Visible = True
            Call Posiciona_BHs()
        End If
    End Sub
    Private Sub mnuMostrarBH_Utilidades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
          Handles mnuMostrarBH_Utilidades.Click
        If mnuMostrarBH_Utilidades.Checked Then
            mnuMostrarBH_Utilidades.Checked = False
            BH_Utilidades.Visible = False
            Call Posiciona_BHs()
        Else
            mnuMostrarBH_Utilidades.Checked = True
            BH_Utilidades.Visible = True
            Call Posiciona_BHs()
        End If
    End Sub

    Private Sub btnModoMoverGrafo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnModoMoverGrafo.Click
        ' Modo de averbajo
        If Not btnModoMoverGrafo.Checked Then
            ' ModoMoverSelActivo is set to False whichever way the mode changes. The cursor shows
            ' the mode: SizeAll while it is on, Cross while it is off.
            ModoMoverSel = True
            btnModoMoverGrafo.Checked = True
            PictureBox1.Cursor = Cursors.SizeAll
            ModoMoverSelActivo = False
        Else
            ModoMoverSel = False
            btnModoMoverGrafo.Checked = False
            ModoMoverSelActivo = False
            PictureBox1.Cursor = Cursors.Cross
        End If
    End Sub
    Private Sub btnModoZoomGrafo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnModoZoomGrafo.Click
        ' Modo de averbajo
        If Not btnModoZoomGrafo.Checked Then
            ' btnModoZoomGrafo, btnModoGirarGrafo, btnModoGirarGrafoNodoSel, btnModoContraerGrafo
            ' and btnModoContraerGrafoNodoSel form one exclusive group. Clicking an unchecked
            ' button checks it and unchecks the other four. Clicking the checked one changes
            ' nothing, so one of them stays checked. btnModoMoverGrafo is not part of this group.
            btnModoGirarGrafo.Checked = False
            btnModoGirarGrafoNodoSel.Checked = False
            btnModoContraerGrafo.Checked = False
            btnModoContraerGrafoNodoSel.Checked = False
            btnModoZoomGrafo.Checked = True
        End If
    End Sub
    Private Sub btnModoGirarGrafo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnModoGirarGrafo.Click
        ' Modo de averbajo
        If Not btnModoGirarGrafo.Checked Then
            btnModoGirarGrafo.Checked = True
            btnModoGirarGrafoNodoSel.Checked = False
            btnModoContraerGrafo.Checked = False
            btnModoContraerGrafoNodoSel.Checked = False
            btnModoZoomGrafo.Checked = False
        End If
    End Sub
    Private Sub btnModoGirarGrafoNodoSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnModoGirarGrafoNodoSel.Click
        ' Modo de averbajo
        If Not btnModoGirarGrafoNodoSel.Checked Then
            btnModoGirarGrafo.Checked = False
            btnModoGirarGrafoNodoSel.Checked = True
            btnModoContraerGrafo.Checked = False
            btnModoContraerGrafoNodoSel.Checked = False
            btnModoZoomGrafo.Checked = False
        End If
    End Sub
    Private Sub btnModoContraerGrafo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnModoContraerGrafo.Click
        ' Modo de averbajo
        If Not btnModoContraerGrafo.Checked Then
            btnModoGirarGrafo.Checked = False
            btnModoGirarGrafoNodoSel.Checked = False
            btnModoContraerGrafo.Checked = True
            btnModoContraerGrafoNodoSel.Checked = False
            btnModoZoomGrafo.Checked = False
        End If
    End Sub
    Private Sub btnModoContraerGrafoNodoSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles btnModoContraerGrafoNodoSel.Click
        ' Modo de averbajo
        If Not btnModoContraerGrafoNodoSel.Checked Then
            btnModoGirarGrafo.Checked = False
            btnModoGirarGrafoNodoSel.Checked = False
            btnModoContraerGrafo.Checked = False
            btnModoContraerGrafoNodoSel.Checked = True
            btnModoZoomGrafo.Checked = False
        End If
    End Sub
    Private Sub btnBorrarArcosSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarArcosSel.Click
        ' Borrar arcos seleccionados
        Dim i As Long = 0
        While i <= TotalArcos - 1
            If Arcos(i).Sel = True Then
                Arcos(i).Sel = False
                TotalArcosSel = TotalArcosSel - 1
                Call BorraArco(i)
                ' Setting i to -1 restarts the scan at index 0 after every deletion, and the bound
                ' TotalArcos - 1 is re-read on each pass. Clearing Sel first means the restarted
                ' scan never matches the same arc again. TotalArcosSel is lowered once per cleared
                ' selection.
                i = -1
            End If
            i = i + 1
        End While
        ' The undo state is saved once, after all selected arcs are gone, so a single undo step
        ' covers the whole deletion.
        Call Guarda_Undo_Redo()
        Call DibujaGrafo()
        Call ModoGrafico()
    End Sub
#End Region
#Region " Data grid "
    Private Sub DGTabla_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGTabla.CellValidating
        Dim valor As Object
        Dim fila As Integer
        Dim columna As Integer

        valor = DGTabla.CurrentCell.Value
        columna = e.ColumnIndex
        fila = e.RowIndex
        If columna = 0 Then
            ' Cambia el nombre de la cabecera
            If fila <= UBound(Cabecera1) Then
                ' Column 0 holds the node names. A row beyond the end of Cabecera1 is not renamed.
                Cabecera1(fila) = e.FormattedValue.ToString
                Try
                    If Not TabControlTabla.SelectedTab.Name = "TabValorNodos" _
                    And fila <= UBound(Cabecera1) And (fila + 1) <= DGTabla.ColumnCount Then
                        ' Cambia el nombre de la cabecera de la columna
                        DGTabla.Columns(fila + 1).HeaderText = Cabecera1(fila)
                    End If
                Catch ex As Exception

                End Try
            End If
        Else
            Try
            Select Case TabControlTabla.SelectedTab.Name
                Case "TabValorNodos"
                    If e.FormattedValue.ToString = "" Then
                        ' A blank node value is stored as 0, unlike the arc matrices.
                        MatrizCostNodo(fila) = 0 ' sin_valor
                    Else
                        MatrizCostNodo(fila) = CSng(e.FormattedValue.ToString)
                    End If
                Case "TabMinimoArcos"
                    ' Si se ha dado un cambio...
                    ' Valores de la matriz de costes
                    If e.FormattedValue.ToString = "" Then
                        ' An empty cell stores -10 ^ 18, which is -1E+18 as Single, as the "no
                        ' value" marker for the arc matrices. A -1E+18 in a matrix therefore means
                        ' the cell was left blank, not that it is a real bound.
                        MatrizMinArco(columna - 1, fila) = -10 ^ 18 'sin_valor
                    Else
                        ' The matrix is indexed (grid column - 1, grid row), because grid column 1
                        ' belongs to node 0. Editing row 2, column 1 writes MatrizMinArco(0, 2).
                        ' CSng throws on text that is not a number in the current culture.
                        MatrizMinArco(columna - 1, fila) = CSng(e.FormattedValue.ToString)
                    End If
                Case "TabMaximoArcos"
                    ' Si se ha dado un cambio...
                    ' Valores de la matriz de costes
                    If e.FormattedValue.ToString = "" Then
                        MatrizMaxArco(columna - 1, fila) = -10 ^ 18 'sin_valor
                    Else
                        MatrizMaxArco(columna - 1, fila) = CSng(e.FormattedValue.ToString)
                    End If
                Case "TabCosteArcos"
                    ' Si se ha dado un cambio...
                    ' Valores de la matriz de costes
                    If e.FormattedValue.ToString = "" Then
                        MatrizCostArco(columna - 1, fila) = -10 ^ 18 'sin_valor
                    Else
                        MatrizCostArco(columna - 1, fila) = CSng(e.FormattedValue.ToString)
                    End If
            End Select
            Catch ex As Exception
                e.Cancel = True
            End Try
        End If
    End Sub
    Private Sub DGTabla_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGTabla.CellValueChanged
    End Sub

    Private Sub DataGrid_DataError(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) _
 Handles DGTabla.DataError
        ' When the grid rejects typed text, the editor text is put back to the cell's stored
        ' value. It is emptied instead when that value is DBNull, so the bad entry is discarded.
        Dim Valor As Object
        Dim Valor1 As Object
        Valor = DGTabla.CurrentCell.Value
        Valor1 = DGTabla.EditingControl.Text
        ' Verificamos si el valor es del tipo del valor actual de la celda
        ' y no es ind ó inf
        If Valor1.GetType() Is DGTabla.CurrentCell.GetType() Then
            Exit Sub
        Else
            ' Si no es del tipo del valor de la celda que pretendemos modificar
            ' Asignamos al control de edición el valor actual de la celda
            ' porque la entrada es errónea
            ' Verificamos si el valor de la celda es DBNull
            If Valor Is [DBNull].Value Then
                ' Eliminamos el contenido de la celda o ponemos cadena vacía
                DGTabla.EditingControl.Text = vbNullString
            Else
                ' Volvemos a mostrar el valor anterior de la celda
                DGTabla.EditingControl.Text = DGTabla.CurrentCell.Value
            End If
        End If
    End Sub
    Private Sub DataGrid_EditingControlShowing(ByVal sender As Object, _
ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
 Handles DGTabla.EditingControlShowing
        ' EditandoCelda counts edits started and is never reset here.
        EditandoCelda = EditandoCelda + 1
        CeldaX = DGTabla.CurrentCell.ColumnIndex
        CeldaY = DGTabla.CurrentCell.RowIndex
        ' A negative index means a header cell, and the matching status field is then cleared.
        ' StatusBar must have items 0, 1, 3 and 4; item 2 is not touched.
        If CeldaY >= 0 Then
            StatusBar.Items(0).Text = "fila=" & CeldaY
        Else
            StatusBar.Items(0).Text = ""
        End If
        If CeldaX >= 0 Then
            StatusBar.Items(1).Text = "col=" & CeldaX
        Else
            StatusBar.Items(1).Text = ""
        End If
        If CeldaY >= 0 Then
            ' Cabecera1 needs an entry for every grid row.
            StatusBar.Items(3).Text = Cabecera1(CeldaY)
        Else
            StatusBar.Items(3).Text = ""
        End If
        If CeldaX >= 1 And TabControlTabla.SelectedTab.Name <> "TabValorNodos" Then
            ' On the arc tabs, column CeldaX belongs to node CeldaX - 1.
            StatusBar.Items(4).Text = Cabecera1(CeldaX - 1)
        Else
            StatusBar.Items(4).Text = ""
        End If
        ' Deleting a node from the table is offered only while a name cell is being edited and
        ' more than one node exists, so the last node cannot be removed this way.
        If CeldaX = 0 And CeldaY >= 0 And TotalNodos > 1 Then
            btnTablaBorrarNodo.Enabled = True
        Else
            btnTablaBorrarNodo.Enabled = False
        End If
    End Sub
    Private Sub DataGrid_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DGTabla.KeyPress
    End Sub
    Private Sub DataGrid_Leave(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles DGTabla.Leave
    End Sub
    Private Sub TabControlTabla_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles TabControlTabla.MouseClick
        ' The table is redrawn whenever the tab strip is clicked, so it shows the matrix of the
        ' selected tab.
        Call DibujaTabla()
    End Sub
    Public Sub CambiaValorColorCeldaDG(ByRef mygrid As DataGridView, _
                                ByVal i As Integer, _
                                ByVal j As Integer, _
                                ByVal valor As Object, _
                                ByVal ColorFondo As Color, _
                                ByVal Colorea As Boolean)
        ' Cambiar valor celda DataGrid
        Dim fila As New DataGridViewRow
        ' i is the row index and j the column index.
        fila = mygrid.Rows(i)
        ' Asigna nuevamente el valor para los cambios de estilo y redibuje
        fila.Cells(j).Value = valor
        ' Decidimos si se colorea la celda
        If Colorea Then
            fila.Cells(j).Style.BackColor = ColorFondo
        End If
    End Sub
#End Region
#Region " Controla botones undo & redo "
    Private Sub btnDeshacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeshacer.Click
        ' Deshacer cambios realizados
        Call Deshacer()
        ' Undo stays enabled only while Actual_Undo is greater than 1.
        If Actual_Undo <= 1 Then
            btnDeshacer.Enabled = False
        Else
            btnDeshacer.Enabled = True
        End If
    End Sub
    Private Sub btnRehacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRehacer.Click
        ' Rehacer cambios deshechos
        Call Rehacer()
        ' Only the undo button is updated after a redo; btnRehacer is left as it was.
        If Actual_Undo <= 1 Then
            btnDeshacer.Enabled = False
        Else
            btnDeshacer.Enabled = True
        End If
    End Sub


#End Region

    ' Ayuda web y manual
    Private Sub mnuAyudaWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAyudaWeb.Click
        ' Start is Process.Start, imported at file level. It hands the address to the shell, which
        ' opens the default browser.
        Start("http://calvavan-help.example/doku.php?id=manual")
    End Sub
    Private Sub mnuComprarLibro_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles mnuComprarLibro.Click
        Start("http://calvavan-help.example/doku.php?id=libro")
    End Sub
    ' Web de Twitter
    Private Sub GrafossoftEnTwitterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles GrafossoftEnTwitterToolStripMenuItem.Click
        Start("http://twitter.com/example_account")
    End Sub
End Class
