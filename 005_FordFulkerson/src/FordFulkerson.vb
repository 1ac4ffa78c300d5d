Option Explicit On

Partial Public Class FordFulkerson

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Eventos "
    ''' <summary>
    ''' MatrizArcosMinimos receives the rounded integer flow matrix, which is TotalNodos by
    ''' TotalNodos.
    ''' </summary>
    Public Event Fin(ByVal TextoRespuesta As String, ByVal MatrizArcosMinimos As Array)
    'Este evento se lanza cuando el Árbol de Expansión de
    'Flujo Mínimo se ha generado. 
    Public Event Fallo(ByVal TextoError As String)
    'Este evento se lanza cuando se presenta algún
    'error al querer determinar el flujo máximo,
    'por ejemplo, la matriz de Arcos no es cuadrada o
    'el total de Arcos proporcionados es inferior a dos.
#End Region

#Region " Variables "
    Public DatosIncorrectos As Boolean = False
    'Variable que nos indica si un dato suministrado a la clase
    'no es el correcto y por lo tanto ya no tiene sentido 
    'realizar el proceso.
#End Region

#Region " Algoritmo de Ford Fulkerson "
    Private Const cSinEstatus As Integer = 0
    Private Const cCandidato As Integer = 1
    Private Const cProcesado As Integer = 2
    ''' <summary>
    ''' Used both as the "no arc" threshold for input values and as the starting value when
    ''' searching for a minimum.
    ''' </summary>
    Private Const cMaximo As Single = 1000000000000000000
    'Un trillón. Lo utilizaremos para asignar el máximo valor
    'que puede adoptar una variable.
    Private Const cMinimo As Single = -1000000000000000000
    'Un trillón. Lo utilizaremos para asignar el mínimo valor
    'que puede adoptar una variable.
    Public TotalNodos As Long
    'Estructura utilizada para definir un Nodo de la Red.
    Structure Nodo
        Dim Texto As String
        'Texto asociado al Nodo.
        Dim Estatus As Integer
        'Estado del Nodo. Sin estatus, Candidato, Procesado.
    End Structure
    Public Nodos() As Nodo = New Nodo(1) {}
    'Conjunto de todos los Nodos de la Red.
    'Se encuentran numerados del 0 al TotalNodos-1.
    '-------------------------------------------------------------------------
    Public TotalArcos As Long
    'Estructura utilizada para definir un Arco de la Red.
    Structure Arco
        Dim Min As Single
        'Capacidad mínima que puede adoptar el Arco.
        Dim Max As Single
        'Capacidad máxima que puede adoptar el Arco.
        Dim Camino As Boolean
        'Bandera que nos indica si por el Arco pasa flujo o no.
        Dim Nd1 As Int32
        'N1 Nodo donde nace el Arco.
        Dim Nd2 As Int32
        'N2 Nodo al cual toca el Arco.
    End Structure
    Public Arcos() As Arco = New Arco(1) {}
    'Conjunto de todos los Arcos de la Red.
    'Se encuentran numerados del 0 al TotalArcos-1.
    '-------------------------------------------------------------------------
    Public Capacidad(,) As Single = New Single(0, 0) {}
    'Matriz de doble entrada que contiene la capacidad máxima
    'que puede adoptar cada Arco de la Red.
    '-------------------------------------------------------------------------
    Public Flujo(,) As Single = New Single(0, 0) {}
    'Matriz de doble entrada que contiene el Flujo que se produce
    'en cada uno de los Arcos de la Red.
    '-------------------------------------------------------------------------
    Public FlujoMaximo As Single
    'Flujo máximo que puede circular entre dos Nodos.
    '-------------------------------------------------------------------------
    Public Cola() As Integer
    'Vector que contiene los Nodos de la Red que se encuentran
    'en estado de Candidato u Obervador. Ver definición del algoritmo.
    '-------------------------------------------------------------------------
    Public Estado() As Integer
    'Vector que nos indica el estado de cada uno de los Nodos
    'que componen la Red.
    '-------------------------------------------------------------------------
    Public Pred() As Integer
    '-------------------------------------------------------------------------
    Public Primero As Integer
    Public Ultimo As Integer
    '-------------------------------------------------------------------------

    Public WriteOnly Property MatrizNodos() As Array
        Set(ByVal Valor As Array)

            ' Each setter clears the flag on entry, so a later valid assignment hides an earlier
            ' failure. Inicio does not read this flag.
            DatosIncorrectos = False

            Dim Fila, Columna As Int64
            Columna = UBound(Valor)

            ' UBound gives 0 for a single label and -1 for an empty array, and both are rejected.
            ' On rejection TotalNodos keeps its previous value.
            If Columna > 0 Then
                'El grafo tiene al menos DOS Nodos.
                TotalNodos = Columna + 1

                'Algoritmo:
                '---------
                For Fila = 0 To UBound(Valor)
                    'Ampliamos (Redim) el vector de Nodos de acuerdo
                    'al total de Nodos contenidos en la Matriz.
                    ReDim Preserve Nodos(CInt(Fila))
                    Nodos(CInt(Fila)).Texto = CStr(Valor(Fila))
                    Nodos(CInt(Fila)).Estatus = cSinEstatus
                    'El Nodo se encuentra "Sin Estatus".
                Next Fila
            Else
                RaiseEvent Fallo("Deben existir al menos dos Nodos y un Arco para definir un grafo.")
                DatosIncorrectos = True
            End If

        End Set
    End Property

    Public WriteOnly Property MatrizArcos() As Array
        Set(ByVal Valor As Array)

            DatosIncorrectos = False

            Dim Fila, Columna As Int64

            Fila = UBound(Valor, 1)
            Columna = UBound(Valor, 2)

            ' MatrizNodos must be set first, since the size check compares against TotalNodos.
            If Fila = Columna And Fila = TotalNodos - 1 Then
                'Obtenemos el total de Nodos de la Red.
                ReDim Capacidad(CInt(Fila), CInt(Columna))
                ReDim Flujo(CInt(Fila), CInt(Columna))
                ' The queue holds TotalNodos + 1 slots. A node is only enqueued while in
                ' cSinEstatus and then becomes cCandidato, so each node enters at most once per
                ' search and Ultimo never passes TotalNodos.
                ReDim Cola(CInt(Fila + 2))
                ReDim Estado(CInt(Fila))
                ReDim Pred(CInt(Fila))

                'Algoritmo:
                '---------
                TotalArcos = 0
                For Fila = 0 To TotalNodos - 1
                    For Columna = 0 To TotalNodos - 1
                        ' Values at or beyond cMaximo or cMinimo mean "no arc" and leave the
                        ' capacity at its cleared value of 0. A negative value still counts as an
                        ' arc but gets capacity 0.
                        If Fila <> Columna And Valor(Fila, Columna) < cMaximo And Valor(Fila, Columna) > cMinimo Then
                            TotalArcos += 1
                            ReDim Preserve Arcos(CInt(TotalArcos - 1))
                            Arcos(CInt(TotalArcos - 1)).Nd1 = CInt(Fila)
                            Arcos(CInt(TotalArcos - 1)).Nd2 = CInt(Columna)
                            If Valor(Fila, Columna) >= 0 Then
                                Arcos(CInt(TotalArcos - 1)).Max = CSng(Valor(Fila, Columna))
                                Capacidad(CInt(Fila), CInt(Columna)) = CSng(Valor(Fila, Columna))
                            Else
                                Arcos(CInt(TotalArcos - 1)).Max = 0
                                Capacidad(CInt(Fila), CInt(Columna)) = 0
                            End If
                        End If
                        ' The diagonal is always 0, so a node never offers residual capacity to
                        ' itself.
                        If Fila = Columna Then
                            Capacidad(CInt(Fila), CInt(Columna)) = 0
                        End If
                    Next Columna
                Next Fila

            Else
                RaiseEvent Fallo("Las dimensiones de la matriz de Arcos no concuerdan con el total de nodos.")
                DatosIncorrectos = True
            End If

            ' On a size mismatch TotalArcos is not reset and keeps its earlier value. In that case
            ' this message appears only if that value is zero.
            If TotalArcos = 0 Then
                RaiseEvent Fallo("Debe existir al menos un Arco entre dos Nodos para definir un grafo.")
                DatosIncorrectos = True
            End If

        End Set
    End Property

    Public Sub Inicio(ByVal NodoInicio As Long, ByVal NodoFin As Long, ByVal maximo As Boolean)
        Dim FlujoArco As Single
        Dim TiempoTotal As Long
        Dim TiempoInicio As Date
        Dim i, j As Long
        'Definimos dos contadores.
        Dim MisDatos(,) As Integer
        Dim CadenaResumen As String

        TiempoInicio = Now
        'Punto de partida para tomar el tiempo.

        AlgoritmoFlujoMaximo(NodoInicio, NodoFin, maximo)
        'Calculamos el flujo máximo.

        TiempoTotal = DateDiff(DateInterval.Second, TiempoInicio, Now)
        'Determinamos el tiempo utilizado para obtener
        'los resultados.
        'Ahora, con toda la información obtenida, podemos determinar
        'cuál es el flujo máximo en cada uno de los Arcos que forman
        'la Red.
        FlujoArco = 0
        ReDim MisDatos(CInt(TotalNodos - 1), CInt(TotalNodos - 1))
        For i = 0 To TotalNodos - 1
            For j = 0 To TotalNodos - 1
                ' CInt rounds to the nearest integer with halves to even, so 2.5 becomes 2 and 3.5
                ' becomes 4. Reverse cells appear as negative flows.
                MisDatos(CInt(i), CInt(j)) = CInt(Flujo(CInt(i), CInt(j)))
            Next j
        Next i

        ' The flag only chooses the title wording here; the printed values come from the same
        ' computation either way.
        If Not maximo Then
            CadenaResumen = "ÁRBOL DE FLUJO MÍNIMO - ALGORITMO DE FORD FULKERSON" & vbCrLf
        Else
            CadenaResumen = "ÁRBOL DE FLUJO MÁXIMO - ALGORITMO DE FORD FULKERSON" & vbCrLf
        End If

        CadenaResumen &= "---------------------------------------------------" & vbCrLf
        CadenaResumen &= vbCrLf
        CadenaResumen &= "Tiempo de proceso = " & CStr(TiempoTotal) & " segundos" & vbCrLf & vbCrLf
        ' NodoInicio and NodoFin must lie between 0 and TotalNodos - 1.
        CadenaResumen &= "Flujos calculados desde el nodo origen (" & Nodos(CInt(NodoInicio)).Texto & ")"
        CadenaResumen &= " hasta el nodo destino (" & Nodos(CInt(NodoFin)).Texto & ")"

        CadenaResumen &= vbCrLf & "Flujo máximo = " & CStr(FlujoMaximo) & vbCrLf

        If Not maximo Then
            CadenaResumen &= vbCrLf & "Matriz de Arcos con flujo mínimo:" & vbCrLf & vbCrLf
        Else
            CadenaResumen &= vbCrLf & "Matriz de Arcos con flujo máximo:" & vbCrLf & vbCrLf
        End If
        CadenaResumen &= "N1\N2" & vbTab
        For i = 0 To TotalNodos - 1
            CadenaResumen &= Nodos(CInt(i)).Texto & vbTab
        Next i

        CadenaResumen &= vbCrLf

        For i = 0 To UBound(MisDatos)
            CadenaResumen &= Nodos(CInt(i)).Texto & vbTab
            For j = 0 To UBound(MisDatos, 2)
                CadenaResumen &= CInt(MisDatos(CInt(i), CInt(j))) & vbTab
            Next j
            CadenaResumen &= vbCrLf
        Next i


        CadenaResumen &= vbCrLf & "Matriz de Capacidades Residuales:" & vbCrLf & vbCrLf
        CadenaResumen &= "N1\N2" & vbTab
        For i = 0 To TotalNodos - 1
            CadenaResumen &= Nodos(CInt(i)).Texto & vbTab
        Next i

        CadenaResumen &= vbCrLf

        For i = 0 To UBound(MisDatos)
            CadenaResumen &= Nodos(CInt(i)).Texto & vbTab
            For j = 0 To UBound(MisDatos, 2)
                ' The residual uses the rounded flow, so it can differ from the exact value by up
                ' to half a unit.
                CadenaResumen &= (Capacidad(CInt(i), CInt(j)) - MisDatos(CInt(i), CInt(j))) & vbTab
            Next j
            CadenaResumen &= vbCrLf
        Next i

        RaiseEvent Fin(CadenaResumen, MisDatos)
    End Sub

    Public Sub AlgoritmoFlujoMaximo(ByVal NodoInicio As Long, ByVal NodoFin As Long, ByVal maximo As Boolean)
        Dim i, j As Long
        'Definimos dos contadores.
        Dim CapacidadResidual As Single
        '-------------------------------------------------------------------------
        'C 0 --------------------------------------------------------------------
        '-------------------------------------------------------------------------
        'Partiremos suponiendo que el flujo en todos los arcos es cero.
        For i = 0 To TotalNodos - 1
            For j = 0 To TotalNodos - 1
                Flujo(CInt(i), CInt(j)) = 0
            Next j
        Next i
        FlujoMaximo = 0
        'Flujo máximo que circula por la Red.
        '-------------------------------------------------------------------------
        'C a bis ----------------------------------------------------------------
        '-------------------------------------------------------------------------
        While CaminoAumento(NodoInicio, NodoFin)
            'Calculamos si existe un camino de aumento.
            CapacidadResidual = cMaximo
            'Al dar valor a la Capacidad Residual, olvidamos
            'cualquier datos anterior, esto es muy importante.
            j = NodoFin
            ' Pred is only rewritten for nodes reached in this search, and the walk starts at
            ' NodoFin, which was reached. Older Pred values on other nodes are never followed. The
            ' -1 set on the source ends the walk.
            While Pred(CInt(j)) >= 0
                'Determinamos la máxima capacidad que se puede aplicar
                'al camino. Este valor viene dado por el arco con menor
                'peso de sus Nodos.
                CapacidadResidual = Minimo(CapacidadResidual, Capacidad(Pred(CInt(j)), CInt(j)) - Flujo(Pred(CInt(j)), CInt(j)))
                j = Pred(CInt(j))
            End While
            'Ahora aplicamos la Capacidad Residual encontrada.
            j = NodoFin
            While Pred(CInt(j)) >= 0
                Flujo(Pred(CInt(j)), CInt(j)) = Flujo(Pred(CInt(j)), CInt(j)) + CapacidadResidual
                ' Flow is kept skew-symmetric, so Flujo(j, i) = -Flujo(i, j). A later search then
                ' sees Capacidad(j, i) - Flujo(j, i) as positive on the reverse arc and can push
                ' flow back to cancel this one.
                Flujo(CInt(j), Pred(CInt(j))) = Flujo(CInt(j), Pred(CInt(j))) - CapacidadResidual
                j = Pred(CInt(j))
            End While
            FlujoMaximo = FlujoMaximo + CapacidadResidual
        End While
        Beep()
    End Sub

    Public Function CaminoAumento(ByVal NodoInicio As Long, ByVal NodoFin As Long) As Object
        Dim i, j As Integer
        'Definimos dos contadores.
        'Estado(i) = S_i (estado del Nodo)
        For i = 0 To TotalNodos - 1
            ' State is cleared on every search. Without this, nodes marked in a previous round
            ' would be skipped.
            Estado(i) = cSinEstatus
        Next i

        '-------------------------------------------------------------------------
        'C 1 --------------------------------------------------------------------
        '-------------------------------------------------------------------------
        Primero = 0
        ' Primero and Ultimo restart at zero on every search, so the queue is reused from the
        ' start each time.
        Ultimo = 0
        EnCola(CInt(NodoInicio))
        '-------------------------------------------------------------------------
        Pred(CInt(NodoInicio)) = -1
        '-------------------------------------------------------------------------
        'C 2 --------------------------------------------------------------------
        '-------------------------------------------------------------------------
        While Primero <> Ultimo
            'Las condiciones necesarias para el Camino de Aumento son:
            '- Capacidad Residual del Arco [i,j] mayor que cero.
            '- El Nodo j no ha sido seleccionado.

            i = FueraCola()
            '-------------------------------------------------------------------------
            'C 3 --------------------------------------------------------------------
            '-------------------------------------------------------------------------
            For j = 0 To TotalNodos - 1
                ' Because Flujo can be negative, this difference also covers reverse arcs. For
                ' example, after 5 units go from 0 to 1 with no arc from 1 to 0, the residual from
                ' 1 to 0 is 0 - (-5) = 5.
                If Estado(j) = cSinEstatus And Capacidad(i, j) - Flujo(i, j) > 0 Then '[i,j] in A
                    'C 4 --------------------------------------------------------------------
                    EnCola(j)
                    Pred(j) = CInt(i)
                End If
            Next j
        End While

        ' True only when the sink has been dequeued, not merely enqueued. The search drains the
        ' whole queue before answering.
        If Estado(CInt(NodoFin)) = cProcesado Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub EnCola(ByVal x As Int32)
        ' The caller must check Estado(x) = cSinEstatus first. This is what keeps the queue within
        ' its bounds.
        Cola(Ultimo) = x
        Ultimo = Ultimo + 1
        Estado(x) = cCandidato
    End Sub

    Public Function FueraCola() As Int32
        Dim x As Int32
        x = Cola(Primero)
        Primero = Primero + 1
        ' Marking the node cProcesado here is what the success test in CaminoAumento checks for
        ' the sink.
        Estado(x) = cProcesado
        Return CInt(x)
    End Function

    Public Function Minimo(ByVal x As Single, ByVal y As Single) As Single
        If x < y Then
            Minimo = x
        ElseIf y <= x Then
            Minimo = y
        End If
    End Function
#End Region
End Class
