Option Strict Off
Option Explicit On

Partial Public Class Kruskal

	Public Structure Nodo
		Dim Texto As String '----------- Texto que identifica al Nodo.
		Dim Estatus As Integer '----------- Estado que adopta el nodo tras el proceso de búsqueda del Arbol de valor mínimo.
	End Structure

	Public Structure Arco
		Dim Coste As Single '--------- Valor con el que es evaluado un Arco.
		Dim Camino As Boolean '---------- Indica si un Arco es parte del camino solución o no.
		Dim Nd1, Nd2 As Integer '------ Identifican a los extremos del Arco.
	End Structure


	Public Event Fin(ByVal TextoRespuesta As String, ByVal MatrizArcosMinimos As System.Array)
	Public Event Fallo(ByVal TextoError As String)

	Public DatosIncorrectos As Boolean '-- Indica si el usuario ha cometido algún error al introducir los datos.

	Const cSinEstatus As Integer = 0
	Const cMaximo As Single = 1000000000000000000.0! '1E+18
	Const cMinimo As Single = -cMaximo

	Public TotalNodos As Long '-------- Nº de Nodos a considerar para el Arbol de valor mínimo.
	Public TotalArcos As Long '-------- Nº de arcos contenidos en la enumeración.
	Public Nodos(1) As Nodo '---------- Enumeración de Nodos.
	Public Arcos(1) As Arco '---------- Enumeración de arcos.

	Public Sub New()
		MyBase.New()

		'Llamada requerida por el Diseñador de Windows Forms.
		InitializeComponent()
	End Sub

	'--- Permite establecer una matriz de Nodos en base a un tipo Object con los nodos a definir.
	Public WriteOnly Property MatrizNodos() As System.Array
		Set(ByVal Value As System.Array)
			Dim I, N As Long
			' Each assignment clears the flag first, so it reflects only the latest assignment.
			DatosIncorrectos = False
			N = UBound(Value, 1)
			' A UBound above 0 means at least two names. For example, bounds 0 to 2 give
			' TotalNodos = 3.
			If N > 0 Then
				'----- Asignación de nodos a la enumeración.
				TotalNodos = N + 1
				For I = 0 To UBound(Value, 1)
					ReDim Preserve Nodos(I) '------- Redimensiona la enumeración de Nodos.
					Nodos(I).Texto = CType(Value(I), String)
					' Every status goes back to 0 here, which is the state ArbolMinimo expects.
					' ArbolMinimo also clears the statuses before each run.
					Nodos(I).Estatus = cSinEstatus
				Next
			Else
				RaiseEvent Fallo("Deben existir al menos dos Nodos y un Arco para definir un grafo.")
				DatosIncorrectos = True
			End If
		End Set
	End Property

	'--- Permite establecer una matriz de Arcos en base al tipo Integer para definir los Arcos.
	Public WriteOnly Property MatrizArcos() As System.Array
		Set(ByVal Value As System.Array)
			Dim N, M, I, J As Long
			DatosIncorrectos = False '------ Inicia un ciclo de lectura de datos.
			N = UBound(Value, 1)
			M = UBound(Value, 2)
			' The matrix must be square, with an upper bound of TotalNodos - 1, so MatrizNodos has
			' to be set first. For example, 4 nodes need a (3,3) array.
			If N = M And N = (TotalNodos - 1) Then '--- Asigna los valores de la matriz a las enumeraciones.
				TotalArcos = 0 '----- Inicia la enumeración de Arcos.
				For I = 0 To TotalNodos - 1
					For J = 0 To TotalNodos - 1
						' The diagonal is skipped, and any cost at or beyond ±1E+18 means "no
						' arc". Each direction is stored as its own arc, so 3 nodes with every
						' off-diagonal cost finite give 6 arcs.
						If I <> J And Value(I, J) < cMaximo And Value(I, J) > cMinimo Then
							TotalArcos = TotalArcos + 1
							ReDim Preserve Arcos(TotalArcos - 1)
							Arcos(TotalArcos - 1).Nd1 = CInt(I) '---- Nodo inicial del Arco.
							Arcos(TotalArcos - 1).Nd2 = CInt(J) '---- Nodo final del Arco.
							Arcos(TotalArcos - 1).Coste = Value(I, J)
						End If
					Next
				Next
			Else
				RaiseEvent Fallo("Las dimensiones de la matriz de Arcos no concuerdan con el total de nodos.")
				DatosIncorrectos = True
			End If
			If TotalArcos = 0 Then '------ No hay Arcos. No hay grafo.
				RaiseEvent Fallo("Debe existir al menos un Arco entre dos Nodos para definir un grafo.")
				DatosIncorrectos = True
			End If
		End Set
	End Property

	Public Sub Inicio(ByVal maximo As Boolean)
		Dim CosteTotal As Single
		Dim I, J As Long
		Dim Matriz(,) As Integer
		Dim Respuesta As String
		Dim TiempoTardado As Long

		Dim TiempoInicial As Date = Now
		ArbolMinimo(maximo) '--------------------- Aplica el algoritmo.
		' The time is counted in whole seconds, so a quick run reports 0.
		TiempoTardado = DateDiff(DateInterval.Second, TiempoInicial, Now) '- Determina el tiempo de proceso.

		'----- Inicio de formulación del texto de respuesta y de la matriz óptima.
		CosteTotal = 0
		ReDim Matriz(TotalNodos - 1, TotalNodos - 1)

		If Not maximo Then
			Respuesta = "ÁRBOL DE VALOR TOTAL MÍNIMO - ALGORITMO DE KRUSKAL" & vbCrLf
		Else
			Respuesta = "ÁRBOL DE VALOR TOTAL MÁXIMO - ALGORITMO DE KRUSKAL" & vbCrLf
		End If

		Respuesta = Respuesta & "--------------------------------------------------" & vbCrLf
		Respuesta = Respuesta & vbCrLf
		Respuesta = Respuesta & "Tiempo de proceso = " & TiempoTardado & " segundos" & vbCrLf & vbCrLf

		For I = 0 To TotalArcos - 1
			If Arcos(I).Camino Then
				Respuesta = Respuesta & " *   " & Nodos(Arcos(I).Nd1).Texto & " ----(" & Arcos(I).Coste & ")---> " & Nodos(Arcos(I).Nd2).Texto & vbCrLf
				' Only (Nd1, Nd2) is marked, so the result matrix need not be symmetric.
				Matriz(Arcos(I).Nd1, Arcos(I).Nd2) = 1
				CosteTotal = CosteTotal + Arcos(I).Coste
			End If
		Next I
		Respuesta = Respuesta & vbCrLf & "Coste total = " & CosteTotal & vbCrLf

		'------- Imprime la matriz óptima en modo texto.
		If Not maximo Then
			Respuesta = Respuesta & vbCrLf & "Matriz de Arcos del árbol con coste mínimo:" & vbCrLf & vbCrLf
		Else
			Respuesta = Respuesta & vbCrLf & "Matriz de Arcos del árbol con coste máximo:" & vbCrLf & vbCrLf
		End If
		Respuesta = Respuesta & "N1\N2" & vbTab
		For J = 0 To TotalNodos - 1
			Respuesta = Respuesta & Nodos(J).Texto & vbTab
		Next J
		Respuesta = Respuesta & vbCrLf
		For I = 0 To UBound(Matriz, 1)
			Respuesta = Respuesta & Nodos(I).Texto & vbTab
			For J = 0 To UBound(Matriz, 2)
				Respuesta = Respuesta & Matriz(I, J) & vbTab
			Next J
			Respuesta = Respuesta & vbCrLf
		Next I
		RaiseEvent Fin(Respuesta, Matriz)
	End Sub

	Public Sub ArbolMinimo(ByVal maximo As Boolean)
		Dim Ln() As Long '------------ Enumeración de Arcos a escoger.
		Dim Considerar() As Boolean '- Indica la condición en que la rama puede optar por estar en la opción óptima.
		Dim K, M, N, W As Integer
		Dim Valor As Single
		Dim VerticeIn, VerticeOut As Long
		Dim VerticeMenor, VerticeMayor As Integer
		Dim Temporal As Integer
		Dim Valoracion As Integer

		ReDim Ln(TotalArcos - 1)
		ReDim Considerar(TotalArcos - 1)
		For M = 0 To TotalArcos - 1
			Considerar(M) = False
			Ln(M) = -1 '---- Lista de Arcos a considerar vacía.
			Arcos(M).Camino = False
		Next M
		For K = 0 To TotalNodos - 1
			Nodos(K).Estatus = cSinEstatus '---- Ningún Nodo pertenece aún a una rama.
		Next K
		' Selection sort: each pass takes the cheapest arc not yet taken, or the dearest when
		' maximo is set, so Ln lists arc indices in processing order. Because of <= and >=, the
		' last of several equal costs is taken first.
		For M = 0 To TotalArcos - 1
			If Not maximo Then
				Valor = cMaximo
			Else
				Valor = cMinimo
			End If
			VerticeIn = -1 '-- Almacenará el Arco con menor Valor.
			For N = 0 To TotalArcos - 1 '--- Buscará por toda la enumeración aquel Arco con menor Valor no estudiado.
				If Considerar(N) = False Then
					If Not maximo Then
						If Arcos(N).Coste <= Valor Then
							Valor = Arcos(N).Coste
							VerticeIn = N '-- Almacena el Arco con menor Valor cuando encuentra uno inferior al estado.
						End If
					Else
						If Arcos(N).Coste >= Valor Then
							Valor = Arcos(N).Coste
							VerticeIn = N '-- Almacena el Arco con mayor Valor cuando encuentra uno superior al estado.
						End If
					End If
				End If
			Next N
			Ln(M) = VerticeIn
			Considerar(VerticeIn) = True '---- Con VerticeIn establecerá si el Arco ha de considerarse o no.
		Next M
		' An Estatus of 0 means the node belongs to no branch. W numbers each new branch.
		W = 0 '--- Contador de los Nodos valorados.
		For K = 0 To TotalArcos - 1 '-- Inicia un ciclo entre los Arcos.
			VerticeIn = Ln(K) '--------- Indica el número de Arco.
			VerticeOut = Arcos(VerticeIn).Nd1 '------ Nodo padre del Arco.
			VerticeMenor = Arcos(VerticeIn).Nd2 '--------- Nodo hijo del Arco.
			If Nodos(VerticeOut).Estatus = Nodos(VerticeMenor).Estatus And Nodos(VerticeMenor).Estatus = cSinEstatus Then
				W = W + 1 '------- Hay un nuevo nodo asignable.
				Nodos(VerticeOut).Estatus = W '---- El Nodo VerticeOut pasa a valer W
				Nodos(VerticeOut).Estatus = W
				Arcos(VerticeIn).Camino = True '--- El Arco es parte de la rama principal.
			End If
			' When exactly one end is unlabelled, that end takes the other end's branch.
			If Nodos(VerticeOut).Estatus <> Nodos(VerticeMenor).Estatus And (Nodos(VerticeOut).Estatus = cSinEstatus Or Nodos(VerticeMenor).Estatus = cSinEstatus) Then
				If Nodos(VerticeOut).Estatus = cSinEstatus Then
					Nodos(VerticeOut).Estatus = Nodos(VerticeMenor).Estatus
				End If
				If Nodos(VerticeMenor).Estatus = cSinEstatus Then
					Nodos(VerticeMenor).Estatus = Nodos(VerticeOut).Estatus
				End If
				Arcos(VerticeIn).Camino = True '-- Hay un nuevo Arco perteneciente a la rama principal,
			End If
			' When the two ends lie in different branches, the arc joins them and every node
			' labelled Valoracion takes Temporal. An arc whose ends already share a nonzero label
			' matches none of the three cases and is left out, so no cycle is formed.
			If Nodos(VerticeOut).Estatus <> Nodos(VerticeMenor).Estatus And Nodos(VerticeOut).Estatus <> cSinEstatus And Nodos(VerticeMenor).Estatus <> cSinEstatus Then
				'---- Hay una fusión de ramas. Los Nodos y Arcos implicados ya no entran a formar parte del estudio.
				Temporal = Nodos(VerticeOut).Estatus
				Valoracion = Nodos(VerticeMenor).Estatus
				Arcos(VerticeIn).Camino = True '-- Hay un nuevo Arco perteneciente a la rama principal,
				For N = 0 To TotalArcos - 1
					If Nodos(Arcos(N).Nd1).Estatus = Valoracion Then Nodos(Arcos(N).Nd1).Estatus = Temporal
					If Nodos(Arcos(N).Nd2).Estatus = Valoracion Then Nodos(Arcos(N).Nd2).Estatus = Temporal
				Next N
			End If
		Next K
	End Sub

End Class
