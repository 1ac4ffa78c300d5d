' Event handlers for the graph editor window, in three groups that share the form's fields. The
' first group edits the square arc matrices for the table tab. MatrizMinArco, MatrizMaxArco and
' MatrizCostArco are sized NodosMatriz × NodosMatriz and sit beside the per-node arrays Cabecera1
' and MatrizCostNodo; the handlers delete or resize nodes, keep TotalNodos equal to NodosMatriz,
' and then redraw the grid. The second group sets which layout button is checked and, after the
' user confirms, repositions the nodes, optionally snaps them, records an undo step and redraws.
' The third group rebuilds a node-name array and an adjacency matrix from Nodos and Arcos and runs
' the Dijkstra or Bellman-Ford solver between the selected start node Nd1S and end node Nd2S.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    '***************************************************************************
    '             Generales
    '***************************************************************************


    '------------------------------------------------------------------------
    'Para el Tab de Tabla
    '------------------------------------------------------------------------
    Private ListadoNodosTablero As Integer
    Private Bandera As Boolean
    '***************************************************************************
    '                   Arrays
    '***************************************************************************


    '****************************************************************************
    '            Algoritmo de Dijkstra
    '****************************************************************************


    '****************************************************************************
    '           NodoSeleccionado
    '****************************************************************************


    '****************************************************************************
    '           Algoritmo de Bellman-Ford
    '****************************************************************************

