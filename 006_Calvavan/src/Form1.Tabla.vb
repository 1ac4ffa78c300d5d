' Part of the main form: it turns the drawn graph (Nodos, Arcos) into node-by-node matrices and
' shows them in the DGTabla grid. It also handles the file, edit and tabular-mode menus, aligns
' selected nodes, resets default settings and recolors arcs from a Dijkstra result. State shared
' with the rest of the form is TotalNodos, TotalArcos, Nodos, Arcos, Grafico, Cabecera1,
' MatrizCostNodo and the three arc matrices MatrizMinArco, MatrizMaxArco and MatrizCostArco. A
' matrix cell holds -1.0E+18F where no arc exists, and the grid shows it as blank. Grafo_Matrices,
' or the blank setup in mnuEdicionTabular_Click, must size and fill the matrices before
' DibujaTabla reads them.
Imports Dijkstra
Imports BellmanFord
Imports Kruskal
Imports Prim
Imports FordFulkerson
Imports FloydWarshall

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Tabla"

    ''' <summary>
    ''' Rebuilds the grid from scratch for the selected tab. It switches to CellSelect before any
    ''' column exists and lets the fill routine add columns. It then marks every column NotSortable
    ''' before switching to ColumnHeaderSelect, because WinForms throws when a column with automatic
    ''' sorting exists under ColumnHeaderSelect.
    ''' </summary>
    Public Sub DibujaTabla()
        ModoTabla()
        Me.Cursor = Cursors.WaitCursor   'Cursor de espera
        pgbstatus.Value = 0
        pgbstatus.Visible = True

        Dim i As Integer
        TabControlTabla.Visible = True
        DGTabla.Visible = False
        'preparacion de propiedades de datagrid para pasar datos
        ' No cell edit stays open or opens while the grid is rebuilt: a pending edit would be
        ' committed while its rows are removed, and the first row added becomes the current cell,
        ' where an edit opened while still empty would later write "" over its value.
        DGTabla.CancelEdit()
        DGTabla.EditMode = DataGridViewEditMode.EditProgrammatically
        DGTabla.ScrollBars = ScrollBars.Both
        DGTabla.AllowUserToAddRows = False
        DGTabla.AllowUserToDeleteRows = False
        DGTabla.AllowUserToResizeRows = False
        DGTabla.AllowUserToResizeColumns = False
        DGTabla.RowHeadersVisible = True
        DGTabla.CellBorderStyle = DataGridViewCellBorderStyle.Single
        DGTabla.DataSource = Nothing
        ' CellSelect must be in force before columns are added, since new text columns default to
        ' automatic sorting, which ColumnHeaderSelect does not allow.
        DGTabla.SelectionMode = DataGridViewSelectionMode.CellSelect
        DGTabla.ColumnCount = 0
        DGTabla.RowCount = 0
        DGTabla.Columns.Clear()
        DGTabla.Rows.Clear()

        ' A tab name not listed here fills nothing, which leaves an empty grid.
        Select Case TabControlTabla.SelectedTab.Name
            Case "TabValorNodos"
                RellenaDGTabla_CosteNodos()
            Case "TabMinimoArcos"
                RellenaDGTabla_MinimoArcos()
            Case "TabMaximoArcos"
                RellenaDGTabla_MaximoArcos()
            Case "TabCosteArcos"
                RellenaDGTabla_CosteArcos()
        End Select

        'Evitar filas/columnas ordenables
        For i = 0 To DGTabla.Columns.Count - 1
            DGTabla.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next i

        ' Allowed only now that no column sorts automatically; moving this above the sorting loop
        ' would throw.
        DGTabla.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        DGTabla.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
        DGTabla.EditMode = DataGridViewEditMode.EditOnEnter
        TabControlTabla.Visible = True
        DGTabla.Visible = True
        ' Mono no ajusta el ancho de las columnas (AllCells) mientras la tabla está oculta.
        DGTabla.AutoResizeColumns()
        pgbstatus.Visible = False

        Me.Cursor = Cursors.Default  'Cursor normal
    End Sub

    ''' <summary>
    ''' Builds a two-column list with one row per node: column 0 holds the label from Cabecera1 on
    ''' light blue, and column 1 holds the node value from MatrizCostNodo. With TotalNodos = 0 the
    ''' grid gets both columns and no rows.
    ''' </summary>
    Public Sub RellenaDGTabla_CosteNodos()
        Dim i As Integer
        Dim j As Integer
        DGTabla.Columns.Clear()         'Limpiamos el DataGrid
        'anyadimos 2 Columnas al DataGrid
        For j = 0 To 1
            DGTabla.Columns.Add(j, "")
            DGTabla.Columns(j).DefaultCellStyle.BackColor = Color.WhiteSmoke
        Next
        'anyadimos filas segun el numero de nodos
        For i = 0 To (TotalNodos - 1)
            DGTabla.Rows.Add()
        Next
        ' le damos cabeceras
        DGTabla.Columns.Item(0).HeaderText = "Nodos"
        DGTabla.Columns.Item(1).HeaderText = "Valor"
        DGTabla.Columns.Item(0).ValueType = GetType(String)
        ' Typing the value column as Single lets the grid treat node values as numbers rather than
        ' text.
        DGTabla.Columns.Item(1).ValueType = GetType(Single)
        'cargamos los datos
        j = 0
        For i = 0 To (TotalNodos - 1)
            CambiaValorColorCeldaDG(DGTabla, i, j, Cabecera1(i), Color.LightBlue, True)
        Next
        j = 1
        For i = 0 To (TotalNodos - 1)
            CambiaValorColorCeldaDG(DGTabla, i, j, MatrizCostNodo(i), Color.White, True)
        Next
    End Sub

    ''' <summary>
    ''' Builds an origin-by-destination table of arc minimums. Column 0 carries the row's node
    ''' label, and column j, headed by Cabecera1(j - 1), is destination node j - 1.
    ''' RellenaMatrices_apartirde_Arcos stores the arc from a to b at (b, a), so the cell at row i,
    ''' column j reads MatrizMinArco(j - 1, i). For example, an arc from node 0 to node 2 sits in
    ''' MatrizMinArco(2, 0) and shows at row 0, column 3.
    ''' </summary>
    Public Sub RellenaDGTabla_MinimoArcos()
        Dim i As Integer
        Dim j As Integer
        Dim ValorCelda As Object
        DGTabla.Columns.Clear()         'Limpiamos el DataGrid
        'anyadimos Columnas al DataGrid
        'i --> filas  j --->Columnas
        For j = 0 To TotalNodos
            DGTabla.Columns.Add(j, "")
            DGTabla.Columns(j).DefaultCellStyle.BackColor = Color.White
        Next
        'anyadimos filas segun el numero de nodos
        For i = 0 To (TotalNodos - 1)
            DGTabla.Rows.Add()
        Next
        ' le damos cabeceras
        DGTabla.Columns.Item(0).HeaderText = "Origen\Destino"
        DGTabla.Columns.Item(0).ValueType = GetType(String)
        For j = 1 To TotalNodos
            DGTabla.Columns.Item(j).HeaderText = Cabecera1(j - 1)
            DGTabla.Columns.Item(j).ValueType = GetType(Single)
        Next
        'cargamos los datos
        j = 0
        For i = 0 To (TotalNodos - 1)
            CambiaValorColorCeldaDG(DGTabla, i, j, Cabecera1(i), Color.LightBlue, True)
        Next

        For j = 1 To TotalNodos
            For i = 0 To (TotalNodos - 1)
                ' -1.0E+18F marks a pair with no arc; such cells get Nothing and stay blank
                ' instead of showing the sentinel.
                If MatrizMinArco(j - 1, i) <> -1.0E+18F Then
                    ValorCelda = MatrizMinArco(j - 1, i)
                Else
                    ValorCelda = Nothing
                End If
                ' Diagonal cells, a node to itself, are shaded WhiteSmoke to set them apart from
                ' the other pairs.
                If i = (j - 1) Then
                    CambiaValorColorCeldaDG(DGTabla, i, j, ValorCelda, Color.WhiteSmoke, True)
                Else
                    CambiaValorColorCeldaDG(DGTabla, i, j, ValorCelda, Color.White, True)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Same layout, transposed reading and sentinel handling as RellenaDGTabla_MinimoArcos, but the
    ''' values come from MatrizMaxArco.
    ''' </summary>
    Public Sub RellenaDGTabla_MaximoArcos()
        Dim i As Integer
        Dim j As Integer
        Dim ValorCelda As Object
        DGTabla.Columns.Clear()         'Limpiamos el DataGrid
        'anyadimos Columnas al DataGrid
        'i --> filas  j --->Columnas
        For j = 0 To TotalNodos
            DGTabla.Columns.Add(j, "")
            DGTabla.Columns(j).DefaultCellStyle.BackColor = Color.White
        Next
        'anyadimos filas segun el numero de nodos
        For i = 0 To (TotalNodos - 1)
            DGTabla.Rows.Add()
        Next
        ' le damos cabeceras
        DGTabla.Columns.Item(0).HeaderText = "Origen\Destino"
        DGTabla.Columns.Item(0).ValueType = GetType(String)
        For j = 1 To TotalNodos
            DGTabla.Columns.Item(j).HeaderText = Cabecera1(j - 1)
            DGTabla.Columns.Item(j).ValueType = GetType(Single)
        Next
        'cargamos los datos
        j = 0
        For i = 0 To (TotalNodos - 1)
            CambiaValorColorCeldaDG(DGTabla, i, j, Cabecera1(i), Color.LightBlue, True)

        Next

        For j = 1 To TotalNodos
            For i = 0 To (TotalNodos - 1)
                If MatrizMaxArco(j - 1, i) <> -1.0E+18F Then
                    ValorCelda = MatrizMaxArco(j - 1, i)
                Else
                    ValorCelda = Nothing
                End If
                If i = (j - 1) Then
                    CambiaValorColorCeldaDG(DGTabla, i, j, ValorCelda, Color.WhiteSmoke, True)
                Else
                    CambiaValorColorCeldaDG(DGTabla, i, j, ValorCelda, Color.White, True)
                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' Same layout, transposed reading and sentinel handling as RellenaDGTabla_MinimoArcos, but the
    ''' values come from MatrizCostArco.
    ''' </summary>
    Public Sub RellenaDGTabla_CosteArcos()
        Dim i As Integer
        Dim j As Integer
        Dim ValorCelda As Object
        DGTabla.Columns.Clear()         'Limpiamos el DataGrid
        'anyadimos Columnas al DataGrid
        'i --> filas  j --->Columnas
        For j = 0 To TotalNodos
            DGTabla.Columns.Add(j, "")
            DGTabla.Columns(j).DefaultCellStyle.BackColor = Color.White
        Next
        'anyadimos filas segun el numero de nodos
        For i = 0 To (TotalNodos - 1)
            DGTabla.Rows.Add()
        Next
        ' le damos cabeceras
        DGTabla.Columns.Item(0).HeaderText = "Origen\Destino"
        DGTabla.Columns.Item(0).ValueType = GetType(String)
        For j = 1 To TotalNodos
            DGTabla.Columns.Item(j).HeaderText = Cabecera1(j - 1)
            DGTabla.Columns.Item(j).ValueType = GetType(Single)
        Next
        'cargamos los datos
        j = 0
        For i = 0 To (TotalNodos - 1)
            CambiaValorColorCeldaDG(DGTabla, i, j, Cabecera1(i), Color.LightBlue, True)
        Next

        For j = 1 To TotalNodos
            For i = 0 To (TotalNodos - 1)
                If MatrizCostArco(j - 1, i) <> -1.0E+18F Then
                    ValorCelda = MatrizCostArco(j - 1, i)
                Else
                    ValorCelda = Nothing
                End If
                If i = (j - 1) Then
                    CambiaValorColorCeldaDG(DGTabla, i, j, ValorCelda, Color.WhiteSmoke, True)
                Else
                    CambiaValorColorCeldaDG(DGTabla, i, j, ValorCelda, Color.White, True)
                End If

            Next

        Next
    End Sub

    ''' <summary>
    ''' Sizes the label array and matrices to TotalNodos and sets every matrix cell to the no-arc
    ''' sentinel, then copies each arc in. The second pass calls RellenaMatrices_apartirde_Arcos for
    ''' every ordered pair, and each call scans all arcs, so the work grows as nodes squared times
    ''' arcs. NodosMatriz is left equal to TotalNodos; mnuArchivoAbrir_Click tests it to decide
    ''' whether to warn.
    ''' </summary>
    Public Sub Grafo_Matrices()

        Dim i As Long
        Dim j As Long

        NodosMatriz = TotalNodos

        'declaracion de dimensiones
        ReDim MatrizMinArco(NodosMatriz - 1, NodosMatriz - 1)
        ReDim MatrizMaxArco(NodosMatriz - 1, NodosMatriz - 1)
        ReDim MatrizCostArco(NodosMatriz - 1, NodosMatriz - 1)
        ReDim Cabecera1(NodosMatriz - 1)
        ReDim MatrizCostNodo(NodosMatriz - 1)
        'rellenar matrices,  primero i --> filas  j --->Columnas

        For i = 0 To (NodosMatriz - 1)
            Cabecera1(i) = Nodos(i).Texto
            ' The node value is stored as its text form.
            MatrizCostNodo(i) = Nodos(i).Valor.ToString
            For j = 0 To (NodosMatriz - 1)
                ' Initialization must come first: pairs that no arc touches keep this value, which
                ' the table fill routines turn into blank cells.
                MatrizMinArco(i, j) = -1.0E+18F
                MatrizMaxArco(i, j) = -1.0E+18F
                MatrizCostArco(i, j) = -1.0E+18F
            Next
        Next

        For i = 0 To (NodosMatriz - 1)
            Cabecera1(i) = Nodos(i).Texto
            MatrizCostNodo(i) = Nodos(i).Valor.ToString
            For j = 0 To (NodosMatriz - 1)
                RellenaMatrices_apartirde_Arcos(j, i)
            Next
        Next i

    End Sub

    ''' <summary>
    ''' Copies the minimum, maximum and cost of an arc from n1 to n2 into row n2, column n1, a
    ''' transposed layout that the table fill routines undo. If several arcs join the same ordered
    ''' pair, the one latest in Arcos overwrites the others; if none does, the cells keep their
    ''' previous value.
    ''' </summary>
    Public Sub RellenaMatrices_apartirde_Arcos(ByVal n1 As Long, ByVal n2 As Long)
        Dim i As Long
        For i = 0 To (TotalArcos - 1)
            If (Arcos(i).Nd1 = n1 And Arcos(i).Nd2 = n2) Then
                MatrizMinArco(n2, n1) = Arcos(i).Min
                MatrizMaxArco(n2, n1) = Arcos(i).Max
                MatrizCostArco(n2, n1) = Arcos(i).Coste
            End If
        Next i
    End Sub

#End Region

#Region "Funciones Varias"

    ''' <summary>
    ''' Resets the Grafico settings and the selection colors to their defaults. Being Shared, it has
    ''' no form instance of its own, so it creates a Form1 only to read Panel1's font.
    ''' </summary>
    Shared Sub OpcionesporDefecto()

        Dim F1 As New Form1

        With Grafico
            'Sección Configuración
            .Zoom = 1
            .Rejilla = 40
            .Iman = True
            .MostrarRejilla = True
            .TapizX = 800
            .TapizY = 800
            .ColorRejilla = Color.LightGray
            .ColorTapiz = Color.White
            .MostrarImagenTapiz = False
            .ImagenTapiz = ""

            'Sección Estilos
            'Estilos nodos
            .Fuente = F1.Panel1.Font
            .TrazoNodo = 1.0
            .RadioNodo = 15
            .ColNodo = Color.LightSteelBlue
            .textoNodo = True
            .costNodo = True
            .EstiloNodo = 0
            'Estilos arcos
            .minArco = True
            .maxArco = True
            .costArco = True
            .TrazoArco = 1.0
            .EstiloFlechaArco = 1
            .BArco = False
            .ColArco = Color.Black

            'Sección Formatos
            .Extension = ".graphML"
        End With

        ColNd1S = Color.Gold
        ColNd2S = Color.Firebrick
        ' ARGB 255,255,255,0 is opaque yellow, used for both a selected node and a selected arc.
        ColNodoSel = Color.FromArgb(255, 255, 255, 0)
        ColArcoSel = Color.FromArgb(255, 255, 255, 0)

    End Sub

    ''' <summary>
    ''' Returns True as soon as one node has no arc to a different node; a self-loop alone does not
    ''' count as a connection. For example, three nodes with arcs 0→1 and 2→2 give True at node 2.
    ''' With no nodes it returns False, and with nodes but no arcs it returns True.
    ''' </summary>
    Function ExistenNodosSueltos() As Boolean

        Dim b As Boolean
        Dim i As Long
        Dim j As Long

        For i = 0 To (TotalNodos - 1)
            b = False
            For j = 0 To (TotalArcos - 1)
                ' Not applies after the comparisons, so the test reads: the arc touches node i and
                ' is not a self-loop.
                If (Arcos(j).Nd1 = i Or Arcos(j).Nd2 = i) And
                   Not (Arcos(j).Nd1 = Arcos(j).Nd2) = True Then
                    b = True : Exit For
                End If
            Next j
            If b = False Then
                Return True
            End If
        Next i

        Return False

    End Function

    ''' <summary>
    ''' Comprueba si existe un arco entre dos nodos. 
    ''' </summary>
    ''' <param name="n1">Nodo Inicio</param>
    ''' <param name="n2">Nodo Final</param>
    ''' <returns>Valor Booleano</returns>
    Function ExisteArco(ByVal n1 As Long, ByVal n2 As Long) As Boolean

        ' Direction matters: only an arc with Nd1 = n1 and Nd2 = n2 counts. When none matches, the
        ' function ends without a Return and yields the Boolean default, False.
        Dim i As Long
        For i = 0 To (TotalArcos - 1)
            If Arcos(i).Nd1 = n1 And Arcos(i).Nd2 = n2 Then
                Return True
            End If
        Next i

    End Function

    ''' <summary>
    ''' Comprueba si existe un arco entre dos nodos de forma reversible. 
    ''' </summary>
    ''' <param name="n1">Nodo 1</param>
    ''' <param name="n2">Nodo 2</param>
    ''' <returns>Valor Booleano</returns>
    Function ExisteArcoReves(ByVal n1 As Long, ByVal n2 As Long) As Boolean

        ' Checks only the opposite direction, an arc from n2 to n1; falling through the loop
        ' yields False.
        Dim i As Long
        For i = 0 To (TotalArcos - 1)
            If Arcos(i).Nd1 = n2 And Arcos(i).Nd2 = n1 Then
                Return True
            End If
        Next i

    End Function

