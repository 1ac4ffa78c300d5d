Imports Xunit

' Each control is driven as Form1 drives it: MatrizNodos, MatrizArcos, Inicio, then Fin or Fallo.
Public Class ControlTests
    ''' <summary>
    ''' Cell value read as "no arc" by every control except Dijkstra; tests negate it to fill for a
    ''' maximum.
    ''' </summary>
    Const NoArc As Single = 1.0E+18F
    ' Undirected, one arc per edge: A-B 1, B-C 2, C-D 3, A-C 4, B-D 5, A-D 6
    ' min tree A-B, B-C, C-D = 6; max tree A-D, B-D, A-C = 15
    Shared ReadOnly Tree4 As Single() = {0, 1, 1, 1, 2, 2, 2, 3, 3, 0, 2, 4, 1, 3, 5, 0, 3, 6}
    ' Directed: A->B 4, A->C 1, C->B 2, B->D 1, C->D 5, D->E 3, B->E 6
    Shared ReadOnly Paths5 As Single() = {0, 1, 4, 0, 2, 1, 2, 1, 2, 1, 3, 1, 2, 3, 5, 3, 4, 3, 1, 4, 6}

    ''' <summary>
    ''' Txt and Mat hold the latest Fin result; Errs collects each Fallo message until AssertFallo
    ''' clears it.
    ''' </summary>
    Private Txt As String, Mat As Array
    Private ReadOnly Errs As New List(Of String)

    Public Sub OnFin(t As String, m As Array)
        Txt = t : Mat = m
    End Sub

    Public Sub OnFallo(t As String)
        Errs.Add(t)
    End Sub

    ''' <summary>
    ''' Controls are used late-bound, so their Fin and Fallo events are found by reflection and
    ''' bound to OnFin and OnFallo by name; the same object is returned for chaining.
    ''' </summary>
    Private Function Wire(c As Object) As Object
        For Each name In {"Fin", "Fallo"}
            Dim ev = c.GetType().GetEvent(name)
            ev.AddEventHandler(c, [Delegate].CreateDelegate(ev.EventHandlerType, Me, "On" & name))
        Next
        Return c
    End Function

    ''' <summary>
    ''' One freshly wired instance of each of the six controls, for the failure checks shared by
    ''' all.
    ''' </summary>
    Private Function All() As Object()
        Return {Wire(New Prim.Prim), Wire(New Kruskal.Kruskal), Wire(New Dijkstra.Dijkstra),
                Wire(New BellmanFord.BellmanFord), Wire(New FloydWarshall.FloydWarshall),
                Wire(New FordFulkerson.FordFulkerson)}
    End Function

    ' n x n matrix filled with none, then (from, to, cost) triples.
    Private Shared Function G(n As Integer, none As Single, arcs As Single()) As Single(,)
        ' n × n, because VB array bounds are upper bounds; a later triple for the same cell
        ' overwrites an earlier one, and the indices go through CInt.
        Dim m(n - 1, n - 1) As Single
        For i = 0 To n - 1 : For j = 0 To n - 1 : m(i, j) = none : Next : Next
        For k = 0 To arcs.Length - 1 Step 3
            m(CInt(arcs(k)), CInt(arcs(k + 1))) = arcs(k + 2)
        Next
        Return m
    End Function

    ' Labels A, B, C... then the arc matrix, then Inicio with the given arguments.
    Private Sub Solve(c As Object, m As Single(,), ParamArray args() As Object)
        ' UBound of a 2-D array gives the first dimension's upper bound, so there are n labels;
        ' Chr(65 + i) yields letters only for the first 26 nodes.
        Dim l(UBound(m)) As String
        For i = 0 To UBound(l) : l(i) = Chr(65 + i) : Next
        ' Cleared so a failed run cannot pass on the previous Fin result.
        Txt = Nothing : Mat = Nothing
        ' Nodes go before arcs because the arc matrix is checked against the node count, as the
        ' size-mismatch test shows.
        c.MatrizNodos = l
        c.MatrizArcos = m
        CallByName(c, "Inicio", CallType.Method, args)
    End Sub

    ' Positive cells of the Fin matrix as "ij" (or "ij:value").
    Private Function Cells(Optional values As Boolean = False) As String
        Dim s As New List(Of String)
        For i = 0 To UBound(Mat, 1)
            For j = 0 To UBound(Mat, 2)
                ' Zero and negative cells are skipped; indices are joined without a separator,
                ' e.g. cell (0, 1) with 3 gives "01:3", so this reads unambiguously only below ten
                ' nodes.
                If Mat(i, j) > 0 Then s.Add(i & "" & j & If(values, ":" & Mat(i, j), ""))
            Next
        Next
        Return String.Join(" ", s)
    End Function

    ' Dijkstra reads -1 as "no arc"; the others 1E18.
    Private Shared Function None(c As Object) As Single
        Return If(TypeOf c Is Dijkstra.Dijkstra, -1, NoArc)
    End Function

    Private Sub AssertFallo(c As Object, msg As String)
        ' The control's type name is prefixed so a failed Contains names the control; Errs is
        ' cleared afterwards so each check sees only its own messages.
        Assert.Contains(msg, c.GetType().Name & ": " & String.Join(" | ", Errs))
        Errs.Clear()
    End Sub

    <Fact> Sub Prim_MinAndMaxTree()
        Dim p = Wire(New Prim.Prim)
        Solve(p, G(4, NoArc, Tree4), False)
        Assert.Equal("01 12 23", Cells()) : Assert.Contains("Coste total = 6" & vbCrLf, Txt)
        ' Prim's maximum tree needs the negated sentinel as fill: A-D 6 + B-D 5 + A-C 4 = 15.
        Solve(p, G(4, -NoArc, Tree4), True)
        Assert.Equal("02 03 13", Cells()) : Assert.Contains("Coste total = 15" & vbCrLf, Txt)
    End Sub

    <Fact> Sub Kruskal_MinAndMaxTree()
        Dim k = Wire(New Kruskal.Kruskal)
        Solve(k, G(4, NoArc, Tree4), False)
        Assert.Equal("01 12 23", Cells()) : Assert.Contains("Coste total = 6" & vbCrLf, Txt)
        ' Kruskal keeps the positive sentinel even for the maximum tree.
        Solve(k, G(4, NoArc, Tree4), True)
        Assert.Equal("02 03 13", Cells()) : Assert.Contains("Coste total = 15" & vbCrLf, Txt)
        ' Reuses the nodes and arcs given before, now as the minimum tree 1 + 2 + 3 = 6.
        k.Inicio(False) ' again, without giving the nodes anew
        Assert.Equal("01 12 23", Cells()) : Assert.Contains("Coste total = 6" & vbCrLf, Txt)
    End Sub

    <Fact> Sub Dijkstra_PathTreeAndCriticalPath()
        Dim d = Wire(New Dijkstra.Dijkstra)
        Solve(d, G(5, -1, Paths5), 0, 4, False) ' A->C->B->D->E = 1+2+1+3
        Assert.Equal("02 13 21 34", Cells()) : Assert.Contains("Coste total = 7" & vbCrLf, Txt)
        ' A destination of -1 asks for the whole tree from the source.
        Solve(d, G(5, -1, Paths5), 0, -1, False) ' tree from A: same arcs reach every node
        Assert.Equal("02 13 21 34", Cells()) : Assert.Contains("ÁRBOL MÍNIMO", Txt)
        ' The other routes are A->C->B->E 9, A->C->D->E 9 and A->B->D->E 8, so 10 is the longest.
        Solve(d, G(5, -1, Paths5), 0, 4, True) ' longest A->E: A->B->E = 4+6
        Assert.Equal("01 14", Cells()) : Assert.Contains("Coste total = 10" & vbCrLf, Txt)
        Solve(d, G(5, -1, Paths5), 2, 2, False) ' C to itself: no arc, cost 0
        Assert.Equal("", Cells()) : Assert.Contains("Coste total = 0" & vbCrLf, Txt)
        Assert.Empty(Errs)
    End Sub

    <Fact> Sub BellmanFord_NegativeArcMinAndMaxPath()
        Dim b = Wire(New BellmanFord.BellmanFord)
        ' Index 8 is the cost in the third triple, C->B.
        Dim arcs = CType(Paths5.Clone(), Single()) : arcs(8) = -2 ' C->B -2
        Solve(b, G(5, NoArc, arcs), 0, 4, False) ' A->C->B->D->E = 1-2+1+3
        Assert.Equal("02 13 21 34", Cells()) : Assert.Contains("Coste total = 3" & vbCrLf, Txt)
        Solve(b, G(5, -NoArc, arcs), 0, 4, True) ' A->B->E = 4+6
        Assert.Equal("01 14", Cells()) : Assert.Contains("Coste total = 10" & vbCrLf, Txt)
        Solve(b, G(5, NoArc, arcs), 2, 2, False) ' C to itself: no arc, cost 0
        Assert.Equal("", Cells()) : Assert.Contains("Coste total = 0" & vbCrLf, Txt)
        Assert.Empty(Errs)
    End Sub

    <Fact> Sub FloydWarshall_AllPairsAndRoute()
        ' A->B 4, A->C 1, C->B 2, B->D 1, C->D 5, D->A 2
        Dim f = Wire(New FloydWarshall.FloydWarshall)
        Solve(f, G(4, NoArc, {0, 1, 4, 0, 2, 1, 2, 1, 2, 1, 3, 1, 2, 3, 5, 3, 0, 2}), False)
        For Each row In {"A 0 3 1 4", "B 3 0 4 1", "C 5 2 0 3", "D 2 5 3 0"}
            ' Each distance row must appear after a line feed and end with a tab; e.g. C to A is
            ' C->B->D->A = 2 + 1 + 2 = 5.
            Assert.Contains(vbLf & row.Replace(" ", vbTab) & vbTab, Txt)
        Next
        Assert.Equal("D, A, C, B", f.Ruta(3, 1, True))
        Assert.Equal("02 13 21 30", Cells()) ' last arc of the route for each pair joined by an arc
    End Sub

    <Fact> Sub FordFulkerson_MaxFlowPerArc()
        ' S->A 3, S->B 2, A->B 1, A->T 2, B->T 3 (nodes S=A, A=B, B=C, T=D)
        Dim f = Wire(New FordFulkerson.FordFulkerson)
        ' The flow is limited to 5 both by the source's outgoing 3 + 2 and by the sink's incoming
        ' 2 + 3.
        Solve(f, G(4, -NoArc, {0, 1, 3, 0, 2, 2, 1, 2, 1, 1, 3, 2, 2, 3, 3}), 0, 3, True)
        Assert.Contains("Flujo máximo = 5" & vbCrLf, Txt)
        ' Flow is conserved: node index 1 takes in 3 and sends out 1 + 2, node index 2 takes in 2
        ' + 1 and sends out 3.
        Assert.Equal("01:3 02:2 12:1 13:2 23:3", Cells(True))
    End Sub

    <Fact> Sub Dijkstra_GoodInputAfterBadInputOnSameInstance()
        Dim d = Wire(New Dijkstra.Dijkstra)
        ' A one-node list first makes the instance raise Fallo, and it must still solve the full
        ' input afterwards.
        d.MatrizNodos = {"A"}
        Solve(d, G(5, -1, Paths5), 0, 4, False)
        Assert.Contains("Coste total = 7" & vbCrLf, Txt)
    End Sub

    <Fact> Sub Fallo_FewerThanTwoNodes()
        For Each c In All()
            ' Setting the nodes alone is enough to raise this Fallo.
            c.MatrizNodos = {"A"}
            AssertFallo(c, "Deben existir al menos dos Nodos y un Arco para definir un grafo.")
        Next
    End Sub

    <Fact> Sub Fallo_MatrixSizeDoesNotMatch()
        For Each c In All()
            c.MatrizNodos = {"A", "B", "C"}
            ' A 2 × 2 matrix against three nodes.
            c.MatrizArcos = G(2, 1, {})
            AssertFallo(c, "Las dimensiones de la matriz de Arcos no concuerdan con el total de nodos.")
        Next
    End Sub

    <Fact> Sub Fallo_NoArc()
        For Each c In All()
            c.MatrizNodos = {"A", "B", "C"}
            ' Every cell holds that control's own no-arc value.
            c.MatrizArcos = G(3, None(c), {})
            AssertFallo(c, "Debe existir al menos un Arco entre dos Nodos para definir un grafo.")
        Next
    End Sub

    <Fact> Sub Fallo_NodeOutsideGraph()
        For Each c In {Wire(New Dijkstra.Dijkstra), Wire(New BellmanFord.BellmanFord)}
            ' With three nodes the valid indices are 0 to 2, so 3 is outside the graph.
            Solve(c, G(3, None(c), {0, 1, 1}), 3, 1, False)
            AssertFallo(c, "El nodo origen no pertenece al grafo.")
            ' Called again on the same instance, reusing its nodes and arcs, with only the
            ' destination out of range.
            c.Inicio(0, 5, False)
            AssertFallo(c, "El nodo destino no pertenece al grafo.")
        Next
        Dim b = Wire(New BellmanFord.BellmanFord)
        ' Bellman-Ford given only a source.
        Solve(b, G(3, NoArc, {0, 1, 1}), 0)
        AssertFallo(b, "Debe indicarse el nodo destino.")
    End Sub

    <Fact> Sub Fallo_NoPath()
        Dim d = Wire(New Dijkstra.Dijkstra), b = Wire(New BellmanFord.BellmanFord)
        Solve(d, G(3, -1, {0, 1, 1}), 0, 2, False) ' C unreachable
        AssertFallo(d, "No existe un camino entre ese par de nodos.")
        Solve(b, G(3, NoArc, {0, 1, 1}), 0, 2, False) ' C unreachable
        AssertFallo(b, "No se encuentra solución.")
        ' B->A costs -2, so the cycle A->B->A totals 1 - 2 = -1.
        Solve(b, G(3, NoArc, {0, 1, 1, 1, 0, -2, 1, 2, 1}), 0, 2, False) ' negative cycle A-B
        AssertFallo(b, "No se encuentra solución.")
        Dim f = Wire(New FloydWarshall.FloydWarshall)
        Solve(f, G(3, NoArc, {0, 1, 1, 1, 0, -2, 1, 2, 1}), False)
        AssertFallo(f, "El grafo contiene un ciclo que impide calcular los caminos.")
        ' No Fin was raised after Solve cleared the previous result.
        Assert.Null(Txt)
    End Sub

    <Fact> Sub Fallo_DijkstraArcOnItself()
        Dim d = Wire(New Dijkstra.Dijkstra)
        ' Cell (1, 1) holds 0, which is not Dijkstra's -1, so it counts as an arc from B to
        ' itself.
        Solve(d, G(3, -1, {0, 1, 1, 1, 1, 0}), 0, 1, False)
        AssertFallo(d, "Se ha encontrado un arco sobre sí mismo en el nodo (B).")
        Assert.Null(Txt)
    End Sub
End Class
