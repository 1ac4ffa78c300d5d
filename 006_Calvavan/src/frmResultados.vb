' Shows the text results of a run of the algorithm and lets the user save, print, preview, copy,
' enlarge the font of, or swap that text for the LP and MPS model files. It also redraws the graph
' held in Form1. Clicking a route in the list or the solution button overwrites Form1.Nodos and
' Form1.Arcos from the Prev or Sol arrays, then raises ActualizaGrafo so the listener redraws.
' Printing is driven by ThePrintDocument, whose PrintPage handler keeps a static character offset
' between page calls.
Imports System.IO

Public Class frmResultados

    Public Event ActualizaGrafo(ByVal valor As Boolean)

    Private myReader As System.IO.StringReader

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()


    End Sub

    ' Called when we begin to print. 
    Private Sub ThePrintDocument_PrintPage(ByVal sender As Object, _
                ByVal ev As System.Drawing.Printing.PrintPageEventArgs) _
                Handles ThePrintDocument.PrintPage
        ' Prepare to Print.
        Dim xcoord As Single = ev.MarginBounds.Left
        Dim ycoord As Single = ev.MarginBounds.Top
        Dim chrfmt As Int64
        Dim pcount As Int64
        Dim laypage As RectangleF
        ' Figure out the area in which we will 
        ' draw the PageSettings.
        Dim pagesSet As System.Drawing.Printing.PageSettings
        Dim Sweep As Int32
        Dim ThePrintFont As Font
        Dim theBrush As SolidBrush
        Static Start As Int64

        ThePrintFont = txtResultados.Font
        theBrush = New SolidBrush(Color.Black)

        'obtiene la superficie imprimible de página
        pagesSet = ThePrintDocument.DefaultPageSettings
        ' Printable size is paper size minus margins, in hundredths of an inch; a paper 1100 high
        ' with 100 top and bottom margins leaves 900.
        Dim pheight As Int32 = pagesSet.PaperSize.Height - pagesSet.Margins.Top - pagesSet.Margins.Bottom
        Dim pwidth As Int32 = pagesSet.PaperSize.Width - pagesSet.Margins.Left - pagesSet.Margins.Right
        Dim lmar As Int32 = pagesSet.Margins.Left
        Dim tmar As Int32 = pagesSet.Margins.Top

        pagesSet = Nothing
        'si la orientación del papel es horizontal, intercambiar ancho y alto
        If ThePrintDocument.DefaultPageSettings.Landscape Then
            Sweep = pheight
            pheight = pwidth
            pwidth = Sweep
        End If

        laypage = New RectangleF(lmar, tmar, pwidth, pheight)

        ' Make a Stringformat class to handle 
        ' Formatting.
        Dim strfmt As New StringFormat( _
                StringFormatFlags.LineLimit)

        ' Start printing wherever Mid left off.

        ev.Graphics.MeasureString( _
                Mid(txtResultados.Text, Start + 1), _
                ThePrintFont, _
                New SizeF(pwidth, pheight), _
                strfmt, _
                pcount, _
                chrfmt)

        ' Print the page.
        ev.Graphics.DrawString( _
                Mid(txtResultados.Text, Start + 1), _
                ThePrintFont, _
                Brushes.Black, _
                laypage, _
                strfmt)

        theBrush.Dispose()

        ' Update Start on how much we've already drawn.
        Start = Start + pcount

        ' Specify if we are printing more pages.
        If Start < txtResultados.Text.Length Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
            Start = 0
        End If


    End Sub

    Private Sub ckbRutas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbRutas.SelectedIndexChanged
        ' Rebuilds the route highlighting from scratch on every change of selection.
        Dim i, j, k, m, n As Int64
        Dim nd1, nd2 As Int32
        Dim rutacheckked() As Boolean
        'vuelca la matriz NodosPrev en el array Nodos y PrevArcos en Arcos
        For i = 0 To Form1.TotalNodos - 1
            Form1.Nodos(i) = Form1.NodosPrev(i)
        Next
        For i = 0 To Form1.TotalArcos - 1
            Form1.Arcos(i) = Form1.ArcosPrev(i)
        Next
        ' Entries for unchecked routes keep the default False, so only checked indices take part.
        ReDim rutacheckked(Form1.VRP.TotalRutas - 1)
        For Each j In ckbRutas.CheckedIndices
            rutacheckked(j) = True
        Next

        For i = 0 To Form1.VRP.TotalRutas - 1
            For j = 0 To Form1.VRP.TotalCaminos - 1
                ' A path belongs to route i when MatrizCaminosRutas(j, i) is set, and an arc
                ' belongs to path j when MatrizArcosCaminos(k, j) is set. Each arc of a checked
                ' route gets that route's colour and is drawn one unit thicker. An arc shared by
                ' two checked routes keeps the colour of the higher route index, since it is
                ' painted last.
                If Form1.VRP.MatrizCaminosRutas(j, i) And rutacheckked(i) Then 'el checkbox está marcado
                    For k = 0 To Form1.TotalArcos - 1
                        If Form1.VRP.MatrizArcosCaminos(k, j) Then
                            Form1.Arcos(k).Col = Form1.VRP.Rutas(i).Color
                            Form1.Arcos(k).Grosor = Form1.Grafico.TrazoArco + 1
                            nd1 = Form1.Arcos(k).Nd1
                            ' End nodes in the solution are shaded, and those that must also be
                            ' visited get YellowGreen instead.
                            If Form1.VRP.Nodos(nd1).Solucion Then
                                Form1.Nodos(nd1).Col = Color.LightGoldenrodYellow
                                If Form1.VRP.Nodos(nd1).Visitar Then
                                    Form1.Nodos(nd1).Col = Color.YellowGreen
                                End If
                            End If
                            nd2 = Form1.Arcos(k).Nd2
                            If Form1.VRP.Nodos(nd2).Solucion Then
                                Form1.Nodos(nd2).Col = Color.LightGoldenrodYellow
                                If Form1.VRP.Nodos(nd2).Visitar Then
                                    Form1.Nodos(nd2).Col = Color.YellowGreen
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        Next
        RaiseEvent ActualizaGrafo(True)
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        ' Clears both the shown text and Form1's stored copy, then hides the form instead of
        ' closing it, so the same instance can be shown again.
        txtResultados.Text = ""
        Form1.txtResultadosAlgoritmo = Nothing
        Me.Visible = False
    End Sub

    Private Sub btnGrabarResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabarResult.Click
        ' Graba resultados al fichero de texto
        Dim myDialog As System.Windows.Forms.SaveFileDialog
        myDialog = New System.Windows.Forms.SaveFileDialog
        ' Asigna propiedades a FileDialog
        myDialog.AddExtension = True
        myDialog.DefaultExt = ".txt"
        myDialog.Filter = "Fichero de texto (*.txt)|*.txt|Todos los archivos (*.*)|*.*"
        ' Defino el filtro para que pueda escoger cualquier tipo de archivo
        myDialog.FilterIndex = 1
        ' Fuerzo a visualizar todos los archivos
        myDialog.Title = "Guardar resultados del análisis"
        ' Introduzco un titulo en la ventana del dialogo
        myDialog.RestoreDirectory = True
        ' Cancelling the dialog writes nothing; any exception raised while writing is reported in
        ' a message box instead of propagating.
        Try
            If myDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                EscribeFicheroTexto(myDialog.FileName, txtResultados.Text)
            End If
        Catch Exc As Exception
            MsgBox("No se han podido grabar los resultados." + vbCrLf + Exc.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
        End Try
    End Sub

    Private Sub btnPrintSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSetup.Click
        ' Selecciona impresora
        With printDialog1
            ' The printer settings are copied back to the document only on OK, so cancelling
            ' leaves the previous printer.
            .PrinterSettings = ThePrintDocument.PrinterSettings
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ThePrintDocument.PrinterSettings = .PrinterSettings
            End If
        End With
    End Sub

    Private Sub btnConfigPag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigPag.Click
        ' Configura página
        With PageSetupDialog1
            ' PrintPage reads DefaultPageSettings, so the margins and orientation chosen here
            ' decide the page layout.
            .PageSettings = ThePrintDocument.DefaultPageSettings
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ThePrintDocument.DefaultPageSettings = .PageSettings
            End If
        End With
    End Sub

    ''' <summary>
    ''' The preview runs the PrintPage loop through ThePrintDocument; printing from inside the
    ''' preview runs it again from offset 0.
    ''' </summary>
    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        ' Previsualiza e imprime
        Try
            ' Inicializa StringReader con el contenido de la memoria
            Dim MyString As String = txtResultados.Text
            myReader = New StringReader(MyString)
            ' Create PrintPreviewDialog object
            Dim MyPrintPreviewDialog As New PrintPreviewDialog
            ' Asign PrintDocument object to PrintPreviewDialog
            MyPrintPreviewDialog.Document = ThePrintDocument
            MyPrintPreviewDialog.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
            ' Show preview dialog
            MyPrintPreviewDialog.ShowDialog()
        Catch Exc As Exception
            MsgBox("Ha fallado la operación de impresión." + vbCrLf + Exc.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
        End Try
    End Sub

    Private Sub btnFontResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFontResult.Click
        Dim fntActual, fntNueva As String
        Dim sizeActual As Single
        Dim StyleActual As Int32
        Dim myString As Font

        fntActual = txtResultados.Font.Name
        sizeActual = txtResultados.Font.Size
        StyleActual = txtResultados.Font.Style
        ' Cycles the size upward by 2 until it reaches 24, then wraps to 6; 22 becomes 24, then 24
        ' becomes 6. The new font is built in pixels using the old size number. Since PrintPage
        ' uses this font, printed pages change with it.
        If sizeActual < 24 Then
            sizeActual = sizeActual + 2
        Else
            sizeActual = 6
        End If
        myString = New Font(fntActual, sizeActual, CType(StyleActual, FontStyle), GraphicsUnit.Pixel)
        txtResultados.Font = myString
    End Sub

    Private Sub btnCopiarResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopiarResult.Click
        ' Copia resultados al portapapeles
        txtResultados.DeselectAll()
        txtResultados.SelectAll()
        txtResultados.Copy()
    End Sub

    Private Sub btnVerResultados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerResultados.Click
        btnVerResultados.Checked = True
        ' The LP and MPS view buttons only take part when the run used the MILP algorithm, so they
        ' are unchecked only in that case. The text is reloaded from Form1's stored results.
        If Form1.AlgoritmoMILP Then
            btnVerLP.Checked = False
            btnVerMPS.Checked = False
        End If
        txtResultados.Text = Form1.txtResultadosAlgoritmo
    End Sub

    Private Sub btnSolucionGrafo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSolucionGrafo.Click
        Dim i, j, k, m, n As Int64
        ' Checked shows the solution copies of nodes and arcs; unchecked restores the original
        ' graph.
        If btnSolucionGrafo.Checked Then ' muestra solución
            For i = 0 To Form1.TotalNodos - 1
                Form1.Nodos(i) = Form1.NodosSol(i)
            Next
            For i = 0 To Form1.TotalArcos - 1
                Form1.Arcos(i) = Form1.ArcosSol(i)
            Next
        Else
            ' visualiza grafo original
            For i = 0 To Form1.TotalNodos - 1
                Form1.Nodos(i) = Form1.NodosPrev(i)
            Next
            For i = 0 To Form1.TotalArcos - 1
                Form1.Arcos(i) = Form1.ArcosPrev(i)
            Next
        End If
        RaiseEvent ActualizaGrafo(True)
    End Sub

    ''' <summary>
    ''' These three buttons behave as a group, with only one checked. The model is read from a fixed
    ''' file name in the current working directory at the time of the click.
    ''' </summary>
    Private Sub btnVerLP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerLP.Click
        btnVerResultados.Checked = False
        btnVerLP.Checked = True
        btnVerMPS.Checked = False
        LeeFicheroTexto(CurDir() & "\CalvavanLP~.lp", txtResultados.Text)
    End Sub

    Private Sub btnVerMPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerMPS.Click
        btnVerResultados.Checked = False
        btnVerLP.Checked = False
        btnVerMPS.Checked = True
        LeeFicheroTexto(CurDir() & "\CalvavanLP~.mps", txtResultados.Text)
    End Sub

    Private Sub btnVerRutas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerRutas.Click
        ' The button's checked state follows the visibility of the route list.
        If ckbRutas.Visible Then
            ckbRutas.Visible = False
            btnVerRutas.Checked = False
        Else
            ckbRutas.Visible = True
            btnVerRutas.Checked = True
        End If
    End Sub

    Private Sub btnTransparente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTransparente.Click
        ' Toggles between fully opaque and three-quarters opacity, so the graph behind the form
        ' can be seen.
        If Me.Opacity = 1 Then
            Me.Opacity = 3 / 4
        Else
            Me.Opacity = 1
        End If
    End Sub

End Class
