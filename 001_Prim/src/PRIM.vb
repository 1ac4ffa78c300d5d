Public Class [Prim]

#Region " Variables Públicas y Eventos de Clase "

    'Estructura Arco
    Public Structure Arco
        Dim Coste As Single     'Coste del Arco
        ''' <summary>
        ''' True when the arc belongs to the resulting tree.
        ''' </summary>
        Dim Camino As Boolean   'Estado del Arco
        Dim Nd1 As Integer     'Nodo de Origen del Arco
        Dim Nd2 As Integer     'Nodo de Destino del Arco
    End Structure

    'Estructura Nodo
    Public Structure Nodo
        Dim Texto As String     'Cadena de Texto que identifica al Nodo
        ''' <summary>
        ''' Holds one of the cSinEstatus, cCandidato or cProcesado values.
        ''' </summary>
        Dim Estatus As Integer 'Estado del Nodo
        Dim ConArco As Boolean  'Existancia de un Arco en el Nodo
    End Structure

    'Delegados que declaran los argumentos de los Eventos 
    Public Delegate Sub FinEventHandler(ByVal TextoRespuesta As String, ByVal MatrizArcosMinimos As Array)
    Public Delegate Sub FalloEventHandler(ByVal TextoError As String)

    'Eventos
    Public Event Fin As FinEventHandler
    Public Event Fallo As FalloEventHandler

    'Variables
    Public DatosIncorrectos As Boolean = False
    Private Const cSinEstatus = 0 'Valor constante que indica que el Nodo no ha sido analizado
    Private Const cCandidato = 1 'Valor constante que indica que el Nodo es un candidato
    Private Const cProcesado = 2 'Valor constante que indica que el Nodo ya ha sido procesado
    ''' <summary>
    ''' These bounds mark entries treated as absent, and they also seed the best cost before each
    ''' search.
    ''' </summary>
    Private Const cMaximo = 1.0E+18F  'Longitud máxima de un Arco admitido por el objeto
    Private Const cMinimo = -1.0E+18F  'Longitud mínima de un Arco admitido por el objeto
    Public TotalNodos As Long    'Total de Nodos
    Public TotalArcos As Long    'Total de Arcos
    Public Nodos(1) As Nodo      'Vector que contiene los Nodos
    Public Arcos(1) As Arco      'Vector que contiene los Arcos
    Public MArcos(1, 1) As Single 'Matriz de Arcos

#End Region

#Region " Propiedades "

    Public Sub New()
        MyBase.New()
        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
    End Sub

    'Propiedades de escritura para definir el Grafo
    Public WriteOnly Property MatrizNodos() As Array 'Matriz de Nodos
        Set(ByVal Matriz As Array)
            Dim I As Long

            ' The flag is reset on every assignment, so each property reports only on its own
            ' input.
            DatosIncorrectos = False 'Suponemos los datos correctos
            'Comprobación de los datos de entrada
            If UBound(Matriz) > 0 Then
                'Adjudicación de valores
                TotalNodos = UBound(Matriz) + 1
                For I = 0 To UBound(Matriz)
                    ' The array grows one slot per name, so Nodos ends with exactly TotalNodos
                    ' entries.
                    ReDim Preserve Nodos(I)
                    Nodos(I).Texto = Matriz(I)
                Next I
            Else
                'Error de datos
                RaiseEvent Fallo("Deben existir al menos dos Nodos y un Arco para definir un grafo.")
                DatosIncorrectos = True
            End If
        End Set
    End Property
    Public WriteOnly Property MatrizArcos() As Array 'Matriz de Arcos
        Set(ByVal Matriz As Array)
            Dim I As Long
            Dim J As Long
            DatosIncorrectos = False 'Suponemos los datos correctos
            'Comprobación de los datos de entrada
            If UBound(Matriz, 1) = UBound(Matriz, 2) And UBound(Matriz, 1) = _
            TotalNodos - 1 Then
                TotalArcos = 0 'Total de Arcos
                'Adjudicación de valores
                For I = 0 To TotalNodos - 1
                    For J = 0 To TotalNodos - 1
                        ' Only off-diagonal entries strictly between cMinimo and cMaximo become
                        ' arcs, so a value of 1E+18 or beyond marks "no link". Entries (I,J) and
                        ' (J,I) are stored as two separate arcs.
                        If I <> J And Matriz(I, J) < cMaximo And Matriz(I, J) > _
                        cMinimo Then
                            TotalArcos = TotalArcos + 1
                            ReDim Preserve Arcos(TotalArcos - 1)
                            'Nodo de Origen
                            Arcos(TotalArcos - 1).Nd1 = I
                            'Nodo de Destino
                            Arcos(TotalArcos - 1).Nd2 = J
                            'Coste del Arco
                            Arcos(TotalArcos - 1).Coste = Matriz(I, J)
                        End If
                    Next J
                Next I
            Else
                'Error de datos
                RaiseEvent Fallo("Las dimensiones de la matriz de Arcos no concuerdan con el total de nodos.")
                DatosIncorrectos = True
            End If
            'Comprobación de error de datos
            If TotalArcos = 0 Then
                RaiseEvent Fallo("Debe existir al menos un Arco entre dos Nodos " & _
                "para definir un grafo.")
                DatosIncorrectos = True
            End If
        End Set
    End Property

