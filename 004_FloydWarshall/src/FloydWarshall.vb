''' <summary>
''' Computes all-pairs cheapest or dearest route costs with the Floyd-Warshall scheme and reports
''' them as text. A caller first sets MatrizNodos with the node names, then MatrizArcos with a
''' square cost matrix of the same size, which fills Distancias and Arcos; either setter raises
''' Fallo and sets DatosIncorrectos on bad input. Inicio then runs Algoritmo, which overwrites
''' Distancias in place and fills the predecessor matrix Caminos. It then either raises Fallo on a
''' cycle, or builds a report with Ruta spelling out each route and raises Fin with the report and a
''' matrix of flagged arcs. Because Distancias is overwritten, MatrizArcos must be set again before
''' another run on the original costs.
''' </summary>
Public Class FloydWarshall

    '========================================================================================
    ' Definición de variables globales
    '========================================================================================

    'Handlers para avisar de Fin de Proceso o fallo de datos
    Public Event Fin(ByVal TextoRespuesta$, ByVal MatrizArcosMinimos As Array)
    Public Event Fallo(ByVal TextoError As String)

    'Valor auxiliar
    Public DatosIncorrectos As Boolean = False

    'Constantes
    Const cMaximo! = 1000000000000000000.0#
    Const cMinimo! = -cMaximo

    'Nodo
    Public Structure Nodo
        Public Texto As String
    End Structure

    'Arco
    Public Structure Arco
        Public Coste As Single
        Public Camino As Boolean
        Public Nd1 As Integer
        Public Nd2 As Integer
    End Structure

    'Variables globales
    Public TotalNodos As Long
    Public TotalArcos As Long
    Public Nodos(1) As Nodo
    Public Arcos(1) As Arco
    Public Distancias(0, 0) As Single
    Public Caminos(0, 0) As Long
    Public Ciclo As Boolean

    '========================================================================================
    'Llamada recursiva
    Public Function Ruta(ByVal i As Long, ByVal j As Long, ByVal reset As Boolean) As String
        ' Static keeps the accumulated text between calls, including the recursive ones; only the
        ' outermost call passes reset = True to clear it.
        Static Camino As String
        If reset Then
            Camino = ""
        End If
        If i = j Then
            If Camino.Length > 0 Then Camino &= ", "
            Camino &= Nodos(i).Texto
            Return Camino
        Else
            If Caminos(i, j) = -1 Then
                Camino &= "no existe camino"
                Return Camino
            Else
                ' Walks the predecessor chain back to i before appending j, so names come out in
                ' travel order. Example: Caminos(0,2)=1 and Caminos(0,1)=0 make Ruta(0,2,True)
                ' recurse down to Ruta(0,0), then append nodes 1 and 2, giving "n0, n1, n2".
                Ruta(i, Caminos(i, j), False)
                If Camino.Length > 0 Then
                    Camino &= ", "
                End If
                Camino &= Nodos(j).Texto
                Return Camino
            End If
        End If
    End Function

    '========================================================================================
    'Fijar la matriz de nodos
    Public WriteOnly Property MatrizNodos() As Array
        Set(ByVal Value As Array)
            Dim i&
            Dim iMaximo&

            'Se define el array de los nodos y se carga con los datos
            DatosIncorrectos = False
            ' UBound above zero means at least two names; a single name or an empty array (UBound
            ' -1) takes the Fallo branch.
            iMaximo = UBound(Value)

            'Valores no nulos
            If iMaximo > 0 Then
                TotalNodos = iMaximo + 1
                For i = 0 To UBound(Value)
                    ' Grows or shrinks Nodos one slot per name while keeping earlier names, so it
                    ' ends with exactly TotalNodos entries.
                    ReDim Preserve Nodos(i)
                    Nodos(i).Texto = Value(i)
                Next
            Else
                RaiseEvent Fallo("Deben existir al menos dos Nodos y un Arco para definir un grafo.")
                DatosIncorrectos = True
            End If
        End Set
    End Property

    '========================================================================================
    'Fijar la matriz de arcos
    Public WriteOnly Property MatrizArcos() As Array
        Set(ByVal Value As Array)
            Dim i&, j&
            Dim iMaximo1&, iMaximo2&

            'Se define el array de los arcos y se carga con los datos
            DatosIncorrectos = False
            iMaximo1 = UBound(Value, 1)
            iMaximo2 = UBound(Value, 2)

            'Valores no nulos
            If (iMaximo1 = iMaximo2 And iMaximo1 = TotalNodos - 1) Then
                ReDim Distancias(iMaximo1, iMaximo2)
                ReDim Caminos(iMaximo1, iMaximo2)

                TotalArcos = 0
                For i = 0 To TotalNodos - 1
                    For j = 0 To TotalNodos - 1
                        Distancias(i, j) = Value(i, j)
                        ' An off-diagonal value strictly between cMinimo and cMaximo counts as a
                        ' real arc. For example, Value(0,1)=4 appends an Arcos entry with Nd1=0,
                        ' Nd2=1 and Coste=4.
                        If i <> j And Value(i, j) < cMaximo And Value(i, j) > cMinimo Then
                            TotalArcos = TotalArcos + 1
                            ReDim Preserve Arcos(TotalArcos - 1)
                            Arcos(TotalArcos - 1).Nd1 = i
                            Arcos(TotalArcos - 1).Nd2 = j
                            Arcos(TotalArcos - 1).Coste = Value(i, j)
                        End If
                        ' The diagonal is forced to zero whatever was supplied; this is the
                        ' baseline the cycle test in Algoritmo compares against.
                        If i = j Then Distancias(i, j) = 0
                    Next
                Next
            Else
                RaiseEvent Fallo("Las dimensiones de la matriz de Arcos no concuerdan con el total de nodos.")
                DatosIncorrectos = True
            End If
            ' Runs even after a dimension failure, so a second Fallo follows whenever TotalArcos
            ' is zero.
            If TotalArcos = 0 Then
                RaiseEvent Fallo("Debe existir al menos un Arco entre dos Nodos para definir un grafo.")
                DatosIncorrectos = True
            End If
        End Set
    End Property

    '========================================================================================
    'Efectuar el proceso
    Public Sub Inicio(ByVal maximo As Boolean)
        Dim i&, j&, k&
        Dim Resultado!

        'Avisa de fin con mensaje
        Dim Cadena$

        'Inicio
        Dim dInicio As Date
        Dim lTiempo&

        'Cálculo de tiempo de proceso
        dInicio = Now
        ' Algoritmo sets Ciclo; on a cycle no report is built and Fin is not raised.
        Call Algoritmo(maximo)
        If Ciclo Then
            RaiseEvent Fallo("El grafo contiene un ciclo que impide calcular los caminos.")
            Exit Sub
        End If
        ' Whole seconds spent in Algoritmo only, so short runs report 0.
        lTiempo = DateDiff(DateInterval.Second, dInicio, Now)

        Resultado = 0

        Dim ArcosMinimos(TotalNodos - 1, TotalNodos - 1) As Integer
        For i = 0 To TotalNodos - 1
            For j = 0 To TotalNodos - 1
                ArcosMinimos(i, j) = 0
            Next
        Next
        ' maximo = 0 holds when maximo is False, selecting the minimum wording; the same test
        ' picks the mode inside Algoritmo.
        If maximo = 0 Then
            Cadena = "ÁRBOL DE CAMINOS MÍNIMOS - ALGORITMO DE FLOYD WARSHALL" & vbNewLine
        Else
            Cadena = "ÁRBOL DE CAMINOS MÁXIMOS - ALGORITMO DE FLOYD WARSHALL" & vbNewLine
        End If
        Cadena = Cadena & "------------------------------------------------------" & vbNewLine
        Cadena = Cadena & vbNewLine
        Cadena = Cadena & "Tiempo de proceso = " & CStr(lTiempo) & " segundos" & vbNewLine & vbNewLine

        'Formación de matriz de arcos mínimos
        For i = 0 To TotalNodos - 1
            For j = 0 To TotalNodos - 1
                For k = 0 To TotalArcos - 1
                    If Arcos(k).Nd1 = i And Arcos(k).Nd2 = j Then
                        If Caminos(i, j) <> -1 Then ArcosMinimos(Caminos(i, j), j) = 1
                        Exit For
                    End If
                Next
            Next
        Next

        If maximo = 0 Then
            Cadena = Cadena & vbNewLine & "Matriz de Distancias mínimas:" & vbNewLine & vbNewLine
        Else
            Cadena = Cadena & vbNewLine & "Matriz de Distancias máximas:" & vbNewLine & vbNewLine

        End If
        Cadena = Cadena & "N1\N2" & vbTab
        For j = 0 To TotalNodos - 1
            Cadena = Cadena & Nodos(j).Texto & vbTab
        Next
        Cadena = Cadena & vbNewLine
        For i = 0 To UBound(ArcosMinimos, 1)
            Cadena = Cadena & Nodos(i).Texto & vbTab
            For j = 0 To UBound(ArcosMinimos, 2)
                ' Pairs with no route still show whatever missing-arc value was supplied.
                Cadena = Cadena & CStr(Distancias(i, j)) & vbTab
            Next
            Cadena = Cadena & vbNewLine
        Next

        Cadena = Cadena & vbNewLine & "Matriz de Caminos:" & vbNewLine & vbNewLine
        Cadena = Cadena & "N1\N2" & vbTab
        For j = 0 To TotalNodos - 1
            Cadena = Cadena & Nodos(j).Texto & vbTab
        Next
        Cadena = Cadena & vbNewLine
        For i = 0 To UBound(ArcosMinimos, 1)
            Cadena = Cadena & Nodos(i).Texto & vbTab
            For j = 0 To UBound(ArcosMinimos, 2)
                ' Shows the node just before j on the best route from i, or - where Caminos holds
                ' -1 (the diagonal or no route).
                If Caminos(i, j) <> -1 Then
                    Cadena = Cadena & Nodos(Caminos(i, j)).Texto & vbTab
                Else
                    Cadena = Cadena & "-" & vbTab
                End If
            Next
            Cadena = Cadena & vbNewLine
        Next

        'Caminos
        Dim CadenaAuxiliar$
        Cadena = Cadena & vbNewLine & "Listado de Caminos:" & vbNewLine & vbNewLine
        For i = 0 To TotalNodos - 1
            For j = 0 To TotalNodos - 1

                CadenaAuxiliar = Nodos(i).Texto & " --(" & CStr(Distancias(i, j)) & ")--> " & Nodos(j).Texto
                CadenaAuxiliar = CadenaAuxiliar & " = " & Ruta(i, j, True)

                Cadena = Cadena & CadenaAuxiliar & vbNewLine
            Next
        Next

        'Devuelve resultado
        RaiseEvent Fin(Cadena, ArcosMinimos)

    End Sub

    Public Sub Algoritmo(ByVal maximo As Boolean)

        Dim i&, j&, k&
        Dim DistanciaIJK!
        Dim CicloNegativo As Boolean

        'Algoritmo
        For i = 0 To TotalNodos - 1
            For j = 0 To TotalNodos - 1
                'Inicializa caminos
                If Distancias(i, j) = cMaximo Or Distancias(i, j) = cMinimo Or i = j Then
                    Caminos(i, j) = -1
                Else
                    Caminos(i, j) = i
                End If
            Next
        Next
        CicloNegativo = False
        k = 0
        ' Intermediate nodes k are admitted one at a time; the loop stops after the first k whose
        ' pass reveals a cycle.
        Do While k <= (TotalNodos - 1) And Not CicloNegativo
            For i = 0 To TotalNodos - 1
                ' Skips k when either leg is a missing arc, so the sentinel values never enter a
                ' sum.
                If Distancias(i, k) <> cMaximo And Distancias(i, k) <> cMinimo Then
                    For j = 0 To TotalNodos - 1
                        If Distancias(k, j) <> cMaximo And Distancias(k, j) <> cMinimo Then
                            If maximo = 0 Then
                                ' Example: Distancias(0,1)=4, Distancias(1,2)=3 and
                                ' Distancias(0,2)=cMaximo give 7 at k=1, so Distancias(0,2)
                                ' becomes 7 and Caminos(0,2) takes Caminos(1,2)=1.
                                DistanciaIJK = Distancias(i, k) + Distancias(k, j)
                                If Distancias(i, j) > DistanciaIJK Then
                                    Distancias(i, j) = DistanciaIJK
                                    ' Copying the predecessor from the k→j route, not k itself,
                                    ' keeps Caminos a chain that Ruta can follow back to i.
                                    Caminos(i, j) = Caminos(k, j)
                                End If
                            End If
                            If maximo Then
                                DistanciaIJK = Distancias(i, k) + Distancias(k, j)
                                ' When maximising, a missing arc stored as cMinimo loses to any
                                ' sum, just as cMaximo does when minimising.
                                If Distancias(i, j) < DistanciaIJK Then
                                    Distancias(i, j) = DistanciaIJK
                                    Caminos(i, j) = Caminos(k, j)
                                End If
                            End If
                        End If
                    Next
                End If
                ' A diagonal below zero when minimising, or above zero when maximising, means a
                ' cycle through i that keeps improving its own cost, so routes through it have no
                ' bound.
                If maximo = 0 Then CicloNegativo = CicloNegativo Or Distancias(i, i) < 0
                If maximo Then CicloNegativo = CicloNegativo Or Distancias(i, i) > 0
            Next
            k = k + 1
        Loop
        Ciclo = CicloNegativo
    End Sub
End Class