#End Region

#Region "Menú Archivo"

    Private Sub mnuEditarNodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditarNodo.Click
        VerPropNodo(Nd2S)
    End Sub

    ''' <summary>
    ''' Opens the properties of the first arc going from Nd1S to Nd2S; when no such arc exists,
    ''' nothing happens.
    ''' </summary>
    Private Sub mnuEditarArco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditarArco.Click
        Dim i As Long
        For i = 0 To TotalArcos - 1
            If Arcos(i).Nd1 = Nd1S And Arcos(i).Nd2 = Nd2S Then
                VerPropArco(i)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Marks the arc as selected and redraws, so the arc is highlighted while the modal dialog is
    ''' open, then clears the selection with -1. An undo snapshot is stored after the dialog
    ''' whatever its result, and the graph is redrawn again.
    ''' </summary>
    Public Sub VerPropArco(id As Long)
        ArcoSel = id
        DibujaGrafo()
        Dim f As New frmPropArco
        f.ShowDialog()
        ArcoSel = -1
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()
    End Sub

    Private Sub mnuArchivoGuardarComo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArchivoGuardarComo.Click
        Dim DirFich As New SaveFileDialog        'Objeto para guardar un fichero
        DirFich.AddExtension = True              'añade la extensión
        DirFich.DefaultExt = ".grf"              'Extensión por defecto
        DirFich.Filter = "GraphML format (*.graphml)|*.graphml|Todos los archivos (*.*)|*.*"
        ' Every branch selects the GraphML filter and extension, so Save As writes GraphML
        ' whatever format the graph was loaded from.
        Select Case Grafico.Extension
            Case ".graphML" : DirFich.FilterIndex = 1 : Grafico.Extension = ".graphML"
            Case Else : DirFich.FilterIndex = 1 : Grafico.Extension = ".graphML"
        End Select
        DirFich.Title = "Guardar Archivo de Grafo"  'titulo barra del cuadro de dialogo
        DirFich.RestoreDirectory = True
        ' Any exception raised by the dialog or by the save ends the handler without a message.
        Try
            If DirFich.ShowDialog() = DialogResult.OK Then
                Grafico.Fichero = DirFich.FileName     'Ponemos el nombre del fichero elegido
                ' Both filter choices save as GraphML through mnuArchivoGuardar_Click, which works
                ' from the Grafico.Fichero and Grafico.Extension values set just above.
                If DirFich.FilterIndex = 1 Then
                    Grafico.Extension = ".graphML"
                    mnuArchivoGuardar_Click(sender, e)
                End If
                If DirFich.FilterIndex = 2 Then
                    Grafico.Extension = ".graphML"
                    mnuArchivoGuardar_Click(sender, e)
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub mnuArchivoAbrir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArchivoAbrir.Click

        ' Confirmation is asked only when there is data to lose; NodosMatriz also covers a table
        ' built in tabular mode.
        If TotalNodos > 0 Or NodosMatriz > 0 Then
            Dim msg As Microsoft.VisualBasic.MsgBoxResult
            msg = MsgBox(" Si abre un fichero, perderá los datos actuales." & vbCrLf & _
                         "¿Desea realmente abrir un fichero?",
                         MsgBoxStyle.YesNo, "Calvavan")
            If msg = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim DirFich As New OpenFileDialog          'Objeto para abrir un fichero del disco
        DirFich.AddExtension = True                'anyade automaticamente la extension
        DirFich.DefaultExt = ".grf"                'Extension que pone por defecto
        'Filtro de archivos: Muestra los ficheros de calvavan (.graphml o .grf) o todos
        DirFich.Filter = "GraphML format (*.graphml)|*.graphml|Fichero de Calvavan (*.grf)|*.grf|Todos los archivos (*.*)|*.*"
        DirFich.FilterIndex = 2                    'Muestra por defecto el filtro segundo
        DirFich.Title = "Abrir Archivo de Grafo"   'Titulo de la barra del cuadro de dialogo
        DirFich.RestoreDirectory = True            'Restaura el directorio inicial al cerrar
        ' This overrides the FilterIndex set above: the dialog opens on the filter of the current
        ' format, and an unknown extension falls back to GraphML.
        Select Case Grafico.Extension
            Case ".graphML" : DirFich.FilterIndex = 1 : Grafico.Extension = ".graphML"
            Case ".grf" : DirFich.FilterIndex = 2 : Grafico.Extension = ".grf"
            Case Else : DirFich.FilterIndex = 1 : Grafico.Extension = ".graphML" 'Ponemos nuestra extensión
        End Select
        ' Cancelling leaves the current graph and Grafico.Fichero unchanged.
        If DirFich.ShowDialog() = DialogResult.OK Then
            Grafico.Fichero = DirFich.FileName      'Ponemos el nombre del fichero elegido
        Else : Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        DGTabla.SelectionMode = DataGridViewSelectionMode.CellSelect   'Como en mnuArchivoNuevo_Click
        DGTabla.Columns.Clear()

        ' Under the first two filters the reader is chosen by the filter alone, so a .grf file
        ' opened under the GraphML filter is parsed as GraphML.
        Select Case DirFich.FilterIndex
            Case 1
                Grafico.Extension = ".graphML"
                LeeFicheroGraphML(Grafico.Fichero)   'Llamamos a la función que lee el GraphML
            Case 2
                Grafico.Extension = ".grf"
                LeeFicheroGRF(Grafico.Fichero)   'Llamamos a la función que lee el fichero GRF
            ' With the all-files filter a .graphml file is parsed as GraphML and any other file as
            ' GRF, while the extension used for the next save becomes .graphML.
            Case Else
                Grafico.Extension = ".graphML"
                If String.Equals(System.IO.Path.GetExtension(Grafico.Fichero), ".graphml", StringComparison.OrdinalIgnoreCase) Then
                    LeeFicheroGraphML(Grafico.Fichero)   'Llamamos a la función que lee el GraphML
                Else
                    LeeFicheroGRF(Grafico.Fichero)   'Llamamos a la función que lee el fichero GRF
                End If
        End Select
        CajaPropiedades.LeeOpciones()

        ' Dimensionar PictureBox al tamaño que tiene tapiz
        PictureBox1.Top = 0
        PictureBox1.Left = 0
        ' The picture box takes the canvas size scaled by zoom; for example, an 800 by 800 canvas
        ' at zoom 1.5 becomes 1200 by 1200 pixels.
        PictureBox1.Width = Grafico.TapizX * Grafico.Zoom
        PictureBox1.Height = Grafico.TapizY * Grafico.Zoom

        ' Clears both selected nodes, since indices from the previous graph no longer apply.
        Nd1S = -1
        Nd2S = -1

        ' The loaded graph is stored as an undo state before it is drawn.
        Guarda_Undo_Redo()

        'Pintamos el dibujo
        DibujaGrafo()
        ModoGrafico()

        ' The ninth status bar item shows the full path of the open file.
        StatusBar.Items(8).Text = Grafico.Fichero
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Acts only when switching from graphical to tabular editing; a click while already in tabular
    ''' mode does nothing. With no nodes it asks for a node count and builds blank matrices;
    ''' otherwise it warns and converts the current graph with Grafo_Matrices. It then draws the
    ''' table and syncs the arc toggle buttons with Grafico.
    ''' </summary>
    Private Sub mnuEdicionTabular_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdicionTabular.Click
        If mnuEdicionGrafica.Checked = True Then
            mnuEdicionTabular.Checked = True
            mnuEdicionGrafica.Checked = False
            If CajaImportar.Visible = True Then CajaImportar.Visible = False
            If CajaExportar.Visible = True Then CajaExportar.Visible = False
            If CajaNuevoAleatorio.Visible = True Then CajaNuevoAleatorio.Visible = False

            If TotalNodos = 0 Then
                ' Preset to 1 as the default offered by frmTotalNodos; after OK it is read back as
                ' the node count.
                NuevoNodosMatriz = 1
                Dim FTN As New frmTotalNodos
                FTN.ShowDialog()
                If FTN.DialogResult = Windows.Forms.DialogResult.OK Then
                    Dim i, j As Long
                    NodosMatriz = NuevoNodosMatriz
                    ' TotalNodos is set too, so DibujaTabla creates one row per node even though
                    ' Nodos itself is not filled here.
                    TotalNodos = NodosMatriz

                    'declaracion de dimensiones
                    ReDim MatrizMinArco(NodosMatriz - 1, NodosMatriz - 1)
                    ReDim MatrizMaxArco(NodosMatriz - 1, NodosMatriz - 1)
                    ReDim MatrizCostArco(NodosMatriz - 1, NodosMatriz - 1)
                    ReDim Cabecera1(NodosMatriz - 1)
                    ReDim MatrizCostNodo(NodosMatriz - 1)
                    'rellenar matrices,  primero i --> filas  j --->Columnas
                    For i = 0 To (NodosMatriz - 1)
                        For j = 0 To (NodosMatriz - 1)
                            ' Every pair starts with no arc, so the new table opens empty.
                            MatrizMinArco(i, j) = -1.0E+18F
                            MatrizMaxArco(i, j) = -1.0E+18F
                            MatrizCostArco(i, j) = -1.0E+18F
                        Next
                    Next
                    Dim rsp As MsgBoxResult = MsgBoxResult.No
                    Dim renumerar As Boolean = False
                    rsp = MsgBox("¿Desea renumerar automáticamente los nodos?", MsgBoxStyle.YesNo)
                    If rsp = MsgBoxResult.Yes Then renumerar = True
                    If renumerar = True Then
                        For i = 0 To (NodosMatriz - 1)
                            ' Renumbering labels the nodes 0, 1, 2 and so on; otherwise Cabecera1
                            ' keeps the defaults left by ReDim.
                            Cabecera1(i) = i
                        Next i
                    End If
                Else
                    Exit Sub
                End If
            Else
                Dim msg As Microsoft.VisualBasic.MsgBoxResult
                msg = MsgBox("La edición tabular del grafo actual supondrá la pérdida de los estilos gráficos del mismo." & vbCrLf & _
                             "¿Desea realmente editar en formato tabla?",
                             MsgBoxStyle.OkCancel, "Calvavan")
                If msg = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
                ' Converts the existing Nodos and Arcos into the matrices that DibujaTabla reads.
                Grafo_Matrices()
            End If
            DibujaTabla()
            DibujaTabla()
            btnTablaminArco.Checked = Grafico.minArco
            btnTablamaxArco.Checked = Grafico.maxArco
            btnTablaCostArco.Checked = Grafico.costArco
        End If
    End Sub

    ''' <summary>
    ''' Alinear los nodos seleccionados en la media de su coordenada Y.
    ''' </summary>
    Public Sub AlinearNodosH()
        'Alineacion Horizontal ---
        Dim i As Long
        ' Sums Y over the nodes with Sel set and divides by TotalNodosSel, which must equal that
        ' count for the result to be the mean. With Iman on, the mean snaps down to the grid: Y
        ' values 50 and 70 average 60, and with Rejilla 40, Int(1.5) gives 1, so both nodes move
        ' to 40.
        Dim suma As Single = 0.0
        For i = 0 To TotalNodos - 1
            If Nodos(i).Sel Then
                suma = suma + Nodos(i).Y
            End If
        Next
        Dim posy As Single = suma / TotalNodosSel
        If Grafico.Iman Then
            posy = Int(posy / Grafico.Rejilla) * Grafico.Rejilla
        End If
        For i = 0 To TotalNodos - 1
            If Nodos(i).Sel Then
                Nodos(i).Y = posy
            End If
        Next
    End Sub

    ''' <summary>
    ''' Alinear los nodos seleccionados en la media de su coordenada X.
    ''' </summary>
    Public Sub AlinearNodosV()
        'Alineacion Vertical ---
        Dim i As Long
        ' Same averaging and downward grid snap as AlinearNodosH, applied to the X coordinate.
        Dim suma As Single = 0.0
        For i = 0 To TotalNodos - 1
            If Nodos(i).Sel Then
                suma = suma + Nodos(i).X
            End If
        Next
        Dim posx As Single = suma / TotalNodosSel
        If Grafico.Iman Then
            posx = Int(posx / Grafico.Rejilla) * Grafico.Rejilla
        End If
        For i = 0 To TotalNodos - 1
            If Nodos(i).Sel Then
                Nodos(i).X = posx
            End If
        Next
    End Sub

#End Region

#Region "Eventos Dijkstra"

    ''' <summary>
    ''' Shows the error text reported by the Dijkstra component in a warning box.
    ''' </summary>
    Private Sub Dijkstra1_Fallo(ByVal TextoError As String) Handles Dijkstra1.Fallo
        MsgBox(TextoError, MsgBoxStyle.Exclamation, "Error en el proceso Dijkstra")
    End Sub

    ''' <summary>
    ''' MatrizArcosMinimos is indexed by origin and then destination, and a 1 marks a pair on the
    ''' shortest path. The graph is copied before recoloring, every arc is reset to black and the
    ''' default stroke, and the marked pairs are highlighted. The result is then stored as the
    ''' solution before the solution box appears.
    ''' </summary>
    Private Sub Dijkstra1_Fin(ByVal TextoRespuesta As String, ByVal MatrizArcosMinimos As Array) Handles Dijkstra1.Fin
        txtResultadosAlgoritmo = ""
        txtResultadosAlgoritmo = TextoRespuesta
        AlgoritmoMILP = False
        ' The snapshot is taken before any arc color changes, so it holds the graph as it was
        ' before the result was applied.
        CopiaGrafoPrevio()
        'Marcar todos los arcos con el color y trazo original
        Dim i, j, k As Integer
        For i = 0 To TotalArcos - 1
            Arcos(i).Col = Color.Black
            Arcos(i).Grosor = Grafico.TrazoArco
        Next
        Grafico.BArco = False
        For j = 0 To UBound(MatrizArcosMinimos, 1)
            For k = 0 To UBound(MatrizArcosMinimos, 2)
                If MatrizArcosMinimos(j, k) = 1 Then
                    'Marcar los arcos camino mas corto
                    For i = 0 To TotalArcos - 1
                        ' Only the first arc found for each marked pair is highlighted; a parallel
                        ' arc with the same ends keeps the default look.
                        If Arcos(i).Nd1 = j And Arcos(i).Nd2 = k Then
                            Arcos(i).Col = CFGColorCaminos
                            Arcos(i).Grosor = CFGTrazoCaminos
                            Exit For
                        End If
                    Next
                End If
            Next
        Next
        DibujaGrafo()
        ModoGrafico()
        ' Copied after the recoloring, so the stored solution carries the highlighted arcs.
        CopiaGrafoSolucion()

        MuestraCajaSolucion()

    End Sub

#End Region

#Region "Eventos BellmanFord"

    ''' <summary>
    ''' Shows the error text reported by the BellmanFord component in a warning box.
    ''' </summary>
    Private Sub BellmanFord1_Fallo(ByVal TextoError As String) Handles BellmanFord1.Fallo
        MsgBox(TextoError, MsgBoxStyle.Exclamation, "Error en el proceso BellmanFord")
    End Sub

#End Region

End Class