#End Region

#Region " Métodos "

    ''' <summary>
    ''' Runs the search and raises Fin with a report and a 0/1 link matrix indexed like Nodos.
    ''' </summary>
    Public Sub Inicio(ByVal maximo As Boolean)
        Dim CosteTotal As Single 'Coste total del árbol mínimo
        Dim I As Long
        Dim J As Long
        Dim ultimo As Long 'Variable auxiliar para el cálculo del timing de objeto
        Dim m As DateTime 'Variable auxiliar para el cálculo del timing de objeto
        Dim ArbMin As String 'Cadena de Texto que contiene los nodos y arcos del árbol mínimo
        Dim I1 As Long
        Dim I2 As Long
        Dim MArbMin(,) As Integer

        m = Now
        'Cálculo del árbol mínimo de Prim
        ArbolMinimo(maximo)
        ' DateDiff counts whole seconds, so short runs report 0.
        ultimo = DateDiff(DateInterval.Second, m, Now)
        'Almacena el coste total
        CosteTotal = 0

        'Almacena todos los nodos y arcos para generar la matriz de Arcos después
        ReDim MArbMin(TotalNodos - 1, TotalNodos - 1)

        'Adjudicación de la cadena de respuesta para el evento Fin
        If maximo = False Then
            ArbMin = "ÁRBOL DE VALOR TOTAL MÍNIMO - ALGORITMO DE PRIM" & vbCrLf
        Else
            ArbMin = "ÁRBOL DE VALOR TOTAL MÁXIMO - ALGORITMO DE PRIM" & vbCrLf
        End If
        ArbMin = ArbMin & "--------------------------------------------------" & _
        vbCrLf
        ArbMin = ArbMin & vbCrLf
        ArbMin = ArbMin & "Tiempo de proceso = " & ultimo & " segundos" & vbCrLf
        ArbMin = ArbMin & vbCrLf

        'Búsqueda de los arcos con camino activo y adjudicación de la cadena
        'de respuesta para el evento Fin
        For I = 0 To TotalArcos - 1
            If Arcos(I).Camino = True Then
                ArbMin = ArbMin & " *   " & Nodos(Arcos(I).Nd1).Texto & " ----(" & _
                Arcos(I).Coste & ")---> " & Nodos(Arcos(I).Nd2).Texto & vbCrLf
                ' Only the (Nd1,Nd2) cell is marked, so the matrix is not symmetric. Each link
                ' appears in the orientation its arc had in the input matrix.
                MArbMin(Arcos(I).Nd1, Arcos(I).Nd2) = 1
                CosteTotal = CosteTotal + Arcos(I).Coste
            End If
        Next I
        ArbMin = ArbMin & vbCrLf & "Coste total = " & CosteTotal & vbCrLf

        If maximo = False Then
            'Texto en el caso de árbol Mínimo de Prim
            ArbMin = ArbMin & vbCrLf & "Matriz de Arcos del árbol con coste " & _
            "mínimo:" & vbCrLf
        Else
            'Texto en el caso de árbol Máximo de Prim
            ArbMin = ArbMin & vbCrLf & "Matriz de Arcos del árbol con coste " & _
            "máximo:" & vbCrLf
        End If
        ArbMin = ArbMin & vbCrLf & "N1\N2" & vbTab
        'Primera fila de la matriz
        For J = 0 To TotalNodos - 1
            ArbMin = ArbMin & Nodos(J).Texto & vbTab
        Next J
        ArbMin = ArbMin & vbCrLf

        'Búsqueda de los Arcos para cada Nodo
        For I1 = 0 To UBound(MArbMin, 1)
            'Primera columna de la matriz
            ArbMin = ArbMin & Nodos(I1).Texto & vbTab
            'Resto de la matriz
            For I2 = 0 To UBound(MArbMin, 2)
                ArbMin = ArbMin & MArbMin(I1, I2) & vbTab
            Next I2
            ArbMin = ArbMin & vbCrLf
        Next I1

        'Lanzamiento del evento Fin
        RaiseEvent Fin(ArbMin, MArbMin)
    End Sub

    ''' <summary>
    ''' Prim's algorithm over Arcos. Chosen arcs are left with Camino set to True.
    ''' </summary>
    Public Sub ArbolMinimo(ByVal maximo As Boolean)
        Dim I As Integer
        Dim J As Integer
        Dim ArcoSeleccionado As Integer
        Dim Coste As Single
        Dim K1 As Long
        Dim K2 As Long
        Dim NArcos As Long
        Dim NNodos As Long
        'Para cada nodo, se inicializan los valores de estatus y existencia
        'de un arco con el nodo actual
        For I = 0 To TotalNodos - 1
            Nodos(I).ConArco = False
            Nodos(I).Estatus = cSinEstatus
        Next I
        'Para cada arco, se le adjudican los Nodos de origen y destino a los
        'difererentes Nodos
        For I = 0 To TotalArcos - 1
            Nodos(Arcos(I).Nd1).ConArco = True
            Nodos(Arcos(I).Nd2).ConArco = True
            'Inicialización del Camino del Arco
            Arcos(I).Camino = False
        Next I
        'Determinación del número de nodos con al menos un Arco asociado a él
        NNodos = 0
        For I = 0 To TotalNodos - 1
            ' Nodes without any arc are left out of the count, so they never hold the loop open.
            If Nodos(I).ConArco = True Then
                NNodos = NNodos + 1
            End If
        Next I
        'Establecemos al Nodo inicial como procesado
        J = Arcos(0).Nd1
        Nodos(J).Estatus = cProcesado
        'Inicialización del número de Arcos
        NArcos = 1
        ' A tree over NNodos nodes has NNodos-1 links. NArcos starts at 1, so the loop stops once
        ' NNodos-1 arcs are chosen. For example, with nodes A, B and C and costs A-B=2, B-C=3 and
        ' A-C=5, the minimum tree picks A-B and then B-C, for a total of 5.
        Do While NArcos < NNodos
            ArcoSeleccionado = -1
            If maximo = False Then
                Coste = cMaximo
            Else
                Coste = cMinimo
            End If
            'Para cada arco sin camino activo
            For I = 0 To TotalArcos - 1
                If Arcos(I).Camino = False Then
                    'Se comprueba el estado del Nodo de Origen del Arco (I)
                    'y del Nodo de Destino del Arco (I)
                    K1 = Arcos(I).Nd1
                    K2 = Arcos(I).Nd2
                    ' An arc qualifies only if exactly one end is already in the tree. This
                    ' ignores its direction and prevents cycles.
                    If (Nodos(K1).Estatus = cProcesado And Nodos(K2).Estatus = _
                    cSinEstatus) Or (Nodos(K2).Estatus = cProcesado And Nodos _
                    (K1).Estatus = cSinEstatus) Then
                        'Selección del Arco de mínimo coste
                        If maximo = False Then
                            ' The strict comparison keeps the earliest arc found on ties, so equal
                            ' costs resolve to the lowest arc index.
                            If Arcos(I).Coste < Coste Then
                                Coste = Arcos(I).Coste
                                ArcoSeleccionado = I
                            End If
                        Else
                            If Arcos(I).Coste > Coste Then
                                Coste = Arcos(I).Coste
                                ArcoSeleccionado = I
                            End If
                        End If
                    End If
                End If
            Next I
            ' -1 means no arc links the tree to an unreached node, which happens when the graph is
            ' not connected. In that case only the part reachable from the start node is built.
            If ArcoSeleccionado <> -1 Then
                Arcos(ArcoSeleccionado).Camino = True
                Nodos(Arcos(ArcoSeleccionado).Nd1).Estatus = cProcesado
                Nodos(Arcos(ArcoSeleccionado).Nd2).Estatus = cProcesado
                NArcos = NArcos + 1
            Else
                'No quedan Arcos que unan un Nodo procesado con uno nuevo
                Exit Do
            End If
        Loop
    End Sub

#End Region

End Class