#Region "Tabla"

    ''' <summary>
    ''' Removes one node from the table by closing the gap it leaves in every matrix, then shrinking
    ''' all arrays by one. For example, deleting node 1 of 4 moves entries 2 and 3 down to 1 and 2,
    ''' and drops the leftover at index 3.
    ''' </summary>
    Private Sub btnTablaBorrarNodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaBorrarNodo.Click
        Dim i As Long, j As Long, ok As Boolean, Resp As MsgBoxResult
        Dim NuevoMatrizMinArco(,) As Single
        Dim NuevoMatrizMaxArco(,) As Single
        Dim NuevoMatrizCostoArco(,) As Single

        ' At least one node is always kept, so the matrices are never resized down to an empty
        ' bound of -1.
        If TotalNodos = 1 Then Exit Sub
        ok = False
        ' The question is asked before any data changes. Answering Yes later overwrites Cabecera1
        ' with 0..n-1. Answering No keeps the existing labels, which shift together with their
        ' rows.
        Resp = MsgBox("¿Desea renumerar automáticamente los nodos?", MsgBoxStyle.YesNo)
        If Resp = MsgBoxResult.Yes Then ok = True
        ListadoNodosTablero = CeldaY

        ' Called before anything is shifted, while the grid still matches the old arrays.
        QuitaFocoEdicionDGTabla()

        If ListadoNodosTablero >= 0 And NodosMatriz > 0 Then

            ' When the last row is deleted no shift is needed, because the shrink below drops it
            ' on its own.
            If ListadoNodosTablero < NodosMatriz - 1 Then
                ' Shifts the header and the node cost left from the deleted index. With 4 nodes
                ' and index 1, j runs from 1 to 2.
                For j = ListadoNodosTablero To NodosMatriz - 1 - 1
                    Cabecera1(j) = Cabecera1(j + 1)
                    MatrizCostNodo(j) = MatrizCostNodo(j + 1)
                Next

                ' The column pass runs over every row, including the one being removed, and the
                ' row pass then moves rows up. Together the two passes remove both row k and
                ' column k. Running the row pass first would give the same result.
                For i = 0 To NodosMatriz - 1
                    For j = ListadoNodosTablero To NodosMatriz - 1 - 1
                        MatrizMinArco(i, j) = MatrizMinArco(i, j + 1)
                        MatrizMaxArco(i, j) = MatrizMaxArco(i, j + 1)
                        MatrizCostArco(i, j) = MatrizCostArco(i, j + 1)
                    Next
                Next

                For i = ListadoNodosTablero To NodosMatriz - 1 - 1
                    For j = 0 To NodosMatriz - 1
                        MatrizMinArco(i, j) = MatrizMinArco(i + 1, j)
                        MatrizMaxArco(i, j) = MatrizMaxArco(i + 1, j)
                        MatrizCostArco(i, j) = MatrizCostArco(i + 1, j)
                    Next
                Next
            End If

            ' TotalNodos is set to match the reduced size so that the drawing and analysis code
            ' use the same count as the matrices.
            NodosMatriz -= 1
            TotalNodos = NodosMatriz
            'Dimensiona Matrices nuevas
            ReDim NuevoMatrizMinArco(NodosMatriz - 1, NodosMatriz - 1)
            ReDim NuevoMatrizMaxArco(NodosMatriz - 1, NodosMatriz - 1)
            ReDim NuevoMatrizCostoArco(NodosMatriz - 1, NodosMatriz - 1)

            For i = 0 To NodosMatriz - 1
                For j = 0 To NodosMatriz - 1
                    NuevoMatrizMinArco(i, j) = MatrizMinArco(i, j)
                    NuevoMatrizMaxArco(i, j) = MatrizMaxArco(i, j)
                    NuevoMatrizCostoArco(i, j) = MatrizCostArco(i, j)
                Next
            Next

            'Redimensiona matrices del Form
            ReDim MatrizMinArco(NodosMatriz - 1, NodosMatriz - 1)
            ReDim MatrizMaxArco(NodosMatriz - 1, NodosMatriz - 1)
            ReDim MatrizCostArco(NodosMatriz - 1, NodosMatriz - 1)

            For i = 0 To NodosMatriz - 1
                For j = 0 To NodosMatriz - 1
                    MatrizMinArco(i, j) = NuevoMatrizMinArco(i, j)
                    MatrizMaxArco(i, j) = NuevoMatrizMaxArco(i, j)
                    MatrizCostArco(i, j) = NuevoMatrizCostoArco(i, j)
                Next
            Next

            'redimensiona el cabecera1() y MatrizCostNodo()
            ReDim Preserve Cabecera1(NodosMatriz - 1)
            ReDim Preserve MatrizCostNodo(NodosMatriz - 1)

            If ok Then
                For i = 0 To NodosMatriz - 1
                    Cabecera1(i) = i
                Next
            End If

            ' Redraws the grid from the updated arrays and counts.
            DibujaTabla()
        End If
    End Sub

    ''' <summary>
    ''' Resizes the table to a node count chosen in the frmTotalNodos dialog. Existing cells inside
    ''' both the old and new bounds keep their values. Shrinking drops the trailing rows and
    ''' columns. Growing fills the new cells with a fixed fill value.
    ''' </summary>
    Private Sub btnTablaTotalNodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaTotalNodos.Click
        Dim i As Long, j As Long
        Dim NuevoMatrizMinArco(,) As Single
        Dim NuevoMatrizMaxArco(,) As Single
        Dim NuevoMatrizCostoArco(,) As Single
        Dim ok As Boolean, Resp As MsgBoxResult

        ' The shared field starts at the current size and is read back after the dialog closes, so
        ' the requested size arrives through NuevoNodosMatriz rather than through the dialog
        ' object.
        NuevoNodosMatriz = NodosMatriz
        Dim M As New frmTotalNodos
        M.ShowDialog()
        ok = False
        If M.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Only shrinking asks for confirmation, since it discards data; growing goes ahead
            ' after the renumbering question.
            If NuevoNodosMatriz < NodosMatriz Then
                Resp = MsgBox(" El nuevo tamaño de matriz es más pequeño que antes." & vbNewLine & _
                              " Se perderán las últimas filas y columnas." & vbNewLine & _
                              " ¿Desea continuar con el redimensionamiento de la matriz?", MsgBoxStyle.YesNo, "Calvavan")
                If Resp = MsgBoxResult.No Then Exit Sub
            End If

            ' An unchanged size leaves everything as it is, including the labels.
            If NuevoNodosMatriz = NodosMatriz Then Exit Sub
            Resp = MsgBox("¿Desea renumerar automáticamente los nodos?", MsgBoxStyle.YesNo)
            If Resp = MsgBoxResult.Yes Then ok = True

        Else
            Exit Sub
        End If

        'Dimensiona Matriz Temporales
        ReDim NuevoMatrizMinArco(NodosMatriz - 1, NodosMatriz - 1)
        ReDim NuevoMatrizMaxArco(NodosMatriz - 1, NodosMatriz - 1)
        ReDim NuevoMatrizCostoArco(NodosMatriz - 1, NodosMatriz - 1)

        For i = 0 To NodosMatriz - 1
            For j = 0 To NodosMatriz - 1
                NuevoMatrizMinArco(i, j) = MatrizMinArco(i, j)
                NuevoMatrizMaxArco(i, j) = MatrizMaxArco(i, j)
                NuevoMatrizCostoArco(i, j) = MatrizCostArco(i, j)
            Next
        Next

        'Redimensiona matrices del Form
        ReDim MatrizMinArco(NuevoNodosMatriz - 1, NuevoNodosMatriz - 1)
        ReDim MatrizMaxArco(NuevoNodosMatriz - 1, NuevoNodosMatriz - 1)
        ReDim MatrizCostArco(NuevoNodosMatriz - 1, NuevoNodosMatriz - 1)

        ' When shrinking, every new index also exists in the old matrix, so each cell is copied.
        ' When growing, only indices inside the old bounds are copied. For example, going from 3
        ' to 5 nodes, every cell with i or j equal to 3 or 4 gets the fill value, including (1,4).
        For i = 0 To NuevoNodosMatriz - 1
            For j = 0 To NuevoNodosMatriz - 1
                If NodosMatriz > NuevoNodosMatriz Then
                    MatrizMinArco(i, j) = NuevoMatrizMinArco(i, j)
                    MatrizMaxArco(i, j) = NuevoMatrizMaxArco(i, j)
                    MatrizCostArco(i, j) = NuevoMatrizCostoArco(i, j)
                Else
                    If i <= NodosMatriz - 1 And j <= NodosMatriz - 1 Then
                        MatrizMinArco(i, j) = NuevoMatrizMinArco(i, j)
                        MatrizMaxArco(i, j) = NuevoMatrizMaxArco(i, j)
                        MatrizCostArco(i, j) = NuevoMatrizCostoArco(i, j)
                    Else
                        MatrizMinArco(i, j) = -1000000000000000000
                        MatrizMaxArco(i, j) = -1000000000000000000
                        MatrizCostArco(i, j) = -1000000000000000000
                    End If
                End If
            Next
        Next

        ' The counts are updated only after the copy loops, which use the old NodosMatriz as their
        ' bound.
        NodosMatriz = NuevoNodosMatriz
        TotalNodos = NuevoNodosMatriz
        'Redimensiona el cabecera1() y MatrizCostNodo()
        ReDim Preserve Cabecera1(NodosMatriz - 1)
        ReDim Preserve MatrizCostNodo(NodosMatriz - 1)

        If ok Then
            For i = 0 To NodosMatriz - 1
                Cabecera1(i) = i
            Next
        End If

        ' Redraws the grid at its new size.
        DibujaTabla()
    End Sub

    Private Sub btnTablaCopiarTabla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablaCopiarTabla.Click
        ' GetClipboardContent copies only the selected cells, so everything is selected first, and
        ' the columns too, since Mono copies the header row only for selected columns. The
        ' selection is cleared afterwards so the grid looks unchanged.
        DGTabla.SelectAll()
        For Each Columna As DataGridViewColumn In DGTabla.Columns : Columna.Selected = True : Next
        Clipboard.SetDataObject(DGTabla.GetClipboardContent)
        DGTabla.ClearSelection()
    End Sub

