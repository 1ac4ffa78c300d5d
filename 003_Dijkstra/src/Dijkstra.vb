Public Class Dijkstra
    Const cSinEstatus = 0   'Nodo sin explorar
    Const cCandidato = 1    'Nodo en la Lista de Nodos Activos pendientes de ser explorados
    Const cProcesado = 2    'Nodo ya explorado
    ''' <summary>
    ''' Sentinels for the selection scan. A candidate is only picked if its Distancia is below
    ''' cMaximo (or, for the maximum search, at least cMinimo), so accumulated costs must stay
    ''' inside this range.
    ''' </summary>
    Const cMaximo As Single = 1000000000000000000
    Const cMinimo As Single = -1000000000000000000


    Structure Arco
        Dim Coste As Single
        Dim EnRuta As Boolean
        Dim Nd1 As Integer
        Dim Nd2 As Integer
        Dim Camino As Boolean 'Para el Camino Optimo
    End Structure

    Structure Nodo
        Dim Texto As String
        Dim EnArco As Long
        Dim Estatus As Integer
        Dim Distancia As Single 'Distancia Acumulada hasta un nodo
    End Structure

    ''' <summary>
    ''' Fin carries the report text and a TotalNodos x TotalNodos matrix where entry (i, j) is 1
    ''' when arc i-&gt;j is part of the result and 0 otherwise.
    ''' </summary>
    Public Event Fin(ByVal TextoRespuesta As String, ByVal MatrizArcosMinimos As Array)
    Public Event Fallo(ByVal TextoError As String)
    ''' <summary>
    ''' Cleared when MatrizNodos is set and set by either setter on bad input; while set, Inicio
    ''' does nothing.
    ''' </summary>
    Public DatosIncorrectos As Boolean = False 'True significa que el programador ha aportado datos incorrectos

    Public TotalNodos As Long
    Public TotalArcos As Long
    ''' <summary>
    ''' Both arrays start with two elements and are resized by the property setters. Loops below run
    ''' to UBound, not to TotalNodos or TotalArcos.
    ''' </summary>
    Public Nodos(1) As Nodo
    Public Arcos(1) As Arco

    Public Sub Inicio(ByVal NodoInicio As Integer, Optional ByVal NodoFin As Integer = -1, Optional ByVal CCritico As Boolean = False)
        Dim CosteTotal As Single
        Dim ArcosOptimos(,) As Integer
        Dim Mensaje As String
        Dim Arco As Long, Nodo As Long, Nodo2 As Long, NodoF As Integer
        Dim InicioCalculo As Date
        Dim DuracionCalculo As Long

        'Si NodoInicio no existe en la matriz de Nodos... Error:
        If NodoInicio < 0 Or NodoInicio > TotalNodos - 1 Then
            RaiseEvent Fallo("El nodo origen no pertenece al grafo." & vbCrLf & "Consulte con el programador.")
            Exit Sub
        End If
        'Si NodoFin no existe en la matriz de Nodos... Error:
        If NodoFin <> -1 Then
            If NodoFin < 0 Or NodoFin > TotalNodos - 1 Then
                RaiseEvent Fallo("El nodo destino no pertenece al grafo." & vbCrLf & "Consulte con el programador.")
                Exit Sub
            End If
        End If

        '¿El programador ha insertado unos datos incorrectos?
        If DatosIncorrectos Then
            ' Returns without raising Fallo, because the setter that found the bad data has
            ' already raised it.
            Exit Sub
        End If

        InicioCalculo = Now

        If Not CCritico Then
            'Aplicamos el algoritmo de Dijkstra para calcular el Camino Mínimo o Arbol Mínimo
            CaminoMinimo(NodoInicio)
        Else
            'Aplicamos el algoritmo de Dijkstra para el Camino Máximo o Arbol Máximo
            CaminoMaximo(NodoInicio)
        End If

        ' Whole seconds only, so a search shorter than one second reports 0.
        DuracionCalculo = DateDiff(DateInterval.Second, InicioCalculo, Now)

        If NodoFin <> -1 Then
            'Marcamos como "SeleccionadosEnRuta" los Arco de salida de NodoFin hasta NodoInicio
            NodoF = NodoFin
            Do While NodoF <> NodoInicio
                ' -1 means no arc ever reached this node. The start node also keeps -1, but the
                ' loop stops before reaching it.
                If Nodos(NodoF).EnArco = -1 Then
                    RaiseEvent Fallo("No existe un camino entre ese par de nodos.")
                    Exit Sub
                End If
                Arcos(Nodos(NodoF).EnArco).Camino = True
                ' Walks backwards through Nd1 of each recorded arc until it reaches the start
                ' node.
                NodoF = Arcos(Nodos(NodoF).EnArco).Nd1
            Loop
        End If
        'Creamos un mensaje de respuesta que explica el resultado
        CosteTotal = 0
        ' ReDim leaves every entry at 0, so only arcs in the result become 1.
        ReDim ArcosOptimos(TotalNodos - 1, TotalNodos - 1)
        If Not CCritico Then
            If NodoFin <> -1 Then
                Mensaje = "CAMINO MÍNIMO - ALGORITMO DE DIJKSTRA" & vbCrLf
            Else
                Mensaje = "ÁRBOL MÍNIMO - ALGORITMO DE DIJKSTRA" & vbCrLf
            End If
        Else
            If NodoFin <> -1 Then
                Mensaje = "CAMINO CRÍTICO - ALGORITMO DE DIJKSTRA" & vbCrLf
            Else
                Mensaje = "ÁRBOL MÁXIMO - ALGORITMO DE DIJKSTRA" & vbCrLf
            End If
        End If
        Mensaje = Mensaje & "---------------------------------------" & vbCrLf
        Mensaje = Mensaje & vbCrLf
        Mensaje = Mensaje & "Tiempo de proceso = " & DuracionCalculo & " segundos" & vbCrLf & vbCrLf
        Mensaje = Mensaje & "Arcos calculados desde el nodo origen (" & Nodos(NodoInicio).Texto & ")"
        If NodoFin <> -1 Then
            Mensaje = Mensaje & " hasta el nodo destino (" & Nodos(NodoFin).Texto & ")"
        End If
        Mensaje = Mensaje & ":" & vbCrLf & vbCrLf
        ' Arcs are listed in the order MatrizArcos stored them, row by row. With a destination,
        ' only arcs that are both EnRuta and Camino are shown.
        For Arco = 0 To TotalArcos - 1
            If Arcos(Arco).EnRuta Then
                If NodoFin <> -1 Then
                    If Arcos(Arco).Camino Then
                        Mensaje = Mensaje & " *   " & Nodos(Arcos(Arco).Nd1).Texto & " ----(" & Arcos(Arco).Coste & ")---> " & Nodos(Arcos(Arco).Nd2).Texto & vbCrLf
                        ArcosOptimos(Arcos(Arco).Nd1, Arcos(Arco).Nd2) = 1
                        ' Sum of the path arcs, e.g. 0->1 cost 2 and 1->3 cost 5 give 7, the same
                        ' as the Distancia of the destination.
                        CosteTotal = CosteTotal + Arcos(Arco).Coste
                    Else
                    End If
                Else
                    Mensaje = Mensaje & "     " & Nodos(Arcos(Arco).Nd1).Texto & " ----(" & Arcos(Arco).Coste & ")---> " & Nodos(Arcos(Arco).Nd2).Texto & vbCrLf
                    ArcosOptimos(Arcos(Arco).Nd1, Arcos(Arco).Nd2) = 1
                End If
            End If

        Next
        If NodoFin <> -1 Then
            Mensaje = Mensaje & vbCrLf & "Coste total = " & CosteTotal & vbCrLf
        End If
        If Not CCritico Then
            Mensaje = Mensaje & vbCrLf & "Matriz de Arcos con coste mínimo:" & vbCrLf & vbCrLf
        Else
            Mensaje = Mensaje & vbCrLf & "Matriz de Arcos con coste máximo:" & vbCrLf & vbCrLf
        End If
        Mensaje = Mensaje & "N1\N2" & vbTab
        For Nodo = 0 To TotalNodos - 1
            Mensaje = Mensaje & Nodos(Nodo).Texto & vbTab
        Next
        Mensaje = Mensaje & vbCrLf
        For Nodo = 0 To UBound(ArcosOptimos)
            Mensaje = Mensaje & Nodos(Nodo).Texto & vbTab
            For Nodo2 = 0 To UBound(ArcosOptimos, 2)
                Mensaje = Mensaje & ArcosOptimos(Nodo, Nodo2) & vbTab
            Next Nodo2
            Mensaje = Mensaje & vbCrLf
        Next


        RaiseEvent Fin(Mensaje, ArcosOptimos)
    End Sub

    ''' <summary>
    ''' Must be set before MatrizArcos, whose size check uses TotalNodos. For example, three names
    ''' give UBound 2 and TotalNodos 3.
    ''' </summary>
    Public WriteOnly Property MatrizNodos() As Array
        Set(ByVal value As Array)
            Dim FinMatrizNodos As Long = UBound(value, 1)
            DatosIncorrectos = False
            ' UBound > 0 means at least two names.
            If FinMatrizNodos > 0 Then
                'Habrá más de un nodo y por tanto podremos definir un grafo, 
                TotalNodos = FinMatrizNodos + 1
                For MNodos = 0 To UBound(value, 1)
                    ReDim Preserve Nodos(MNodos)
                    Nodos(MNodos).Texto = value(MNodos)
                Next
            Else
                'hay un error en la definición del grafo el programador lo ha modelado incorrectamente...
                RaiseEvent Fallo("Deben existir al menos dos Nodos y un Arco para definir un grafo.")
                DatosIncorrectos = True
            End If
        End Set
    End Property

    Public WriteOnly Property MatrizArcos() As Array
        Set(ByVal value As Array)
            Dim FinDimensionUno As Long = UBound(value, 1)
            Dim FinDimensionDos As Long = UBound(value, 2)
            ' The matrix must be square, with one row and one column per node.
            If FinDimensionUno = FinDimensionDos And FinDimensionUno = TotalNodos - 1 Then
                'Se comprueba que existan al menos un Arco dentro de la Matriz de Arcos
                TotalArcos = 0
                'COmprobamos todas las intersecciones de la matriz posibles
                For MA1 = 0 To TotalNodos - 1
                    For MA2 = 0 To TotalNodos - 1
                        ' A negative entry means no arc, while 0 or more is an arc with that cost.
                        ' Because of this, every stored cost is non-negative.
                        If MA1 <> MA2 And value(MA1, MA2) >= 0 Then
                            'Se ha detectado un arco... ampliamos la matriz de Arcos y guardamos su coste
                            TotalArcos = TotalArcos + 1
                            ' Grows by one for each arc found, so an arc's index is its row-major
                            ' position among the non-negative off-diagonal entries.
                            ReDim Preserve Arcos(TotalArcos - 1)
                            Arcos(TotalArcos - 1).Nd1 = MA1
                            Arcos(TotalArcos - 1).Nd2 = MA2
                            Arcos(TotalArcos - 1).Coste = value(MA1, MA2)
                        End If
                        ' A non-negative value on the diagonal marks the data as incorrect, but
                        ' scanning continues and other arcs are still stored.
                        If MA1 = MA2 And value(MA1, MA2) >= 0 Then
                            'Hay un arco en la diagonal principal... error:
                            RaiseEvent Fallo("Se ha encontrado un arco sobre sí mismo en el nodo (" & Nodos(MA1).Texto & ")." & vbCrLf & "Esto no está permitido en el Algoritmo de Dijkstra.")
                            DatosIncorrectos = True
                        End If
                    Next
                Next
            Else
                RaiseEvent Fallo("Las dimensiones de la matriz de Arcos no concuerdan con el total de nodos.")
                DatosIncorrectos = True
            End If

            If TotalArcos = 0 Then
                RaiseEvent Fallo("Debe existir al menos un Arco entre dos Nodos para definir un grafo.")
                DatosIncorrectos = True
            End If
        End Set
    End Property

#Region "Algoritmo de Dijkstra"
    Public Sub CaminoMinimo(ByVal NdInicial As Integer)
        Dim NodoActivo As Integer
        Dim Ad As Integer
        Dim Ar As Integer
        Dim NodosActivos As New Collection
        Dim Menor As Single
        Dim MenorTMP As Single
        Dim CosteCamino As Single

        ' Must run before every search. It leaves the start node at Distancia 0 and every node at
        ' EnArco -1.
        ResetCamino()

        'Se agrega el primer Nodo a la Lista de Nodos Activos
        NodosActivos.Add(NdInicial)

        ' Every node added to NodosActivos is first changed from cSinEstatus to cCandidato, so no
        ' node enters the list twice.
        Do While NodosActivos.Count > 0
            'Buscamos el Nodo con el costo más bajo de los Nodos activos 
            'Por ahora haremos una búsqueda secuencial 
            'Existen varios algoritmos de búsqueda, pero para este caso sencillo, éste es suficiente y no penaliza demasiado.

            Menor = cMaximo
            For Ad = 1 To NodosActivos.Count
                ' Collection positions are 1-based, so NodoActivo is a position in the list, not a
                ' node number.
                MenorTMP = Nodos(NodosActivos.Item(Ad)).Distancia
                ' Strict < means that among equal distances the earliest entry in the list is
                ' chosen.
                If MenorTMP < Menor Then
                    Menor = MenorTMP
                    NodoActivo = Ad
                End If
            Next
            'Tenemos nodo "activo" ahora procesaremos los nodos adyacentes
            Ad = NodosActivos.Item(NodoActivo)
            'Eliminamos de la Lista de Nodos Activos
            NodosActivos.Remove(NodoActivo)
            ' A processed node keeps its Distancia and EnArco from now on. Since every stored cost
            ' is non-negative, a later route cannot be cheaper.
            Nodos(Ad).Estatus = cProcesado
            'Para ello compararemos uno a uno los Arcos siendo Arco.nd1 igual que el nodo activo (Ad)
            For Ar = 0 To UBound(Arcos)
                If Arcos(Ar).Nd1 = Ad Then
                    If Arcos(Ar).Nd2 <> Ad Then
                        'El nodo adyacente no es el propio nodo activo
                        'Comprobamos los tres casos posibles
                        If Nodos(Arcos(Ar).Nd2).Estatus = cSinEstatus Then
                            NodosActivos.Add(Arcos(Ar).Nd2)
                            Nodos(Arcos(Ar).Nd2).Estatus = cCandidato
                            ' Menor still holds the distance of the node being processed, so it
                            ' serves as the base for its neighbours.
                            Nodos(Arcos(Ar).Nd2).Distancia = Menor + Arcos(Ar).Coste
                            Nodos(Arcos(Ar).Nd2).EnArco = Ar
                        Else
                            If Nodos(Arcos(Ar).Nd2).Estatus = cCandidato Then
                                'El Nodo está actualmente en la lista de Nodos Activos
                                'Calculamos el coste...
                                CosteCamino = Menor + Arcos(Ar).Coste
                                If CosteCamino < Nodos(Arcos(Ar).Nd2).Distancia Then
                                    'El camino anterior (Hacia nodo anterior + Coste del Arco anterior) es mayor que el actual calculado.
                                    'Actualizamos las caracterísitcas del Nodo del Arco apuntado por la actual iteración « Arcos[Ar].Nd2 » por medio del algoritmo:
                                    Nodos(Arcos(Ar).Nd2).Distancia = CosteCamino
                                    Nodos(Arcos(Ar).Nd2).EnArco = Ar
                                End If
                            End If
                            'Si no está, pasamos... si ya ha sido procesado tampoco hacemos nada....
                        End If
                    End If
                End If
            Next Ar
        Loop

        'Dijkstra ha terminado, marcamos los Arcos que determinan la ruta más corta
        '(« Nodos(LasIteraciones).EnArco » contiene el número del Arco que nos ha llevado a « Nd » de una menor suma de costos)
        For Ar = 0 To UBound(Nodos)
            ' Each reached node except the start has exactly one entering arc, so the marked arcs
            ' form a tree of at most TotalNodos - 1 arcs rooted at the start.
            If Nodos(Ar).EnArco <> -1 Then
                Arcos(Nodos(Ar).EnArco).EnRuta = True
            End If
        Next
    End Sub
    Public Sub CaminoMaximo(ByVal NdInicial As Integer)
        Dim NodoActivo As Integer
        Dim Ad As Integer
        Dim Ar As Integer
        Dim NodosActivos As New Collection
        Dim Mayor As Single
        Dim MayorTMP As Single
        Dim CosteCamino As Single

        ResetCamino()

        'Se agrega el primer Nodo a la Lista de Nodos Activos
        NodosActivos.Add(NdInicial)

        Do While NodosActivos.Count > 0
            'Buscamos el Nodo con el costo más alto de los Nodos activos 
            'Por ahora haremos una búsqueda secuencial 
            'Existen varios algoritmos de búsqueda, pero para este caso sencillo, éste es suficiente y no penaliza demasiado.

            Mayor = cMinimo
            For Ad = 1 To NodosActivos.Count
                MayorTMP = Nodos(NodosActivos.Item(Ad)).Distancia
                ' With >=, the last entry among equal distances is chosen.
                If MayorTMP >= Mayor Then
                    Mayor = MayorTMP
                    NodoActivo = Ad
                End If
            Next
            'Tenemos nodo "activo" ahora procesaremos los nodos adyacentes
            Ad = NodosActivos.Item(NodoActivo)
            'Eliminamos de la Lista de Nodos Activos
            NodosActivos.Remove(NodoActivo)
            ' From here on this node's Distancia and EnArco are final, even if a longer route to
            ' it is found later.
            Nodos(Ad).Estatus = cProcesado
            'Para ello compararemos uno a uno los Arcos siendo Arco.nd1 igual que el nodo activo (Ad)
            For Ar = 0 To UBound(Arcos)
                If Arcos(Ar).Nd1 = Ad Then
                    If Arcos(Ar).Nd2 <> Ad Then
                        'El nodo adyacente no es el propio nodo activo
                        'Comprobamos los tres casos posibles
                        If Nodos(Arcos(Ar).Nd2).Estatus = cSinEstatus Then
                            NodosActivos.Add(Arcos(Ar).Nd2)
                            Nodos(Arcos(Ar).Nd2).Estatus = cCandidato
                            Nodos(Arcos(Ar).Nd2).Distancia = Mayor + Arcos(Ar).Coste
                            Nodos(Arcos(Ar).Nd2).EnArco = Ar
                        Else
                            If Nodos(Arcos(Ar).Nd2).Estatus = cCandidato Then
                                'El Nodo está actualmente en la lista de Nodos Activos
                                'Calculamos el coste...
                                CosteCamino = Mayor + Arcos(Ar).Coste
                                ' With >=, an equally long route replaces the recorded arc with
                                ' the later one.
                                If CosteCamino >= Nodos(Arcos(Ar).Nd2).Distancia Then
                                    'El camino anterior (Hacia nodo anterior + Coste del Arco anterior) es menor que el actual calculado.
                                    'Actualizamos las caracterísitcas del Nodo del Arco apuntado por la actual iteración « Arcos[Ar].Nd2 » por medio del algoritmo:
                                    Nodos(Arcos(Ar).Nd2).Distancia = CosteCamino
                                    Nodos(Arcos(Ar).Nd2).EnArco = Ar
                                End If
                            End If
                            'Si no está, pasamos... si ya ha sido procesado tampoco hacemos nada....
                        End If
                    End If
                End If
            Next Ar
        Loop

        'Dijkstra ha terminado, marcamos los Arcos que determinan la ruta más larga
        '(« Nodos(LasIteraciones).EnArco » contiene el número del Arco que nos ha llevado a « Nd » de una mayor suma de costos)
        For Ar = 0 To UBound(Nodos)
            If Nodos(Ar).EnArco <> -1 Then
                Arcos(Nodos(Ar).EnArco).EnRuta = True
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Resets only search results. Texts, costs and the arc list stay unchanged, so Inicio can be
    ''' called again with other nodes.
    ''' </summary>
    Public Sub ResetCamino()
        Dim Cursor As Long
        For Cursor = 0 To UBound(Nodos)
            Nodos(Cursor).EnArco = -1
            Nodos(Cursor).Estatus = cSinEstatus
            Nodos(Cursor).Distancia = 0
        Next
        For Cursor = 0 To UBound(Arcos)
            Arcos(Cursor).EnRuta = False
            Arcos(Cursor).Camino = False
        Next
    End Sub

End Class
