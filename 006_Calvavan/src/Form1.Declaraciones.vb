' Holds the form's state: class-level Shared fields give one VRP instance, one solving window and
' node/arc arrays in current, previous and solution sets to all Form1 instances, plus selection
' indices and an undo/redo history. The constructor builds the designer controls, then calls
' Posiciona_BHs.
Option Strict On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports Dijkstra
Imports BellmanFord
Imports Kruskal
Imports Prim
Imports FordFulkerson
Imports FloydWarshall

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    Public Shared VRP As New ClaseVRP
    Public Shared VentanaSolving As New frmSolving
    ''' <summary>
    ''' An upper bound of 25 gives 26 colors, indices 0 to 25.
    ''' </summary>
    Public Shared CFGColorRutas(25) As Color
    Public Shared Nodos(1) As Nodo
    Public Shared Arcos(1) As Arco
    Public Shared NodosPrev(1) As Nodo
    Public Shared ArcosPrev(1) As Arco
    Public Shared NodosSol(1) As Nodo
    Public Shared ArcosSol(1) As Arco
    ''' <summary>
    ''' A value of -1 means no node or arc is selected.
    ''' </summary>
    Public Shared Nd1S As Long = -1
    Public Shared Nd2S As Long = -1
    Public Shared ArcoSel As Long = -1
    Public Shared Grafo_Undo_Redo(1) As Undo_Redo
    Public Shared Actual_Undo As Integer = 0





    Dim CajaExportar As New frmExportarDatos



    Dim EstructuraArbol As New ArrayList

    Dim CajaConfiguracion As New frmConfiguracion


    ''' <summary>
    ''' Bounds of -1 make these matrices empty, with zero rows and columns.
    ''' </summary>
    Dim Matriz(-1, -1) As String
    Dim MatrizMinArco(-1, -1) As Single
    Dim MatrizMaxArco(-1, -1) As Single
    Dim MatrizCostArco(-1, -1) As Single

#End Region

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so the designer controls already exist.
        Posiciona_BHs()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms

End Class
