' Declares the state of the main window as fields of the partial class Form1, which inherits Form:
' the WinForms controls for menus, tool strips, status bar, context menu, print dialogs, picture
' box and tab pages, plus the values that code in the class reads and writes between events.
' Shared fields have one copy per process and can be reached as Form1.Name without a form
' instance. They hold the drawing widths and colors for paths, trees, flows and routes, the solver
' settings, flags and results, the graph totals and the Grafico object. Instance fields keep the
' table-editing position and the mouse, selection and move-mode state for each form.
Imports System.Drawing.Imaging

Imports Dijkstra
Imports BellmanFord
Imports Kruskal
Imports Prim
Imports FordFulkerson
Imports FloydWarshall

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A class-level Dim is Private, so only code inside Form1 can reach components.
    ''' </summary>
    Dim components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods bind to these controls through Handles clauses, and assigning a new
    ''' control to one of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents BH_Edicion As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnConfigurarFormato As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRejilla As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModoImantar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnImantar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnImantarSel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAlinearSelH As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAlinearSelV As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBorrarSel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAjustarTapiz As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCentrarGrafo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnZoom100 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnZoomMas As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnZoomMenos As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnZoomAjustado As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSeleccionarTodo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSeleccionarNada As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCopiaImagen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BH_Utilidades As System.Windows.Forms.ToolStrip
    Friend WithEvents btnUtilidadesAutoRadio As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtilidadesAutoTrazo As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents CoordX As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CoordY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuAyuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAcercade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdicion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdicionGrafica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdicionTabular As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnUtilidadesAutoCosteArcosDistancia As System.Windows.Forms.ToolStripButton
    Friend WithEvents SobreObj As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Nd1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Nd2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Zoom As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Modo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Trayectoria As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuPopUp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAñadirNodo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarNodo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBorrarNodo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabMinimoArcos As System.Windows.Forms.TabPage
    Friend WithEvents TabMaximoArcos As System.Windows.Forms.TabPage
    Friend WithEvents TabCosteArcos As System.Windows.Forms.TabPage
    Friend WithEvents btnDeshacer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRehacer As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuAyudaWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuComprarLibro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EvneroEnTwitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFormaTablero As System.Windows.Forms.ToolStripButton


    ''' <summary>
    ''' Being Shared, these solver fields are a single copy for the whole process, so code outside
    ''' the form can set StopSolving or read txtResultadosAlgoritmo without a form reference. The
    ''' Booleans start False and the Strings start Nothing.
    ''' </summary>
    Public Shared txtResultadosAlgoritmo As String
    Public Shared AlgoritmoMILP As Boolean
    Public Shared StopSolving As Boolean
    Public Shared TextoLogSolving As String

    ' Cuadros de dialogo

    Public XMLValido As Boolean

    ''' <summary>
    ''' Each path kind pairs an Integer width with a Color. Widths start at 0 and colors at
    ''' Color.Empty until they are assigned. CFGTrazoRutas has no paired color field here.
    ''' </summary>
    Public Shared CFGTrazoCaminos As Integer
    Public Shared CFGColorCaminos As Color
    Public Shared CFGTrazoArboles As Integer
    Public Shared CFGColorArboles As Color
    Public Shared CFGTrazoFlujos As Integer
    Public Shared CFGColorFlujos As Color
    Public Shared CFGTrazoFlujosNoSat As Integer
    Public Shared CFGColorFlujosNoSat As Color
    Public Shared CFGTrazoRutas As Integer

    '-----Variables de configuración de los algortimos solver----------

    Public Shared CFGSolver_lpsolve_timeout As Long

    '-----Variables grafo
    Public Shared TotalNodos As Long
    ''' <summary>
    ''' Both totals are 64-bit Long values, so they are wider than Integer counters and indexes.
    ''' </summary>
    Public Shared TotalArcos As Long

    ''' <summary>
    ''' Grafico is Shared, so every Form1 instance and any other class see the same object. It is
    ''' Nothing until it is assigned.
    ''' </summary>
    Public Shared Grafico As Graf

    '-----Variables de la tabla-----------------------
    Public Cabecera1() As String
    ''' <summary>
    ''' Declared without bounds, MatrizCostNodo and Cabecera1 are Nothing until ReDim or an
    ''' assignment gives them a size.
    ''' </summary>
    Public MatrizCostNodo() As Single
    ''' <summary>
    ''' NodosMatriz and NuevoNodosMatriz are Shared, while the cell position and edit fields that
    ''' follow belong to each form instance.
    ''' </summary>
    Public Shared NodosMatriz As Long
    Public Shared NuevoNodosMatriz As Long
    Public CeldaX As Long
    Public CeldaY As Long
    Public TextoAnterior As String
    Public EditandoCelda As Integer

    '----Varables del Grafo
    Dim IniSelX As Single
    Dim IniSelY As Single
    Dim FinSelX As Single
    Dim FinSelY As Single
    Dim XRaton As Single
    Dim YRaton As Single
    ''' <summary>
    ''' By this legend, codes add up: an arc with an overlap would be 2 + 10 = 12, and subtracting
    ''' 10 from any value of 10 or more gives back the base kind.
    ''' </summary>
    Dim ElementoSel As Integer ' 0 = Nada seleccionado 1 = Nodo1 2 = Arco, +10 = Solape
    Dim IdElementoSel As Long
    Dim ModoSelMultiple As Boolean                  'True si rectangulo de selección en Curso
    Public TotalNodosSel As Long
    Public TotalArcosSel As Long

    ''' <summary>
    ''' These selection colors are Shared, so they apply to all forms and start as Color.Empty until
    ''' they are set.
    ''' </summary>
    Public Shared ColNd1S As Color
    Public Shared ColNd2S As Color
    Public Shared ColArcoSel As Color
    Public Shared ColNodoSel As Color

    ''' <summary>
    ''' All mode flags default to False, so a new form starts with no arc, move or undo/redo mode
    ''' active.
    ''' </summary>
    Public ModoArcoRaton As Boolean
    Public ModoMoverSel As Boolean
    Public ModoMoverSelActivo As Boolean
    Public Movido_Undo_Redo As Boolean      'True si se desea evitar que algunos eventos ocurran
    Public DibujoRapido As Boolean      'True si se desea evitar que el onPaint modifique las dimensiones 
    '------Borrar Cuando se oponga el Arco
    Dim XNuevo As Single
    Dim YNuevo As Single

    '------Shared------------------------------------
    Public Const Total_Undos = 6
    ''' <summary>
    ''' IntPtr follows the process bitness: 8 bytes in a 64-bit process and 4 bytes in a 32-bit one.
    ''' It starts as IntPtr.Zero.
    ''' </summary>
    Public Shared lp1_worker As IntPtr     ' lprec* de lp_solve (puntero nativo: 64 bits en x86-64).
    ''' <summary>
    ''' Shared like lp1_worker, so a single value exists for the whole process.
    ''' </summary>
    Public Shared optimo_worker As Long
End Class
