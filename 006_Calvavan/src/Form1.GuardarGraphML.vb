' Turns the in-memory graph into a GraphML document and also holds a few menu handlers and two
' automatic layouts. The shared state is the Grafico settings object, the Nodos and Arcos arrays
' and their counts TotalNodos and TotalArcos. The saver reads that state and builds the whole
' document as one string: a header, key declarations for graph, node and edge attributes, then
' every node and every edge. The string goes to EscribeFicheroTexto in one call. The image menu
' handlers pass PictureBox1 to the export and clipboard routines. The layout routines change only
' the X and Y of each node in Nodos, placing them on a circle or at random inside the canvas size
' stored in Grafico.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '------------ Atributos estáticos del grafo ------------------------

    '------------ Variables estáticas de almacenamineto de nodos y enlaces ------------

    '////////////////////////////////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////   Menú Fichero               /////////////////////////////////////
    '/////////////////////////////   Contiene los procedimientos para realizar las tareas   /////////
    '/////////////////////////////   básicas de manejo de ficheros: Entrada/Salida         //////////
    '////////////////////////////////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////

    ' Escritura de un grafo en ficheros XML
    Private Sub GuardaFicheroGraphML(ByVal fichero As String)
        Dim itemp As Long
        Dim sfich As String
        Dim version As String
        ' The thread's culture is saved before anything else so it can be put back once all the
        ' numbers have been turned into text. The header date written further down still uses this
        ' saved culture, because the switch to the invariant culture happens after it.
        Dim culturaPrevia As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        ' Cuerpo del procedimiento ------------------------------------------------------------------------
        ' Obtención del número de versión -----------------------------------------------------------------
        version = Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart
        ' Each version part comes from a separate GetVersionInfo call on the running assembly's
        ' file. With Option Strict Off the integer parts are turned into text implicitly, giving
        ' "major.minor.build". The revision part is not included.
        version = version & "." & Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart
        version = version & "." & Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart
        ' Preparación del documento XML y almacenamiento ----------------------------------------------
        sfich = ""
        sfich += ""
        ' XML allows nothing before the declaration. The empty appends above add no characters, so
        ' the declaration is still the first thing in the string.
        sfich += "<?xml version=""1.0"" encoding=""UTF-8""?> " + vbCrLf
        sfich += "<!--     This file was written by Calvavan software.    -->" + vbCrLf
        sfich += "<!--     http://calvavan.example/     -->" + vbCrLf
        sfich += "<!-- (cc) 2003..2010 - Pedro Gomez Ortega -->" + vbCrLf
        ' Now.ToShortDateString runs while the user's culture is still active, so the header date
        ' follows the regional short-date pattern, not the invariant one.
        sfich += "<!-- Fecha: " + Now.ToShortDateString + " -->" + vbCrLf
        sfich += "<!-- Version: " + version + "  -->" + vbCrLf
        ' GraphML float values take a dot as decimal separator, whatever the culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
        ' The root element declares the GraphML namespace and the schema location. It stays open
        ' until the closing tag written at the very end of the method.
        sfich += "<graphml xmlns=""http://graphml.graphdrawing.org/xmlns""  " + vbCrLf
        sfich += "            xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" " + vbCrLf
        sfich += "            xsi:schemaLocation=""http://graphml.graphdrawing.org/xmlns " + vbCrLf
        sfich += "                                http://graphml.graphdrawing.org/xmlns/1.0/graphml.xsd"">" + vbCrLf
        sfich += "<!--     Declaración de atributos   -->" + vbCrLf
        ' Hash del grafo
        sfich += "<!--     Atributos del grafo  -->" + vbCrLf
        ' Hash del tapiz por defecto
        sfich += "<!--     Atributos del tapiz por defecto  -->" + vbCrLf
        ' The graph element written later carries no data children. So every canvas and default
        ' setting from Grafico is stored only as the default value of a graph-scoped key, and a
        ' reader can only get these settings back from those defaults.
        sfich += "<key id=""GtIT"" for=""graph"" attr.name=""GImgTapiz"" attr.type=""string"">" + vbCrLf
        sfich += "<default>" & Grafico.ImagenTapiz & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GtMIT"" for=""graph"" attr.name=""GMImgTapiz"" attr.type=""boolean"">" + vbCrLf
        ' Concatenating a Boolean gives the text "True" or "False", the same in every culture.
        sfich += "<default>" & Grafico.MostrarImagenTapiz & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Under the invariant culture a zoom of 1.25 is written as "1.25". In a culture that uses
        ' a decimal comma it would otherwise come out as "1,25".
        sfich += "<key id=""GvZ"" for=""graph"" attr.name=""GZoom"" attr.type=""float"">" + vbCrLf
        sfich += "<default>" & Grafico.Zoom & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GvR"" for=""graph"" attr.name=""GRejilla"" attr.type=""float"">" + vbCrLf
        sfich += "<default>" & Grafico.Rejilla & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GvMR"" for=""graph"" attr.name=""GMostrarRejilla"" attr.type=""boolean"">" + vbCrLf
        sfich += "<default>" & Grafico.MostrarRejilla & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GvI"" for=""graph"" attr.name=""GIman"" attr.type=""boolean"">" + vbCrLf
        sfich += "<default>" & Grafico.Iman & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GtX"" for=""graph"" attr.name=""GTapizX"" attr.type=""float"">" + vbCrLf
        sfich += "<default>" & Grafico.TapizX & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GtY"" for=""graph"" attr.name=""GTapizY"" attr.type=""float"">" + vbCrLf
        sfich += "<default>" & Grafico.TapizY & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Color de la rejilla por defecto
        sfich += "<!--     Atributos del color rejilla por defecto  -->" + vbCrLf
        ' Each colour is split into four int keys, one per channel, in the order A, R, G, B. Each
        ' value is a channel byte from 0 to 255, so an opaque mid grey gives 255, 128, 128, 128. A
        ' reader must combine all four keys to rebuild the colour.
        sfich += "<key id=""GrCA"" for=""graph"" attr.name=""GColorARejilla"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColorRejilla.A & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GrCR"" for=""graph"" attr.name=""GColorRRejilla"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColorRejilla.R & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GrCG"" for=""graph"" attr.name=""GColorGRejilla"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColorRejilla.G & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GrCB"" for=""graph"" attr.name=""GColorBRejilla"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColorRejilla.B & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Color del tapiz por defecto
        sfich += "<!--     Atributos del color tapiz por defecto  -->" + vbCrLf
        sfich += "<key id=""GtCA"" for=""graph"" attr.name=""GColorATapiz"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColorTapiz.A & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GtCR"" for=""graph"" attr.name=""GColorRTapiz"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColorTapiz.R & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GtCG"" for=""graph"" attr.name=""GColorGTapiz"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColorTapiz.G & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GtCB"" for=""graph"" attr.name=""GColorBTapiz"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColorTapiz.B & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Tipo de letra por defecto
        sfich += "<!--     Atributos del tipo de letra por defecto  -->" + vbCrLf
        ' The default font is stored as three separate keys: its name as a string, its size as a
        ' float, and its style.
        sfich += "<key id=""GfN"" for=""graph"" attr.name=""GFontName"" attr.type=""string"">" + vbCrLf
        sfich += "<default>" & Grafico.Fuente.Name & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GfS"" for=""graph"" attr.name=""GFontSize"" attr.type=""float"">" + vbCrLf
        sfich += "<default>" & Grafico.Fuente.Size & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GfSt"" for=""graph"" attr.name=""GFontStyle"" attr.type=""float"">" + vbCrLf
        sfich += "<default>" & Grafico.Fuente.Style & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Texto del nodo por defecto
        sfich += "<!--     Atributos del nodo por defecto  -->" + vbCrLf
        sfich += "<key id=""GnT"" for=""graph"" attr.name=""GTextoNodo"" attr.type=""boolean"">" + vbCrLf
        sfich += "<default>" & Grafico.textoNodo & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Posición X del nodo por defecto
        sfich += "<key id=""GnX"" for=""graph"" attr.name=""GposXNodo"" attr.type=""float"">" + vbCrLf
        ' Unlike most graph defaults, the default node position is fixed at 0 on all three axes
        ' instead of being read from Grafico.
        sfich += "<default>0</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Posición Y del nodo por defecto
        sfich += "<key id=""GnY"" for=""graph"" attr.name=""GposYNodo"" attr.type=""float"">" + vbCrLf
        sfich += "<default>0</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Posición Z del nodo por defecto
        sfich += "<key id=""GnZ"" for=""graph"" attr.name=""GposZNodo"" attr.type=""float"">" + vbCrLf
        sfich += "<default>0</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Valor del nodo por defecto
        sfich += "<key id=""GnV"" for=""graph"" attr.name=""GValorNodo"" attr.type=""boolean"">" + vbCrLf
        sfich += "<default>" & Grafico.costNodo & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Radio del nodo por defecto
        sfich += "<key id=""GnR"" for=""graph"" attr.name=""GRadioNodo"" attr.type=""float"">" + vbCrLf
        sfich += "<default>" & Grafico.RadioNodo & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Grosor (linea del borde) del nodo por defecto
        sfich += "<key id=""GnG"" for=""graph"" attr.name=""GGrosorNodo"" attr.type=""float"">" + vbCrLf
        sfich += "<default>" & Grafico.TrazoNodo & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Color por defecto
        sfich += "<key id=""GnCA"" for=""graph"" attr.name=""GColorANodo"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColNodo.A & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GnCR"" for=""graph"" attr.name=""GColorRNodo"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColNodo.R & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GnCG"" for=""graph"" attr.name=""GColorGNodo"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColNodo.G & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GnCB"" for=""graph"" attr.name=""GColorBNodo"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColNodo.B & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Estilo del nodo por defecto
        sfich += "<key id=""GnEn"" for=""graph"" attr.name=""GEstiloNodo"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.EstiloNodo & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Valor mínimo del arco por defecto
        sfich += "<!--     Atributos del arco por defecto  -->" + vbCrLf
        sfich += "<key id=""GaMin"" for=""graph"" attr.name=""GMinArco"" attr.type=""boolean"">" + vbCrLf
        sfich += "<default>" & Grafico.minArco & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Valor máximo del arco por defecto
        sfich += "<key id=""GaMax"" for=""graph"" attr.name=""GMaxArco"" attr.type=""boolean"">" + vbCrLf
        sfich += "<default>" & Grafico.maxArco & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Valor del coste del arco por defecto
        sfich += "<key id=""GaC"" for=""graph"" attr.name=""GCosteArco"" attr.type=""boolean"">" + vbCrLf
        sfich += "<default>" & Grafico.costArco & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Tipo de arco bidireccional/unidireccional
        sfich += "<key id=""GaB"" for=""graph"" attr.name=""GBArco"" attr.type=""boolean"">" + vbCrLf
        sfich += "<default>" & Grafico.BArco & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Grosor de la linea del arco por defecto
        sfich += "<key id=""GaG"" for=""graph"" attr.name=""GGrosorArco"" attr.type=""float"">" + vbCrLf
        sfich += "<default>" & Grafico.TrazoArco & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Estilo de la punta de flecha del arco por defecto
        sfich += "<key id=""GaEPF"" for=""graph"" attr.name=""GEstiloPFArco"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.EstiloFlechaArco & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Color del arco por defecto
        sfich += "<key id=""GaCA"" for=""graph"" attr.name=""GColorAArco"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColArco.A & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GaCR"" for=""graph"" attr.name=""GColorRArco"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColArco.R & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GaCG"" for=""graph"" attr.name=""GColorGArco"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColArco.G & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""GaCB"" for=""graph"" attr.name=""GColorBArco"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColArco.B & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        '-------------- Atributos principales de los nodos -------------------------------------
        sfich += "<!--     Atributos para los nodos  -->" + vbCrLf
        ' Etiqueta del nodo
        sfich += "<key id=""nT"" for=""node"" attr.name=""TextoNodo"" attr.type=""string"">" + vbCrLf
        ' The default for a node label is a single space, not empty text.
        sfich += "<default> </default>" + vbCrLf
        sfich += "</key>" + vbCrLf
        ' Posición X del nodo
        sfich += "<key id=""nX"" for=""node"" attr.name=""posXNodo"" attr.type=""float"">" + vbCrLf
        sfich += "<default>0</default>" + vbCrLf
        sfich += "</key>" + vbCrLf
        ' Posición Y del nodo
        sfich += "<key id=""nY"" for=""node"" attr.name=""posYNodo"" attr.type=""float"">" + vbCrLf
        sfich += "<default>0</default>" + vbCrLf
        sfich += "</key>" + vbCrLf
        ' Posición Z del nodo
        sfich += "<key id=""nZ"" for=""node"" attr.name=""posZNodo"" attr.type=""float"">" + vbCrLf
        sfich += "<default>0</default>" + vbCrLf
        sfich += "</key>" + vbCrLf
        ' Valor del nodo
        sfich += "<key id=""nV"" for=""node"" attr.name=""ValorNodo"" attr.type=""float"">" + vbCrLf
        sfich += "<default>0</default>" + vbCrLf
        sfich += "</key>" + vbCrLf
        ' Radio del nodo
        sfich += "<key id=""nR"" for=""node"" attr.name=""RadioNodo"" attr.type=""float"">" + vbCrLf
        ' The node-scoped keys take their defaults from the current Grafico settings for radius,
        ' stroke, colour and style. Position and value keys default to a constant 0. Every node
        ' below still writes its own value for each key, so these defaults only matter for node
        ' data that lacks a value.
        sfich += "<default>" & Grafico.RadioNodo & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Grosor (linea del borde) del nodo por defecto
        sfich += "<key id=""nG"" for=""node"" attr.name=""GrosorNodo"" attr.type=""float"">" + vbCrLf
        sfich += "<default>" & Grafico.TrazoNodo & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Color del nodo
        sfich += "<key id=""nCA"" for=""node"" attr.name=""ColorANodo"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColNodo.A & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""nCR"" for=""node"" attr.name=""ColorRNodo"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColNodo.R & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""nCG"" for=""node"" attr.name=""ColorGNodo"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColNodo.G & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""nCB"" for=""node"" attr.name=""ColorBNodo"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColNodo.B & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Estilo del nodo
        sfich += "<key id=""nEn"" for=""node"" attr.name=""EstiloNodo"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.EstiloNodo & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        '-------------- Atributos principales de los arcos ------------------------------------
        sfich += "<!--     Atributos para los arcos  -->" + vbCrLf
        ' Etiqueta del arco
        sfich += "<key id=""aT"" for=""edge"" attr.name=""TextoArco"" attr.type=""string"">" + vbCrLf
        sfich += "<default> </default>" + vbCrLf
        sfich += "</key>" + vbCrLf
        'Valor mínimo del arco
        sfich += "<key id=""aMin"" for=""edge"" attr.name=""MinArco"" attr.type=""float"">" + vbCrLf
        sfich += "<default>0</default>" + vbCrLf
        sfich += "</key>" + vbCrLf
        'Valor máximo del arco
        sfich += "<key id=""aMax"" for=""edge"" attr.name=""MaxArco"" attr.type=""float"">" + vbCrLf
        sfich += "<default>0</default>" + vbCrLf
        sfich += "</key>" + vbCrLf
        'Coste del arco
        sfich += "<key id=""aC"" for=""edge"" attr.name=""CosteArco"" attr.type=""float"">" + vbCrLf
        sfich += "<default>0</default>" + vbCrLf
        sfich += "</key>" + vbCrLf
        ' Borde del arco
        sfich += "<key id=""aB"" for=""edge"" attr.name=""BArco"" attr.type=""boolean"">" + vbCrLf
        ' The edge default for the bidirectional flag copies the graph-wide setting. The edge loop
        ' still writes each arc's own flag.
        sfich += "<default>" & Grafico.BArco & "</default>" + vbCrLf
        sfich += "</key>" + vbCrLf
        ' Grosor del arco
        sfich += "<key id=""aG"" for=""edge"" attr.name=""GrosorArco"" attr.type=""float"">" + vbCrLf
        sfich += "<default>" & Grafico.TrazoArco & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Estilo de la punta de flecha
        sfich += "<key id=""aEPF"" for=""edge"" attr.name=""EstiloPFArco"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.EstiloFlechaArco & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        ' Color del arco
        sfich += "<key id=""aCA"" for=""edge"" attr.name=""ColorAArco"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColArco.A & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""aCR"" for=""edge"" attr.name=""ColorRArco"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColArco.R & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""aCG"" for=""edge"" attr.name=""ColorGArco"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColArco.G & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        sfich += "<key id=""aCB"" for=""edge"" attr.name=""ColorBArco"" attr.type=""int"">" + vbCrLf
        sfich += "<default>" & Grafico.ColArco.B & "</default>" & vbCrLf
        sfich += "</key>" + vbCrLf
        '-------------- Definición del grafo -------------------------------------
        sfich += "<!--     Definición del grafo  -->" + vbCrLf
        ' The graph is declared directed. Each arc's own bidirectional flag is written separately
        ' under the aB key.
        sfich += "<graph id=""Grafo"" edgedefault=""directed"" " + vbCrLf
        ' parse.nodes and parse.edges declare TotalNodos and TotalArcos. These match the number of
        ' node and edge elements written, because each loop runs from 0 to its count minus one.
        ' For example, 5 nodes produce n0 to n4 and parse.nodes="5".
        sfich += "            parse.nodes=""" & TotalNodos & """ parse.edges=""" & TotalArcos & """ " + vbCrLf
        ' Canonical ids mean nodes are named n0, n1, … and edges e0, e1, … in document order,
        ' which the loops produce straight from the array index. "nodesfirst" holds because every
        ' node is written before any edge.
        sfich += "            parse.nodeids=""canonical"" parse.edgeids=""canonical"" " + vbCrLf
        sfich += "            parse.order=""nodesfirst"">" + vbCrLf

        '-------------- Definición de los nodos ----------------------------------
        sfich += "<!--     Definición de los nodos  -->" + vbCrLf
        ' itemp is the index into Nodos and also gives the id "n" + index. With TotalNodos equal
        ' to 0 the loop does not run and the graph gets no nodes. Each node writes one data
        ' element for every node key. Its label goes through SecurityElement.Escape, which turns
        ' <, >, &, " and ' into entities so the text cannot break the markup.
        For itemp = 0 To TotalNodos - 1
            ' Nodo=n<itemp>
            sfich += "    <node id=""n" & itemp.ToString & """>" + vbCrLf
            ' A continuación se escriben los atributos del nodo -----------------------------
            ' Etiqueta
            sfich += "    <data key=""nT"">" & System.Security.SecurityElement.Escape(Nodos(itemp).Texto) & "</data>" + vbCrLf
            ' Posición X
            sfich += "    <data key=""nX"">" & Nodos(itemp).X & "</data>" + vbCrLf
            ' Posición Y
            sfich += "    <data key=""nY"">" & Nodos(itemp).Y & "</data>" + vbCrLf
            ' Posición Z
            sfich += "    <data key=""nZ"">" & Nodos(itemp).Z & "</data>" + vbCrLf
            ' Valor del nodo
            sfich += "    <data key=""nV"">" & Nodos(itemp).Valor & "</data>" + vbCrLf
            ' Radio del nodo
            sfich += "    <data key=""nR"">" & Nodos(itemp).Radio & "</data>" + vbCrLf
            ' Grosor de la linea del borde del nodo
            sfich += "    <data key=""nG"">" & Nodos(itemp).Grosor & "</data>" + vbCrLf
            ' Color
            sfich += "    <data key=""nCA"">" & Nodos(itemp).Col.A & "</data>" + vbCrLf
            ' The node colour is written as four channel values, in the same A, R, G, B order as
            ' the key declarations.
            sfich += "    <data key=""nCR"">" & Nodos(itemp).Col.R & "</data>" + vbCrLf
            sfich += "    <data key=""nCG"">" & Nodos(itemp).Col.G & "</data>" + vbCrLf
            sfich += "    <data key=""nCB"">" & Nodos(itemp).Col.B & "</data>" + vbCrLf
            ' Estilo del nodo
            sfich += "    <data key=""nEn"">" & Nodos(itemp).EstiloNodo & "</data>" + vbCrLf
            ' Cierre del nodo
            sfich += "    </node>"
        Next itemp
        ' Descripción de los arcos ---------------------------------------------------------------------
        sfich += "<!--     Definición de los arcos  -->" + vbCrLf
        ' Each arc becomes edge "e" + index, and its source and target are "n" + Nd1 and "n" +
        ' Nd2. So Nd1 and Nd2 must be indices into Nodos in the range 0 to TotalNodos − 1 for the
        ' references to match node ids written above. For example, Arcos(2) with Nd1 = 0 and Nd2 =
        ' 3 gives <edge id="e2" source="n0" target="n3">. The arc label is escaped the same way as
        ' node labels.
        For itemp = 0 To TotalArcos - 1
            ' Apertura del arco
            sfich += "    <edge id=""e" & itemp.ToString & """ source=""n" & Arcos(itemp).Nd1.ToString & """ target=""n" & Arcos(itemp).Nd2.ToString & """>" + vbCrLf
            ' A continuación se escriben los atributos del arco -----------------------------
            ' Etiqueta
            sfich += "    <data key=""aT"">" & System.Security.SecurityElement.Escape(Arcos(itemp).Texto) & "</data>" + vbCrLf
            ' valor  mínimo
            sfich += "    <data key=""aMin"">" & Arcos(itemp).Min & "</data>" + vbCrLf
            ' valor máximo
            sfich += "    <data key=""aMax"">" & Arcos(itemp).Max & "</data>" + vbCrLf
            ' costo del arco
            sfich += "    <data key=""aC"">" & Arcos(itemp).Coste & "</data>" + vbCrLf
            ' Borde bidireccional
            sfich += "    <data key=""aB"">" & Arcos(itemp).B & "</data>" + vbCrLf
            ' Grosor de la línea del arco
            sfich += "    <data key=""aG"">" & Arcos(itemp).Grosor & "</data>" + vbCrLf
            ' Estilo de la punta de flecha
            sfich += "    <data key=""aEPF"">" & Arcos(itemp).EstiloFlechaArco & "</data>" + vbCrLf
            ' Color
            sfich += "    <data key=""aCA"">" & Arcos(itemp).Col.A & "</data>" + vbCrLf
            ' The arc colour channels follow the same A, R, G, B order as the edge key
            ' declarations.
            sfich += "    <data key=""aCR"">" & Arcos(itemp).Col.R & "</data>" + vbCrLf
            sfich += "    <data key=""aCG"">" & Arcos(itemp).Col.G & "</data>" + vbCrLf
            sfich += "    <data key=""aCB"">" & Arcos(itemp).Col.B & "</data>" + vbCrLf
            ' Cierre del arco
            sfich += "    </edge>"
        Next itemp
        ' Cierre de las etiqueta graph y graphml ------------------------------------------------------------
        sfich += "</graph>" + vbCrLf
        ' Closing the root element ends the document. No line break follows it.
        sfich += "</graphml>"
        ' Guardado del fichero con la información (sfich) ------------------------------------------------
        System.Threading.Thread.CurrentThread.CurrentCulture = culturaPrevia
        ' The culture is put back before writing, so only the value formatting above used the
        ' invariant culture. The whole document reaches EscribeFicheroTexto as a single string.
        EscribeFicheroTexto(fichero, sfich)
    End Sub
    ' Procedimientos de exportación de la imagen del grafo
    Private Sub mnuArchivoExportarImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArchivoExportarImg.Click
        ' Exportación de la imagen del grafo en los formatos que se ofrece
        Me.Cursor = Cursors.WaitCursor
        ' ExportaImagen is called directly on this thread, so the wait cursor stays on screen
        ' until it returns and is then reset.
        ExportaImagen(PictureBox1)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The clipboard copy takes the same PictureBox1 image that the export handler uses.
    ''' </summary>
    Private Sub mnuArchivoCopiarImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArchivoCopiarImg.Click
        ' Copia de la imagen del grafo en el portapapeles
        CopiaImagenPortapapeles(PictureBox1)
    End Sub

    '////////////////////////////////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////   Menú Layout                /////////////////////////////////////
    '/////////////////////////////   Contiene los procedimientos para el auto-layout de los nodos del grafo
    '/////////////////////////////   
    '////////////////////////////////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////

    ' Procedimiento para el ordenamiento de los nodos del grafo en forma de estrella
    Public Sub OrdenaenEstrella()
        Dim itemp As Long
        Dim incremento As Single
        Dim ejeX As Single
        Dim ejeY As Single
        Dim radio As Single

        ' 6.283 is close to 2π, so consecutive nodes are spread one equal angle step apart around
        ' a full turn. With 4 nodes the step is about 1.5708 rad. With no nodes the loop below
        ' never runs, so the step is never used.
        incremento = 6.283 / TotalNodos   'incremento en radianes

        ' The circle is centred on the middle of the canvas.
        ejeX = Grafico.TapizX / 2
        ejeY = Grafico.TapizY / 2
        ' The radius is the smaller half-dimension, so the circle fits on both axes. An 800 × 600
        ' canvas gives centre (400, 300) and radius 300.
        If ejeX < ejeY Then
            radio = ejeX
        Else
            radio = ejeY
        End If
        ' Reescribe las coordenadas de los nodos
        For itemp = 0 To TotalNodos - 1   ' Grafo mostrado
            ' Nodes sit at 90% of the radius to leave a margin. Node i is placed at angle i ×
            ' step. With the 800 × 600 example and 4 nodes, node 0 goes to (670, 300) and node 1
            ' to about (400, 570). Only X and Y change; Z and every other node attribute keep
            ' their values.
            Nodos(itemp).X = ejeX + radio * 0.9 * Math.Cos(incremento * itemp)
            Nodos(itemp).Y = ejeY + radio * 0.9 * Math.Sin(incremento * itemp)
        Next itemp
    End Sub

    ' Procedimiento para el ordenamiento aleatorio de los nodos del grafo
    Public Sub OrdenaAleatorio()
        Dim itemp As Long
        Dim ejeX As Single
        Dim ejeY As Single

        ' Genera los nodos distribuidos aleatoriamente
        ejeX = (Grafico.TapizX * 0.9)
        ' The random area covers 90% of each canvas dimension, measured from the origin.
        ejeY = (Grafico.TapizY * 0.9)
        ' Reescribe las coordenadas de los nodos
        For itemp = 0 To TotalNodos - 1   ' Grafo mostrado
            ' Rnd returns a value from 0 up to but not including 1, so X falls in [0, 0.9 ×
            ' TapizX). For example, a width of 800 and Rnd = 0.5 give X = 360. Nodes can land on
            ' the left and top edges, while a 10% band on the right and bottom stays empty.
            Nodos(itemp).X = ejeX * Rnd()
            ' Y gets its own Rnd call, so X and Y are drawn independently. Z is not touched.
            Nodos(itemp).Y = ejeY * Rnd()
        Next itemp
    End Sub

End Class
