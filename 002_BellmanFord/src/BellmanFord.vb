Partial Public Class BellmanFord
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form
        InitializeComponent()
    End Sub

#Region "Declaraciones"

#Region "Estructuras"
    'Vertices/Nodos
    Public Structure Nodo
        Dim Texto As String
        Dim Precedente As Long
        Dim Estatus As Integer
        Dim Distancia As Single
    End Structure

    'Arcos
    Public Structure Arco
        Dim Coste As Single
        Dim Camino As Boolean
        Dim Nd1 As Integer
        Dim Nd2 As Integer
    End Structure
#End Region

#Region "Constantes"
    Private Const cSinEstatus = 0
    Private Const cProcesado = 2
    ''' <summary>
    ''' Starting distance for every node in minimum mode. Any arc cost must stay strictly
    ''' between this and cMinimo, or the arc is dropped when loaded.
    ''' </summary>
    Private Const cMaximo As Single = 999999999999999999.0
    Private Const cMinimo As Single = -999999999999999999.0
#End Region

#Region "Variables públicas"
    ''' <summary>
    ''' Set by both setters and by the solver; it is read by Inicio after the search.
    ''' </summary>
    Public DatosIncorrectos As Boolean = False    'Esta a True si los datos del grafo son incorrectos o inconsistentes

    Public TotalNodos As Long           'Numero de nodos o vertices
    Public TotalArcos As Long           'Numero de arcos

    ''' <summary>
    ''' Sized to two elements, so UBound works before any data is assigned. The setters resize
    ''' them to the real counts.
    ''' </summary>
    Public Nodos(1) As Nodo           'Matriz para nodos
    Public Arcos(1) As Arco          'Matriz para arcos

#End Region

#Region "Eventos"
    'Eventos, uno para el camino mínimo y dos para los errores
    Public Event Fin(ByVal TextoRespuesta As String, ByVal MatrizArcosMinimos As Array) 'Evento informa del camino minimo
    Public Event Fallo(ByVal TextoError As String)   'Evento de fallo
#End Region

#End Region


    'Propiedad para fijar/leer los nodos
    Public WriteOnly Property MatrizNodos() As Array
        Set(ByVal TablaNodos As Array)
            Dim Indice As Long
            Dim i As Long

            'Inicializa estado
            DatosIncorrectos = False

            'Obtener el limite superior de los nodos
            Indice = UBound(TablaNodos, 1)

            'Comprobar si el indice superior supera el inferio
            If Indice > 0 Then
                'Se cumple la condicion, volcamos los datos
                TotalNodos = Indice + 1

                'Recorremos asignando valores
                For i = 0 To UBound(TablaNodos, 1)
                    ReDim Preserve Nodos(i)

                    Nodos(i).Texto = TablaNodos(i)
                Next
            Else
                'La condicion no se cumple, informamos del fallo y continuamos
                RaiseEvent Fallo("Deben existir al menos dos Nodos y un Arco para definir un grafo.")
                DatosIncorrectos = True
            End If
        End Set
    End Property

    'Propiedad para fijar/leer los arcos
    Public WriteOnly Property MatrizArcos() As Array
        Set(ByVal TablaArcos As Array)
            Dim i As Long
            Dim j As Long
            Dim Indice1 As Long
            Dim Indice2 As Long

            'Inicializamos estado
            DatosIncorrectos = False

            'Comprobamos si las dimensiones de la matriz de arcos es consistente
            Indice1 = UBound(TablaArcos, 1)
            ' UBound on dimension 2 requires a two-dimensional array.
            Indice2 = UBound(TablaArcos, 2)

            'Comprobamos si las dimensiones de la matriz de arcos es consistente
            If Indice1 = Indice2 And Indice1 = TotalNodos - 1 Then
                'Contador
                TotalArcos = 0

                'Volcamos los datos
                For i = 0 To TotalNodos - 1
                    For j = 0 To TotalNodos - 1
                        'Comprobamos si el arco que se va a cargar tiene coste inferior al máximo
                        If i <> j And (TablaArcos(i, j) < cMaximo) And (TablaArcos(i, j) > cMinimo) Then
                            TotalArcos = TotalArcos + 1
                            ReDim Preserve Arcos(TotalArcos - 1)

                            'Cargamos el arco
                            Arcos(TotalArcos - 1).Nd1 = i
                            Arcos(TotalArcos - 1).Nd2 = j
                            Arcos(TotalArcos - 1).Coste = TablaArcos(i, j)
                        End If

                        'Miramos si estamos tratando la diagonal principal
                        If i = j Then
                            'Estamos tratando la diagonal principal, no se permiten los lazos,
                        End If
                    Next j
                Next i

            Else
                'No es consistente el número de arcos con el numero de nodos.
                'Informamos del fallo y continuamos
                RaiseEvent Fallo("Las dimensiones de la matriz de Arcos no concuerdan con el total de nodos.")
                DatosIncorrectos = True
            End If

            'Comprobamos si existe al menos un arco
            If TotalArcos = 0 Then
                'No se han declarado arcos informamos del fallo y continuamos
                RaiseEvent Fallo("Debe existir al menos un Arco entre dos Nodos para definir un grafo.")
                ' Checked even after a dimension failure, so Fallo can be raised twice for one
                ' assignment.
                DatosIncorrectos = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Validates the node indices, runs the search and raises Fin with the summary text. Errors
    ''' are reported through Fallo, and Fin is not raised.
    ''' </summary>
    Public Sub Inicio(ByVal NodoInicio As Integer, Optional ByVal NodoFin As Integer = -1, Optional ByVal Maximo As Boolean = False)
        Dim Salida As String
        Dim Coste As Single
        Dim i, j As Long
        Dim CaminosMinimos(,) As Integer
        Dim Comienzo As DateTime
        Dim Tiempo As Long

        'Comprobamos si el nodo origen dado como parámetro existe
        If (NodoInicio < 0) Or (NodoInicio > TotalNodos - 1) Then
            RaiseEvent Fallo("El nodo origen no pertenece al grafo." + vbCrLf + "Consulte con el programador.")
            Exit Sub
        End If

        'Comprobamos si el nodo destino dado como parámetro existe
        If NodoFin <> -1 Then
            If (NodoFin < 0) Or (NodoFin > TotalNodos - 1) Then
                RaiseEvent Fallo("El nodo destino no pertenece al grafo." + vbCrLf + "Consulte con el programador.")
                Exit Sub
            End If
        Else
            RaiseEvent Fallo("Debe indicarse el nodo destino." + vbCrLf + "Consulte con el programador.")
            Exit Sub
        End If

        'Guardar la hora de comienzo del proceso
        Comienzo = Now

        'Calculamos el camino minimo
        CaminoMinimo(NodoInicio, NodoFin, Maximo)

        'Si existen inconsistencias avisamos del fallo y salimos
        If DatosIncorrectos = True Then
            RaiseEvent Fallo("No se encuentra solución." + vbCrLf + "Los nodos no están conectados o existe un lazo.")
            ' The flag is shared with the property setters and is only ever set to True by the
            ' solver. Clearing it here stops the next run from failing because of this result.
            DatosIncorrectos = False
            Exit Sub
        End If

        'Obtener el tiempo de ejecución del proceso
        Tiempo = DateDiff(DateInterval.Second, Comienzo, Now)


        'Creamos el string y la matriz del camino para pasarlos en el evento
        Coste = 0
        ' Every cell starts at 0, and only arcs on the route are set to 1 below.
        ReDim CaminosMinimos(TotalNodos - 1, TotalNodos - 1)
        If Maximo = False Then
            Salida = "CAMINO MÍNIMO - ALGORITMO DE BELLMAN-FORD" + vbCrLf
        Else
            Salida = "CAMINO MÁXIMO - ALGORITMO DE BELLMAN-FORD" + vbCrLf
        End If
        Salida = Salida + "-----------------------------------------" + vbCrLf
        Salida = Salida + vbCrLf
        Salida = Salida + ("Tiempo de proceso = " & Tiempo & " segundos") + vbCrLf + vbCrLf
        Salida = Salida + ("Arcos calculados desde el nodo origen " & "(" & Nodos(NodoInicio).Texto & ")")
        Salida = Salida + (" hasta el nodo destino " & "(" & Nodos(NodoFin).Texto & ")")

        Salida += ":" + vbCrLf + vbCrLf
        For i = 0 To TotalArcos - 1
            If Arcos(i).Camino = True Then
                Salida = Salida + " *   " + Nodos(Arcos(i).Nd1).Texto + " ----(" & Arcos(i).Coste & ")---> " + Nodos(Arcos(i).Nd2).Texto + vbCrLf
                CaminosMinimos(Arcos(i).Nd1, Arcos(i).Nd2) = 1
                ' Only marked arcs are summed, so this total is the cost of the route alone.
                Coste = Coste + Arcos(i).Coste
            End If
        Next

        Salida = Salida + vbCrLf + "Coste total = " & Coste & vbCrLf

        'Añadimos la matriz del camino minimo
        If Maximo = False Then
            Salida = Salida + vbCrLf + "Matriz de Arcos con coste mínimo:" + vbCrLf + vbCrLf
        Else
            Salida = Salida + vbCrLf + "Matriz de Arcos con coste máximo:" + vbCrLf + vbCrLf
        End If
        Salida = Salida + "N1\N2" + vbTab
        For j = 0 To TotalNodos - 1
            Salida = Salida + Nodos(j).Texto + vbTab
        Next
        Salida = Salida + vbCrLf

        For i = 0 To UBound(CaminosMinimos, 1)
            Salida = Salida + Nodos(i).Texto + vbTab
            For j = 0 To UBound(CaminosMinimos, 2)
                Salida = Salida & CaminosMinimos(i, j) & vbTab
            Next
            Salida = Salida + vbCrLf
        Next

        RaiseEvent Fin(Salida, CaminosMinimos)
    End Sub


    'Procedimiento calculo del camino mínimo
    Public Sub CaminoMinimo(ByVal NodoInicio As Integer, ByVal NodoFin As Integer, ByVal Maximo As Boolean)
        Dim i As Integer
        Dim Iteraciones As Integer
        Dim c1 As Integer
        Dim c2 As Integer

        Dim Encontrado As Boolean

        Dim r As Integer
        Dim k As Integer

        'Resetear caminos minimos
        ResetCamino(NodoInicio, Maximo)

        '///////////////////////////
        '//// Algoritmo Bellman  ///
        '//////////////////////////
        Iteraciones = 1
        ' Do...Loop Until runs the body before testing. Iteraciones starts at 1, so there are
        ' TotalNodos - 1 passes; with 4 nodes, the passes run with Iteraciones = 1, 2 and 3.
        ' That is enough for any simple route to settle.
        Do
            'Preguntamos por Arcos y buscamos el mínimo
            For i = 0 To TotalArcos - 1
                c1 = Arcos(i).Nd1
                c2 = Arcos(i).Nd2

                If Maximo = False Then
                    '////////////////////
                    '///// Mínimo  /////
                    '//////////////////
                    If (Nodos(c1).Distancia + Arcos(i).Coste < Nodos(c2).Distancia) Then
                        Nodos(c2).Distancia = Nodos(c1).Distancia + Arcos(i).Coste
                        Nodos(c2).Precedente = c1
                    End If
                Else
                    '////////////////////
                    '///// Máximo  /////
                    '//////////////////
                    If (Nodos(c1).Distancia + Arcos(i).Coste > Nodos(c2).Distancia) Then
                        Nodos(c2).Distancia = Nodos(c1).Distancia + Arcos(i).Coste
                        Nodos(c2).Precedente = c1
                    End If
                End If
            Next

            'Para no entrar en un bucle infinito, después de (numero de nodos - 1) vueltas
            Iteraciones += 1
        Loop Until Iteraciones = TotalNodos

        '///////////////////////////////////////////////////////////////////////////////
        '//// Comprobar que el potencial es factible (no existen ciclos negativos) ////
        '/////////////////////////////////////////////////////////////////////////////
        If PotencialFactible(Maximo) = False Then
            DatosIncorrectos = True
        Else
            '//////////////////////////////////
            '//// Mostrar camino obtenido  ////
            '/////////////////////////////////
            r = NodoFin
            Encontrado = False
            Do While r <> NodoInicio
                Nodos(r).Estatus = cProcesado

                'Barremos la matriz de arcos para encontrar el camino
                For k = 0 To TotalArcos - 1

                    'Comprobamos si existe algún arco
                    If Arcos(k).Nd1 = Nodos(r).Precedente And Arcos(k).Nd2 = r Then
                        Arcos(k).Camino = True
                        Exit For
                    End If
                Next

                r = Nodos(r).Precedente

                ' The start node's Precedente is never -1, so -1 means the chain broke before
                ' reaching the start, and the destination cannot be reached. The check runs
                ' before Nodos(r) is read, so -1 is never used as an index.
                If r = -1 Then
                    Encontrado = True
                End If

                If Encontrado = False Then
                    ' Reaching a node already marked cProcesado means the predecessor chain
                    ' loops back on itself, so no simple route exists.
                    If Nodos(r).Estatus = cProcesado Then
                        Encontrado = True
                    End If
                End If

                If Encontrado = True Then
                    DatosIncorrectos = True
                    Exit Do
                End If
            Loop
        End If
    End Sub


    'Función para comprobar si el potencial es factible
    Public Function PotencialFactible(ByVal maximo As Boolean) As Boolean
        Dim i As Integer
        Dim Result As Boolean
        Dim n1 As Integer
        Dim n2 As Integer

        Result = True

        'Barremos toda la matriz de arcos y recalculamos la distancia
        For i = 0 To TotalArcos - 1
            n1 = Arcos(i).Nd1
            n2 = Arcos(i).Nd2

            If maximo = False Then
                'Mínimo
                If Nodos(n1).Distancia + Arcos(i).Coste >= Nodos(n2).Distancia Then
                    Result = True
                Else
                    Result = False
                    Exit For
                End If
            Else
                'Máximo
                If Nodos(n1).Distancia + Arcos(i).Coste <= Nodos(n2).Distancia Then
                    Result = True
                Else
                    Result = False
                    Exit For
                End If
            End If
        Next

        Return Result
    End Function

    'Resetear caminos mínimos
    Public Sub ResetCamino(ByVal NodoInicio As Integer, ByVal Maximo As Boolean)
        Dim Indice, Indice2 As Long
        Dim i As Long

        'Resetear el valor de todos los vértices, salvo el primero
        Indice = UBound(Nodos, 1)
        For i = 0 To Indice
            If i <> NodoInicio Then
                Nodos(i).Precedente = -1
                'Comprobamos si es calculo de maximo o minimo
                If Maximo = False Then
                    Nodos(i).Distancia = cMaximo
                Else
                    Nodos(i).Distancia = cMinimo
                End If
            Else
                Nodos(i).Precedente = 0
                Nodos(i).Distancia = 0
            End If

            ' The route walk relies on every node starting unmarked to detect repeats.
            Nodos(i).Estatus = cSinEstatus
        Next

        'Desmarcar arcos que habían podido quedar marcados
        Indice2 = UBound(Arcos, 1)
        For i = 0 To Indice2
            ' Clears the marks from an earlier run, so Fin only reports arcs of this route.
            Arcos(i).Camino = False
        Next
    End Sub

End Class