#End Region

#Region "Formato de Nodos"

#Region "Formas de colocación"

    Private Sub btnFormaAleatorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormaAleatorio.Click
        Dim Resp As MsgBoxResult

        ' The check state is set before the empty-graph test and before the confirmation, so the
        ' chosen style stays checked even when nothing is moved.
        btnFormaAleatorio.Checked = True
        btnFormaTablero.Checked = False
        btnFormaCircular.Checked = False
        btnFormaFlujo.Checked = False
        btnFormaOrganico.Checked = False
        btnFormaPersonalizado.Checked = False
        btnFormaArbol.Checked = False
        btnFormaRadial.Checked = False

        If TotalNodos = 0 Then Exit Sub

        ' OK/Cancel confirmation; Cancel leaves the nodes where they are.
        Resp = MsgBox("Esta opción cambiará la ubicación de los nodos de manera aleatoria." & _
                      vbNewLine & _
                      "¿Desea realmente reordenar los nodos?", MsgBoxStyle.OkCancel, "Calvavan")

        If Resp = MsgBoxResult.Cancel Then Exit Sub

        ' The wait cursor covers the layout, snapping and redraw, and it is restored only when the
        ' method reaches its end.
        Cursor = Cursors.WaitCursor
        ' Step order matters: the layout runs first, then snapping when Grafico.Iman is set, and
        ' only then is the undo snapshot taken, so the saved state includes the snapped positions.
        ' Drawing and the switch back to ModoGrafico come last.
        OrdenaAleatorio()
        If Grafico.Iman = True Then Imantar()
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same sequence as the random layout, but it calls OrdenaenTablero.
    ''' </summary>
    Private Sub btnFormaTablero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormaTablero.Click
        Dim Resp As MsgBoxResult

        btnFormaAleatorio.Checked = False
        btnFormaTablero.Checked = True
        btnFormaCircular.Checked = False
        btnFormaFlujo.Checked = False
        btnFormaOrganico.Checked = False
        btnFormaPersonalizado.Checked = False
        btnFormaArbol.Checked = False
        btnFormaRadial.Checked = False

        If TotalNodos = 0 Then Exit Sub

        Resp = MsgBox("Esta opción cambiará la ubicación de los nodos en forma de cuadrícula." & _
                      vbNewLine & _
                      " ¿Desea realmente reordenar los nodos?", MsgBoxStyle.OkCancel, "Calvavan")

        If Resp = MsgBoxResult.Cancel Then Exit Sub

        Cursor = Cursors.WaitCursor

        ' Snapping, the undo snapshot and redrawing follow in the same order as in the other
        ' layout handlers.
        OrdenaenTablero()
        If Grafico.Iman = True Then Imantar()
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same sequence, calling OrdenaenArbol with False.
    ''' </summary>
    Private Sub btnFormaArbol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormaArbol.Click
        Dim Resp As MsgBoxResult

        btnFormaAleatorio.Checked = False
        btnFormaTablero.Checked = False
        btnFormaCircular.Checked = False
        btnFormaFlujo.Checked = False
        btnFormaOrganico.Checked = False
        btnFormaPersonalizado.Checked = False
        btnFormaArbol.Checked = True
        btnFormaRadial.Checked = False

        If TotalNodos = 0 Then Exit Sub

        Resp = MsgBox("Esta opción cambiará la ubicación de los nodos en forma de árbol." & _
                      vbNewLine & _
                      "¿Desea realmente reordenar los nodos?", MsgBoxStyle.OkCancel, "Calvavan")

        If Resp = MsgBoxResult.Cancel Then Exit Sub

        Cursor = Cursors.WaitCursor

        ' The flow layout calls the same routine with True, so the two buttons differ only in this
        ' argument.
        OrdenaenArbol(False)
        If Grafico.Iman = True Then Imantar()
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The confirmation text for this button speaks of a star shape, and the method calls
    ''' OrdenaenEstrella.
    ''' </summary>
    Private Sub btnFormaCircular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormaCircular.Click
        Dim Resp As MsgBoxResult

        btnFormaAleatorio.Checked = False
        btnFormaTablero.Checked = False
        btnFormaCircular.Checked = True
        btnFormaFlujo.Checked = False
        btnFormaOrganico.Checked = False
        btnFormaPersonalizado.Checked = False
        btnFormaArbol.Checked = False
        btnFormaRadial.Checked = False

        If TotalNodos = 0 Then Exit Sub

        Resp = MsgBox("Esta opción cambiará la ubicación de los nodos en forma de estrella." & _
                      vbNewLine & _
                      "¿Desea realmente reordenar los nodos?", MsgBoxStyle.OkCancel, "Calvavan")

        If Resp = MsgBoxResult.Cancel Then Exit Sub

        Cursor = Cursors.WaitCursor

        OrdenaenEstrella()
        If Grafico.Iman = True Then Imantar()
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Tree layout routine with its flag set to True; the rest matches the other layout handlers.
    ''' </summary>
    Private Sub btnFormaFlujo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormaFlujo.Click
        Dim Resp As MsgBoxResult

        btnFormaAleatorio.Checked = False
        btnFormaTablero.Checked = False
        btnFormaCircular.Checked = False
        btnFormaFlujo.Checked = True
        btnFormaOrganico.Checked = False
        btnFormaPersonalizado.Checked = False
        btnFormaArbol.Checked = False
        btnFormaRadial.Checked = False

        If TotalNodos = 0 Then Exit Sub

        Resp = MsgBox("Esta opción cambiará la ubicación de los nodos en forma de flujo." & _
                      vbNewLine & _
                      "¿Desea realmente reordenar los nodos?", MsgBoxStyle.OkCancel, "Calvavan")

        If Resp = MsgBoxResult.Cancel Then Exit Sub

        Cursor = Cursors.WaitCursor


        OrdenaenArbol(True)
        If Grafico.Iman = True Then Imantar()
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The organic layout uses OrdenaenForceDirect and has a stricter precondition than the other
    ''' layouts.
    ''' </summary>
    Private Sub btnFormaOrganico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormaOrganico.Click
        Dim Resp As MsgBoxResult

        btnFormaAleatorio.Checked = False
        btnFormaTablero.Checked = False
        btnFormaCircular.Checked = False
        btnFormaFlujo.Checked = False
        btnFormaOrganico.Checked = True
        btnFormaPersonalizado.Checked = False
        btnFormaArbol.Checked = False
        btnFormaRadial.Checked = False

        ' It needs at least two nodes and at least one arc. Otherwise only the check state changes
        ' and no confirmation is shown.
        If TotalNodos < 2 Or TotalArcos < 1 Then Exit Sub

        Resp = MsgBox("Esta opción cambiará la ubicación de los nodos hacia una representación orgánica." & _
                      vbNewLine & _
                      "¿Desea realmente reordenar los nodos?", MsgBoxStyle.OkCancel, "Calvavan")

        If Resp = MsgBoxResult.Cancel Then Exit Sub

        Cursor = Cursors.WaitCursor

        OrdenaenForceDirect()
        If Grafico.Iman = True Then Imantar()
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The custom style only marks its button. It moves no nodes and records no undo step.
    ''' </summary>
    Private Sub btnFormaPersonalizado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormaPersonalizado.Click

        btnFormaAleatorio.Checked = False
        btnFormaTablero.Checked = False
        btnFormaCircular.Checked = False
        btnFormaFlujo.Checked = False
        btnFormaOrganico.Checked = False
        btnFormaPersonalizado.Checked = True
        btnFormaArbol.Checked = False
        btnFormaRadial.Checked = False

    End Sub

    ''' <summary>
    ''' Same sequence as the other layouts, calling OrdenaRadial.
    ''' </summary>
    Private Sub btnFormaRadial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormaRadial.Click
        Dim Resp As MsgBoxResult

        btnFormaAleatorio.Checked = False
        btnFormaTablero.Checked = False
        btnFormaCircular.Checked = False
        btnFormaFlujo.Checked = False
        btnFormaOrganico.Checked = False
        btnFormaPersonalizado.Checked = False
        btnFormaArbol.Checked = False
        btnFormaRadial.Checked = True

        If TotalNodos = 0 Then Exit Sub

        Resp = MsgBox("Esta opción cambiará la ubicación de los nodos en forma radial." & _
                      vbNewLine & _
                      "¿Desea realmente reordenar los nodos?", MsgBoxStyle.OkCancel, "Calvavan")

        If Resp = MsgBoxResult.Cancel Then Exit Sub

        Cursor = Cursors.WaitCursor

        OrdenaRadial()
        If Grafico.Iman = True Then Imantar()
        Guarda_Undo_Redo()
        DibujaGrafo()
        ModoGrafico()

        Cursor = Cursors.Default

    End Sub

#End Region

#End Region

#Region "Optimización"

#Region "Caminos más cortos"
    '----------------------------------------------------------------------------
    '           Algoritmo de Dijkstra
    '----------------------------------------------------------------------------
    Private Sub btnAnDijkstraCM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAnDijkstraCM.Click
        ' Runs Dijkstra for the minimum path from Nd1S to Nd2S. Both nodes must be selected (-1
        ' means none), and arc costs must be enabled. Otherwise the handler shows a message and
        ' returns. The node and arc matrices are rebuilt on each click, so they always reflect the
        ' current graph.
        Dim i As Long, j As Long, MiMatrizNodos() As String, MiMatrizArcos(,) As Single
        If Nd1S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de Dijkstra (Camino mínimo) debe seleccionar" & vbNewLine & _
                   "un nodo inicio con el botón izquierdo del ratón.", _
                   MsgBoxStyle.Information, "Algoritmo de Dijkstra")
        ElseIf Nd2S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de Dijkstra (Camino mínimo) debe seleccionar" & vbNewLine & _
                    "un nodo fin con el botón derecho del ratón.", _
                    MsgBoxStyle.Information, "Algoritmo de Dijkstra")
        ElseIf Grafico.costArco = False Then
            MsgBox("Para ejecutar el Algoritmo de Dijkstra (Camino mínimo) debe activar la opción Coste" & vbNewLine & _
                    "de los arcos del grafo en el menú Formato/Opciones/Arcos.", _
                    MsgBoxStyle.Information, "Algoritmo de Dijkstra")
        Else
            'Matriz de Nodos (MiMatrizNodos)
            ReDim MiMatrizNodos(TotalNodos - 1)
            ' Position i in the name array matches node index i, which is also the row and column
            ' index used in the arc matrix.
            For i = 0 To TotalNodos - 1
                MiMatrizNodos(i) = Nodos(i).Texto
            Next

            'Matriz de Arcos (MiMatrizArcos)
            ReDim MiMatrizArcos(TotalNodos - 1, TotalNodos - 1)

            For i = 0 To TotalNodos - 1
                For j = 0 To TotalNodos - 1
                    ' -1 marks a pair with no arc for this solver.
                    MiMatrizArcos(i, j) = -1
                Next
            Next

            ' Each arc's Nd1 and Nd2 are used directly as matrix indices, so they must lie in
            ' 0..TotalNodos-1. When two arcs join the same ordered pair, the later one in Arcos
            ' overwrites the earlier cost.
            For i = 0 To TotalArcos - 1
                If Arcos(i).Nd1 = Arcos(i).Nd2 Then
                    ' Self-loops are stored as -1, so the solver sees them the same as a missing
                    ' arc.
                    MiMatrizArcos(Arcos(i).Nd1, Arcos(i).Nd2) = -1

                Else
                    MiMatrizArcos(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste

                End If
            Next

            ' Both matrices are assigned before Inicio, which receives the start node, the end
            ' node and a flag that is False here.
            Dijkstra1.MatrizNodos = MiMatrizNodos
            Dijkstra1.MatrizArcos = MiMatrizArcos

            Dijkstra1.Inicio(Nd1S, Nd2S, False) 'Camino mínimo

        End If
    End Sub

    ''' <summary>
    ''' Identical to the minimum-path handler, except that it calls Inicio with True for the
    ''' critical (maximum) path.
    ''' </summary>
    Private Sub btnAnDijkstraCC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAnDijkstraCC.Click
        Dim i As Long, j As Long, MiMatrizNodos() As String, MiMatrizArcos(,) As Single
        If Nd1S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de Dijkstra (Camino crítico - máximo) debe seleccionar" & vbNewLine & _
                   "un nodo inicio con el botón izquierdo del ratón.", _
                   MsgBoxStyle.Information, "Algoritmo de Dijkstra")
        ElseIf Nd2S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de Dijkstra (Camino crítico - máximo) debe seleccionar" & vbNewLine & _
                   "un nodo fin con el botón derecho del ratón.", _
                   MsgBoxStyle.Information, "Algoritmo de Dijkstra")

        ElseIf Grafico.costArco = False Then
            MsgBox("Para ejecutar el Algoritmo de Dijkstra (Camino crítico - máximo) debe activar la opción Coste" & vbNewLine & _
                   "de los arcos del grafo en el menú Formato/Opciones/Arcos.", _
                   MsgBoxStyle.Information, "Algoritmo de Dijkstra")

        Else
            'Matriz de Nodos (MiMatrizNodos)
            ReDim MiMatrizNodos(TotalNodos - 1)
            For i = 0 To TotalNodos - 1
                MiMatrizNodos(i) = Nodos(i).Texto
            Next

            'Matriz de Arcos (MiMatrizArcos)
            ReDim MiMatrizArcos(TotalNodos - 1, TotalNodos - 1)

            ' -1 again marks a pair with no arc, and self-loops below are written as the same
            ' value.
            For i = 0 To TotalNodos - 1
                For j = 0 To TotalNodos - 1
                    MiMatrizArcos(i, j) = -1
                Next
            Next

            For i = 0 To TotalArcos - 1
                If Arcos(i).Nd1 = Arcos(i).Nd2 Then
                    MiMatrizArcos(Arcos(i).Nd1, Arcos(i).Nd2) = -1

                Else
                    MiMatrizArcos(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste

                End If

            Next


            Dijkstra1.MatrizNodos = MiMatrizNodos
            Dijkstra1.MatrizArcos = MiMatrizArcos

            ' The True flag is the only difference from the minimum-path call.
            Dijkstra1.Inicio(Nd1S, Nd2S, True) 'Camino crítico
        End If
    End Sub
#End Region

#Region "Flujo máximo"

    '*************************************************************************
    '               Algoritmo de Bellman-Ford
    '*************************************************************************
    Private Sub btnAnBellmanFordCmin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAnBellmanFordCmin.Click
        ' Bellman-Ford for the minimum path between the selected origin and destination. The
        ' checks and the node array match the Dijkstra handlers, but absent arcs are filled with a
        ' large positive value instead of -1.
        Dim i As Long, j As Long, MiMatrizNodos() As String, MiMatrizArcos(,) As Single
        If Nd1S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de BellmanFord (camino mínimo) debe seleccionar" & vbNewLine & _
                    "un nodo origen con el botón izquierdo del ratón.", _
                    MsgBoxStyle.Information, "Algoritmo de BellmanFord")

        ElseIf Nd2S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de BellmanFord (camino mínimo) debe seleccionar" & vbNewLine & _
                   "un nodo destino con el botón derecho del ratón.", _
                   MsgBoxStyle.Information, "Algoritmo de BellmanFord")

        ElseIf Grafico.costArco = False Then
            MsgBox("Para ejecutar el Algoritmo de BellmanFord (camino mínimo) debe activar la opción Coste" & vbNewLine & _
                   "de los arcos del grafo en el menú Formato/Opciones/Arcos.", _
                   MsgBoxStyle.Information, "Algoritmo de BellmanFord")

        Else
            'Matriz de Nodos (MiMatrizNodos)
            ReDim MiMatrizNodos(TotalNodos - 1)
            For i = 0 To TotalNodos - 1
                MiMatrizNodos(i) = Nodos(i).Texto
            Next

            'Matriz de Arcos (MiMatrizArcos)
            ReDim MiMatrizArcos(TotalNodos - 1, TotalNodos - 1)

            For i = 0 To TotalNodos - 1
                For j = 0 To TotalNodos - 1
                    ' Every pair starts at the fill value, and arcs then overwrite their own
                    ' cells. Self-loops are skipped, so the diagonal keeps the fill value.
                    MiMatrizArcos(i, j) = 1.0E+18 'infinito.
                Next
            Next

            ' As in the Dijkstra handlers, the last arc listed for a pair decides its cost.
            For i = 0 To TotalArcos - 1
                If Arcos(i).Nd1 = Arcos(i).Nd2 Then
                    'Desechar este arco porque es un bucle.
                Else
                    MiMatrizArcos(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste
                End If
            Next

            BellmanFord1.MatrizNodos = MiMatrizNodos
            BellmanFord1.MatrizArcos = MiMatrizArcos

            ' The False flag selects the minimum path.
            BellmanFord1.Inicio(Nd1S, Nd2S, False) 'Camino mínimo
        End If
    End Sub

    ''' <summary>
    ''' Maximum-path variant. Absent arcs start at the negative fill value, so any real arc cost
    ''' exceeds them.
    ''' </summary>
    Private Sub btnAnBellmanFordCmax_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAnBellmanFordCmax.Click
        Dim i As Long, j As Long, MiMatrizNodos() As String, MiMatrizArcos(,) As Single
        If Nd1S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de BellmanFord (camino máximo) debe seleccionar" & vbNewLine & _
                   "un nodo origen con el botón izquierdo del ratón.", _
                   MsgBoxStyle.Information, "Algoritmo de BellmanFord")

        ElseIf Nd2S = -1 Then
            MsgBox("Para ejecutar el Algoritmo de BellmanFord (camino máximo) debe seleccionar" & vbNewLine & _
                   "un nodo destino con el botón derecho del ratón.", _
                   MsgBoxStyle.Information, "Algoritmo de BellmanFord")

        ElseIf Grafico.costArco = False Then
            MsgBox("Para ejecutar el Algoritmo de BellmanFord (camino máximo) debe activar la opción Coste" & vbNewLine & _
                   "de los arcos del grafo en el menú Formato/Opciones/Arcos.", _
                   MsgBoxStyle.Information, "Algoritmo de BellmanFord")

        Else
            'Matriz de Nodos (MiMatrizNodos)
            ReDim MiMatrizNodos(TotalNodos - 1)
            For i = 0 To TotalNodos - 1
                MiMatrizNodos(i) = Nodos(i).Texto
            Next

            'Matriz de Arcos (MiMatrizArcos)
            ReDim MiMatrizArcos(TotalNodos - 1, TotalNodos - 1)

            For i = 0 To TotalNodos - 1
                For j = 0 To TotalNodos - 1
                    ' The mirror of the minimum variant's fill value; self-loops again leave the
                    ' diagonal untouched.
                    MiMatrizArcos(i, j) = -1.0E+18 'Menos infinito.
                Next
            Next

            For i = 0 To TotalArcos - 1
                If Arcos(i).Nd1 = Arcos(i).Nd2 Then
                    'Desechar este arco porque es un bucle.

                Else
                    MiMatrizArcos(Arcos(i).Nd1, Arcos(i).Nd2) = Arcos(i).Coste
                End If
            Next

            BellmanFord1.MatrizNodos = MiMatrizNodos
            BellmanFord1.MatrizArcos = MiMatrizArcos

            ' The True flag selects the maximum path.
            BellmanFord1.Inicio(Nd1S, Nd2S, True) 'Camino máximo

        End If

    End Sub
#End Region

#End Region

End Class
