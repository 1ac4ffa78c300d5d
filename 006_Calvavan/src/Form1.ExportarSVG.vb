' Exports the current graph to an SVG file and writes a companion HTML page that embeds it.
' DibujaGrafoSVG builds the drawing as separate string layers: background, grid, arcs, texts and
' nodes. Every coordinate is scaled by Grafico.Zoom, and the layers are joined in drawing order
' before being written to the given path. The HTML page, written to that path plus ".htm", has
' checkboxes that show or hide layers by SVG group id. While numbers are formatted, the thread
' culture is switched to the invariant culture. The Finally block restores that culture and
' disposes the measuring Graphics and Font, and failures are reported in a message box instead of
' being raised.
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

#Region "Exportadores a formatos propietarios"

   ''' <summary>
   ''' fichero is the SVG output path, and it is also the prefix for the background image reference
   ''' (fichero &amp; ".png") and for the HTML page (fichero &amp; ".htm").
   ''' </summary>
   Sub DibujaGrafoSVG(ByVal fichero As System.String)
      ' Elaborando un fichero de grafico vectorial Scalable Vector Graphics
      ' http://www.w3.org/TR/SVG11/index.html
      Dim mFont As Font = Nothing
      Dim ObjGrafico As Graphics = Nothing
      ' The culture is captured before any change so the Finally block can restore it even when
      ' the export fails part way.
      Dim culturaPrevia As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
      Try
         Dim DD As Integer
         Dim ix, I As Integer

         Dim ia As Long
         Dim s As String
         Dim L As SizeF
         Dim rx, ry, nx, ny As Single
         Dim radioArco As Single

			Dim idcp, idca, idt, idn, SVGObjeto, SVGImagen, TextoCabecera As String
			TextoCabecera = ""
         SVGObjeto = ""
         SVGImagen = ""
			idt = ""
			idcp = ""
			idca = ""
			idn = ""
			' The version text is built from the executing assembly's file version as
			' major.minor.build.
			Dim vers$ = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart & _
						"." & System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart & _
				"." & System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart

         ' cabecera y fichero de imagen con SVG
			TextoCabecera = ""
			TextoCabecera = "<?xml version=""1.0"" encoding=""UTF-8""?>"
			TextoCabecera += vbCrLf
			TextoCabecera += "<!--     This file was written by Calvavan software.   -->" & vbCrLf
			TextoCabecera += "<!--        http://graphs-tool.example/calvavan       -->" & vbCrLf
			TextoCabecera += "<!-- (cc) 2003..2010 - Carlos Martin Ortega -->" & vbCrLf
			TextoCabecera += "<!-- Fecha: " & Now.ToShortDateString & "  -->" & vbCrLf
			TextoCabecera += "<!-- Version: " & vers & "  -->" & vbCrLf
			' The invariant culture is set only after the date line, so the date keeps the user's
			' format. Every Single concatenated from here on is written with a dot as decimal
			' separator, which SVG number syntax needs.
			System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
			TextoCabecera += vbCrLf
			TextoCabecera += "<!-- Tamaño del objeto -->"
			TextoCabecera += vbCrLf
			' The canvas is the zoomed background plus 2 pixels. For example, TapizX 400 at Zoom
			' 1.5 gives width 602, while the background rect below is 601, leaving room for its
			' 1-pixel grey stroke.
			TextoCabecera += "<svg xmlns=""http://www.w3.org/2000/svg"" xmlns:xlink=""http://www.w3.org/1999/xlink"" xml:space=""preserve"" width=""" & Grafico.TapizX * Grafico.Zoom + 2 & """ height=""" & Grafico.TapizY * Grafico.Zoom + 2 & """>"
         TextoCabecera += vbCrLf
         TextoCabecera += "<!-- Escala general 1:1 en pixeles -->"
         TextoCabecera += vbCrLf
         TextoCabecera += "<g transform=""scale(1)"">"
			TextoCabecera += vbCrLf

         ' tapiz y su imagen asociada, si la hubiera
			SVGImagen = ""
			' Group ids 0 to 3 are the values the HTML checkboxes pass to getElementById. The node
			' group (id 4) has no checkbox.
			SVGImagen += "<g id=""0"">"
			SVGImagen += vbCrLf
			SVGImagen += "<!-- Tapiz -->"
			SVGImagen += vbCrLf
			I = Grafico.ColorTapiz.R : DD = Grafico.ColorTapiz.G : ix = Grafico.ColorTapiz.B
			SVGImagen += "<rect style=""fill:rgb(" & I & "," & DD & "," & ix & ");stroke:rgb(127,127,127)"" width=""" & Grafico.TapizX * Grafico.Zoom + 1 & """ height=""" & Grafico.TapizY * Grafico.Zoom + 1 & """/>"
         SVGImagen += vbCrLf
         If Grafico.MostrarImagenTapiz Then
            ' Only a relative reference to fichero & ".png" is written here, so the image must sit
            ' beside the SVG under that name to appear.
            SVGImagen += "<image xlink:href=""" & fichero & ".png"" width=""" & Grafico.TapizX * Grafico.Zoom + 1 & """ height=""" & Grafico.TapizY * Grafico.Zoom + 1 & """/>"
            SVGImagen += vbCrLf
         End If
			SVGImagen += "</g>"
			SVGImagen += vbCrLf

			' The Graphics and the pixel-unit font exist only to measure label sizes. The font
			' size is multiplied by Zoom so measured heights match the zoomed drawing.
			ObjGrafico = TomaObjetoGraphics(PictureBox1)
         mFont = New Font(Grafico.Fuente.Name, Grafico.Fuente.Size * Grafico.Zoom, Grafico.Fuente.Style, GraphicsUnit.Pixel)

			' rejilla
			idcp += "<g id=""1"">"
			idcp += vbCrLf
			If Grafico.MostrarRejilla Then
				idcp += "<!-- rejilla -->"
				idcp += vbCrLf
				I = Grafico.ColorRejilla.R : DD = Grafico.ColorRejilla.G : ix = Grafico.ColorRejilla.B
         ' Grid lines are spaced Rejilla*Zoom pixels apart, from 0 up to and including the canvas
         ' edge when it falls on a step. For example, TapizX 100, Rejilla 20 and Zoom 1 give x =
         ' 0, 20, 40, 60, 80 and 100.
         For rx = 0 To Grafico.TapizX * Grafico.Zoom Step Grafico.Rejilla * Grafico.Zoom
				idcp += "<line x1=""" & rx & """ y1=""" & 0 & """ x2=""" & rx & """ y2=""" & Grafico.TapizY * Grafico.Zoom & """ style=""stroke-width:" & 1 & ";stroke:rgb(" & I & "," & DD & "," & ix & ")""></line>"
				idcp += vbCrLf
            For ry = 0 To Grafico.TapizY * Grafico.Zoom Step Grafico.Rejilla * Grafico.Zoom
					idcp += "<line x1=""" & 0 & """ y1=""" & ry & """ x2=""" & Grafico.TapizX * Grafico.Zoom & """ y2=""" & ry & """ style=""stroke-width:" & 1 & ";stroke:rgb(" & I & "," & DD & "," & ix & ")""></line>"
					idcp += vbCrLf
				Next
			Next
			End If
			idcp += "</g>"
			idcp += vbCrLf

         ' arcos
			Dim Delta As Single
			' Delta scales the length of both arrowhead barbs relative to the 10*Zoom pixel arrow
			' vector computed below.
			Delta = 1.1
         ' Arc lines and arc labels are gathered in parallel. The text group stays open because
         ' node labels are appended to it after the node loop.
         idca += "<!-- arcos -->" : idca += "<g id=""2"">" : idca += vbCrLf : idca += vbCrLf
			idt += "<!-- textos -->" : idt += "<g id=""3"">" : idt += vbCrLf : idt += vbCrLf
			For ia = 0 To TotalArcos - 1
				I = Arcos(ia).Col.R : DD = Arcos(ia).Col.G : ix = Arcos(ia).Col.B
				' Escaping the label keeps characters such as <, > and & from breaking the XML.
				s = System.Security.SecurityElement.Escape(ComponeEtiquetaArco(ia))
				' A self-loop starts at the node's left edge and runs through two quadratic curves
				' below the node to a point 6 pixels above its centre, where Z closes it.
				If Arcos(ia).Nd1 = Arcos(ia).Nd2 Then
					' arco reflexivo
					radioArco = Nodos(Arcos(ia).Nd1).Radio * Grafico.Zoom : nx = Nodos(Arcos(ia).Nd1).X * Grafico.Zoom : ny = Nodos(Arcos(ia).Nd1).Y * Grafico.Zoom 'coordenadas del nodo
					idca += "<path style=""stroke-width:" & Arcos(ia).Grosor * Grafico.Zoom & ";stroke:rgb(" & I & "," & DD & "," & ix & ");fill:none"""
					idca += " d=""M " & Int(nx - radioArco) & "," & Int(ny) & " "
					idca += " Q " & Int(nx - radioArco * 3.5) & "," & Int(ny + radioArco * 2) & " " & Int(nx) & "," & Int(ny + radioArco * 3) & " "
					idca += " Q " & Int(nx + radioArco * 3.5) & "," & Int(ny + radioArco * 3.8) & " " & Int(nx) & "," & Int(ny - 6) & " "
					idca += "Z""/> "
					idca += vbCrLf
				Else
					' arco normal
					Dim Simetrico As Long = 0
					' Simetrico becomes 1 when ExisteArcoReves reports an arc in the opposite
					' direction.
					If ExisteArcoReves(Arcos(ia).Nd1, Arcos(ia).Nd2) Then Simetrico = 1
					Dim Buscadirecto As Long = -1
					' When the counterpart comes later in Arcos, this arc is marked B=True and the
					' counterpart B=False. An arc whose counterpart came earlier keeps the flag
					' set on that earlier pass. The flag decides where the label sits further
					' down.
					Buscadirecto = BuscaArcoSimetrico(ia)
					If Buscadirecto <> -1 Then
						If Buscadirecto > ia Then
							Arcos(ia).B = True
							Arcos(Buscadirecto).B = False
						End If
					Else
						Arcos(ia).B = False
					End If
					' The line runs centre to centre when there is no reverse arc, or when a
					' counterpart exists and BArco is set. Otherwise both lines of the pair are
					' shifted sideways so they do not overlap.
					If Simetrico = 0 Or ((Buscadirecto <> -1) And Grafico.BArco) Then
						nx = Nodos(Arcos(ia).Nd1).X * Grafico.Zoom : ny = Nodos(Arcos(ia).Nd1).Y * Grafico.Zoom 'coordenadas del nodo origen
						rx = Nodos(Arcos(ia).Nd2).X * Grafico.Zoom : ry = Nodos(Arcos(ia).Nd2).Y * Grafico.Zoom 'coordenadas del nodo destino
               Else
						nx = Nodos(Arcos(ia).Nd1).X * Grafico.Zoom : ny = Nodos(Arcos(ia).Nd1).Y * Grafico.Zoom 'coordenadas del nodo origen
						rx = Nodos(Arcos(ia).Nd2).X * Grafico.Zoom : ry = Nodos(Arcos(ia).Nd2).Y * Grafico.Zoom 'coordenadas del nodo destino
						' cateto is the centre-to-centre distance. It is forced to a tiny value
						' when both nodes coincide so the divisions below stay finite.
						Dim cateto As Single = Math.Sqrt(Math.Pow(rx - nx, 2) + Math.Pow(ry - ny, 2))
						If cateto = 0 Then cateto = 0.0000001
                  ' The offset is half the smaller of the two radii, so the shifted line stays
                  ' inside both nodes.
                  If Nodos(Arcos(ia).Nd1).Radio < (Nodos(Arcos(ia).Nd2).Radio) Then
							radioArco = Nodos(Arcos(ia).Nd1).Radio * 0.5
						Else
							radioArco = Nodos(Arcos(ia).Nd2).Radio * 0.5
						End If
						' The shift is the unit direction rotated 90 degrees, times
						' radioArco*Zoom. For example, (0,0) to (100,0) with an offset of 5 moves
						' the line to y=5. The reverse arc's direction is flipped, so it lands at
						' y=-5.
						Dim deltax As Single = ((rx - nx) / cateto) * radioArco * Grafico.Zoom
						Dim deltay As Single = ((-1) * (ry - ny) / cateto) * radioArco * Grafico.Zoom
						nx = nx + deltay : ny = ny + deltax : rx = rx + deltay : ry = ry + deltax
               End If
               idca += "<line x1=""" & nx & """ y1=""" & ny & """ x2=""" & rx & """ y2=""" & ry & """ style=""stroke-width:" & Arcos(ia).Grosor * Grafico.Zoom & ";stroke:rgb(" & I & "," & DD & "," & ix & ")""></line>"
               idca += vbCrLf
            End If
            ' After the line, each arc gets its label and a two-line arrowhead, both computed from
            ' the nx, ny, rx, ry left by the drawing step.
            If Arcos(ia).Nd1 = Arcos(ia).Nd2 Then
               L = ObjGrafico.MeasureString(s, mFont)
					' The self-loop label is centred under the node, two zoomed radii below its
					' centre.
					idt += "<text x=""" & Int(nx) & """ y=""" & Int(ny + radioArco * 2) & """ style=""font-family:" & Grafico.Fuente.Name.ToString & ";font-size:" & Int(L.Height) & ";fill:rgb(0,0,0);text-anchor:middle;"">" & s & "</text>"
					idt += vbCrLf
					' The self-loop arrow direction is the diagonal (3r,3r). The tip, stored in L,
					' ends up 0.7r right of and below the centre.
					ry = ny + radioArco * 3 : rx = nx + radioArco * 3
					Dim cateto As Single = Math.Sqrt(Math.Pow(rx - nx, 2) + Math.Pow(ry - ny, 2))
					If cateto = 0 Then cateto = 0.0000001
					' The radius is multiplied here and divided out again below, so the arrow
					' vector is always 10*Zoom pixels long, whatever the node size.
					nx = ((-1) * (rx - nx) / cateto) * Nodos(Arcos(ia).Nd2).Radio * Grafico.Zoom
               ny = ((-1) * (ry - ny) / cateto) * Nodos(Arcos(ia).Nd2).Radio * Grafico.Zoom
               L.Width = rx - radioArco * 2.3
					L.Height = ry - radioArco * 2.3
               nx = nx / (Nodos(Arcos(ia).Nd2).Radio) * 10
					ny = ny / (Nodos(Arcos(ia).Nd2).Radio) * 10
					' Each barb ends at the tip minus the arrow vector times Delta, plus or minus
					' half the perpendicular vector times Delta. The sign flip between the two
					' barbs draws the two sides of the arrowhead.
					rx = L.Width - nx * Delta - ny / 2 * Delta
					ry = L.Height - ny * Delta + nx / 2 * Delta
					idca += "<line x1=""" & rx & """ y1=""" & ry & """ x2=""" & L.Width & """ y2=""" & L.Height & """ style=""stroke-width:" & Arcos(ia).Grosor * Grafico.Zoom & ";stroke:rgb(" & I & "," & DD & "," & ix & ")""></line>"
					idca += vbCrLf
					rx = L.Width - nx * Delta + ny / 2 * Delta
					ry = L.Height - ny * Delta - nx / 2 * Delta
					idca += "<line x1=""" & rx & """ y1=""" & ry & """ x2=""" & L.Width & """ y2=""" & L.Height & """ style=""stroke-width:" & Arcos(ia).Grosor * Grafico.Zoom & ";stroke:rgb(" & I & "," & DD & "," & ix & ")""></line>"
					idca += vbCrLf
				Else
					' Labels sit 40% of the way along the line for the B-marked arc of a pair when
					' BArco is set, and at 60% otherwise. This keeps the two labels of a pair
					' apart.
					If Arcos(ia).B And Grafico.BArco Then
						L = ObjGrafico.MeasureString(s, mFont)
						idt += "<text x=""" & Int(nx + 0.4 * (rx - nx)) & """ y=""" & Int(ny + 0.4 * (ry - ny)) & """ style=""font-family:" & Grafico.Fuente.Name.ToString & ";font-size:" & Int(L.Height) & ";fill:rgb(0,0,0);text-anchor:middle;"">" & s & "</text>"
						idt += vbCrLf
					Else
						L = ObjGrafico.MeasureString(s, mFont)
						idt += "<text x=""" & Int(nx + 0.6 * (rx - nx)) & """ y=""" & Int(ny + 0.6 * (ry - ny)) & """ style=""font-family:" & Grafico.Fuente.Name.ToString & ";font-size:" & Int(L.Height) & ";fill:rgb(0,0,0);text-anchor:middle;"">" & s & "</text>"
						idt += vbCrLf
					End If
					' The distance is recomputed from the possibly shifted endpoints, so the
					' arrowhead follows the drawn line.
					Dim cateto As Single = Math.Sqrt(Math.Pow(rx - nx, 2) + Math.Pow(ry - ny, 2))
					If cateto = 0 Then cateto = 0.0000001
               ' The tip is pulled back from the destination centre by its zoomed radius so it
               ' touches the node border. For example, (0,0) to (100,0) with radius 10 at Zoom 1
               ' puts the tip at (90,0). The barbs then end at (79,5.5) and (79,-5.5).
               nx = ((rx - nx) / cateto) * Nodos(Arcos(ia).Nd2).Radio * Grafico.Zoom
					ny = ((ry - ny) / cateto) * Nodos(Arcos(ia).Nd2).Radio * Grafico.Zoom
					L.Width = rx - nx
					L.Height = ry - ny
               nx = nx / (Nodos(Arcos(ia).Nd2).Radio) * 10
					ny = ny / (Nodos(Arcos(ia).Nd2).Radio) * 10
					rx = L.Width - nx * Delta - ny / 2 * Delta
					ry = L.Height - ny * Delta + nx / 2 * Delta
					idca += "<line x1=""" & rx & """ y1=""" & ry & """ x2=""" & L.Width & """ y2=""" & L.Height & """ style=""stroke-width:" & Arcos(ia).Grosor * Grafico.Zoom & ";stroke:rgb(" & I & "," & DD & "," & ix & ")""></line>"
					idca += vbCrLf
					rx = L.Width - nx * Delta + ny / 2 * Delta
					ry = L.Height - ny * Delta - nx / 2 * Delta
					idca += "<line x1=""" & rx & """ y1=""" & ry & """ x2=""" & L.Width & """ y2=""" & L.Height & """ style=""stroke-width:" & Arcos(ia).Grosor * Grafico.Zoom & ";stroke:rgb(" & I & "," & DD & "," & ix & ")""></line>"
					idca += vbCrLf
				End If
			Next
         idca += "</g>"
         idca += vbCrLf

			' nodos
         idn += "<!-- nodos -->" : idn += "<g id=""4"">" : idn += vbCrLf
			' Within this loop, rx holds the node radius in pixels, not an x coordinate.
			For ia = 0 To TotalNodos - 1
				nx = Nodos(ia).X * Grafico.Zoom : ny = Nodos(ia).Y * Grafico.Zoom : rx = Nodos(ia).Radio * Grafico.Zoom
				Dim texto As Integer
				' texto is 1 only when both name and value are shown. It moves the name up and the
				' value down by half a radius.
				If Not Grafico.textoNodo Or Not Grafico.costNodo Then
					texto = 0
				Else
					texto = 1
				End If
				idn += "<!-- nodo " & ia & " -->" : idn += vbCrLf
				' EstiloNodo 0 draws a circle and 1 a square of side 2r. Any other value draws no
				' shape, though separator and texts are still added.
				If Nodos(ia).EstiloNodo = 0 Then
					idn += "<ellipse cx=""" & nx & """ cy=""" & ny & """ rx=""" & rx & """ ry=""" & rx & """ style=""fill:rgb(" & Nodos(ia).Col.R & "," & Nodos(ia).Col.G & "," & Nodos(ia).Col.B & ");stroke:rgb(0,0,0);stroke-width:" & Nodos(ia).Grosor * Grafico.Zoom & ";""/>"
            End If
				If Nodos(ia).EstiloNodo = 1 Then
					idn += "<rect x=""" & nx - rx & """ y=""" & ny - rx & """ width=""" & rx * 2 & """ height=""" & rx * 2 & """ style=""fill:rgb(" & Nodos(ia).Col.R & "," & Nodos(ia).Col.G & "," & Nodos(ia).Col.B & ");stroke:rgb(0,0,0);stroke-width:" & Nodos(ia).Grosor * Grafico.Zoom & ";""/>"
            End If
            idn += vbCrLf
            ' The separator line splits the node between the name above it and the value below it.
            If Grafico.textoNodo And Grafico.costNodo Then
               ' dibujar un guion separador
               idn += "<line x1=""" & nx - rx & """ y1=""" & ny & """ x2=""" & nx + rx & """ y2=""" & ny _
               & """ style=""stroke-width:" & Nodos(ia).Grosor * Grafico.Zoom & ";stroke:rgb(0,0,0)""></line>"
               idn += vbCrLf
				End If
            If Grafico.textoNodo Then
               ' dibujar texto del nodo
               s = System.Security.SecurityElement.Escape(Nodos(ia).Texto)
               L = ObjGrafico.MeasureString(s, mFont)
               ' Adding a quarter of the text height roughly centres the baseline. For example, ny
               ' 100, height 16 and r 20 with both texts shown put the name at 94 and the value at
               ' 114.
               idt += "<text x=""" & Int(nx) & """ y=""" & Int(ny + L.Height * 0.25 - ((rx / 2) * texto)) & """ style=""font-family:" & Grafico.Fuente.Name.ToString & ";font-size:" & Int(L.Height) & ";fill:rgb(0,0,0);text-anchor:middle;"">" & s & "</text>"
               idt += vbCrLf
            End If
            If Grafico.costNodo Then
               ' dibujar valor del nodo
               s = Nodos(ia).Valor.ToString
               L = ObjGrafico.MeasureString(s, mFont)
               idt += "<text x=""" & Int(nx) & """ y=""" & Int(ny + L.Height * 0.25 + ((rx / 2) * texto)) & """ style=""font-family:" & Grafico.Fuente.Name.ToString & ";font-size:" & Int(L.Height) & ";fill:rgb(0,0,0);text-anchor:middle;"">" & s & "</text>"
               idt += vbCrLf
			End If
         Next
         idt += "</g>"
         idt += vbCrLf
         ' Layers are joined as background, grid, arcs, nodes, texts. Nodes therefore cover the
         ' arc ends, and every label is drawn on top.
         idn += "</g>"
         idn += vbCrLf

         ' componer las capas del objeto SVG
         SVGObjeto = TextoCabecera & SVGImagen & idcp & idca & idn & idt & "</g></svg>"

         ' grabar el grafico como imagen
         EscribeFicheroTexto(fichero, SVGObjeto)

         ' grabar un fichero .htm para visualizar el SVG las capas SVG del objeto
			SVGObjeto = "<HTML>" & vbCrLf & "<HEAD>" & vbCrLf & "<TITLE>Grafo en formato SVG - (cc) 2003..2010 - Carlos Martin Ortega</TITLE>"
			' The page script calls getSVGDocument on the element named network, then sets the
			' visibility of the group whose id matches the clicked checkbox.
			SVGObjeto += vbCrLf + "<SCRIPT LANGUAGE=""JavaScript1.2""><!--"
			SVGObjeto += vbCrLf + "/*"
			SVGObjeto += vbCrLf + "* Esta función activa/desactiva las capas de la imagen SVG."
         SVGObjeto += vbCrLf + "* Para ello hay que hacer click en los checkbox del lateral."
         SVGObjeto += vbCrLf + "*"
         SVGObjeto += vbCrLf + "* Input Parameters:"
         SVGObjeto += vbCrLf + "*   checkbox     - Form object (checkbox) that was clicked on."
         SVGObjeto += vbCrLf + "*   element_name - SVG element name that should be made visible/"
         SVGObjeto += vbCrLf + "*                  invisible."
			SVGObjeto += vbCrLf + "*/"
			SVGObjeto += vbCrLf + "function hilite_elem (checkbox, element_name)"
			SVGObjeto += vbCrLf + "{"
			SVGObjeto += vbCrLf + "   var svgobj;"
			SVGObjeto += vbCrLf + "   var svgstyle;"
			SVGObjeto += vbCrLf + "   var svgdoc = document.network.getSVGDocument();"
         SVGObjeto += vbCrLf + "  // For selected element, get the elements style object, then set"
         SVGObjeto += vbCrLf + "  // its visibility according to the state of the checkbox."
			SVGObjeto += vbCrLf + "   svgobj = svgdoc.getElementById(element_name);"
			SVGObjeto += vbCrLf + "   svgstyle = svgobj.getStyle();"
         SVGObjeto += vbCrLf + "        if (!checkbox.checked) "
         SVGObjeto += vbCrLf + "   { // Hide layer."
         SVGObjeto += vbCrLf + "      svgstyle.setProperty('visibility', 'hidden');"
         SVGObjeto += vbCrLf + "   }"
         SVGObjeto += vbCrLf + "        else"
         SVGObjeto += vbCrLf + "   { // SHow layer."
			SVGObjeto += vbCrLf + "     svgstyle.setProperty('visibility', 'visible');"
			SVGObjeto += vbCrLf + "  }"
			SVGObjeto += vbCrLf + "}"
			SVGObjeto += vbCrLf + "// -->"
			SVGObjeto += vbCrLf + "</SCRIPT>"
			SVGObjeto += vbCrLf + " </HEAD>"
			SVGObjeto += vbCrLf + "<BODY>"
			SVGObjeto += vbCrLf + "<center>"
			SVGObjeto += vbCrLf + "<table><tr><td>"
			' The embed size is fixed, independent of the canvas size written into the SVG.
			SVGObjeto += vbCrLf + "<EMBED SRC=""" & fichero & " "" NAME=""network"""
			SVGObjeto += vbCrLf + "  HEIGHT=""555.00"" WIDTH=""887.00"""
			SVGObjeto += vbCrLf + "  TYPE=""image/svg-xml"""
			SVGObjeto += vbCrLf + "  PLUGINSPAGE=""http://www.adobe.com/svg/viewer/install/"">"
			SVGObjeto += vbCrLf + "</td><td>"
			SVGObjeto += vbCrLf + "<FORM NAME=""hilite_form"">"
			SVGObjeto += vbCrLf + " <TABLE BORDER=""0"" CELLPADDING=""0"" CELLSPACING=""2"" WIDTH=""100%"">"
			SVGObjeto += vbCrLf + " <TR>"
			' Each checkbox passes a number that getElementById looks up as a group id. Numbers 0
			' to 3 match the tapiz, grid, arc and text groups.
			SVGObjeto += vbCrLf + "  <TD><INPUT TYPE=""checkbox"" VALUE="""" ONCLICK=""hilite_elem(this,0)"">Tapiz</TD></tr>"
			SVGObjeto += vbCrLf + "  <TD><INPUT TYPE=""checkbox"" VALUE="""" ONCLICK=""hilite_elem(this,1)"">Rejilla</TD></tr>"
			SVGObjeto += vbCrLf + "  <TD><INPUT TYPE=""checkbox"" VALUE="""" ONCLICK=""hilite_elem(this,2)"">Arcos</TD></tr>"
			SVGObjeto += vbCrLf + "  <TD><INPUT TYPE=""checkbox"" VALUE="""" ONCLICK=""hilite_elem(this,3)"">Textos</TD></tr>"
			SVGObjeto += vbCrLf + " </TABLE>"
			SVGObjeto += vbCrLf + "<SCRIPT><!--"
			SVGObjeto += vbCrLf + " // Make sure all checkboxes are checked whenever the page"
			SVGObjeto += vbCrLf + " // is reloaded in the browser."
			' On every load all boxes are re-checked, so the boxes match the layers, which all
			' start visible.
			SVGObjeto += vbCrLf + "   for (var i = 0;  i < document.hilite_form.elements.length;  i++)"
			SVGObjeto += vbCrLf + "     if (document.hilite_form.elements[i].type == 'checkbox')"
			SVGObjeto += vbCrLf + "       document.hilite_form.elements[i].checked = true;"
			SVGObjeto += vbCrLf + " // -->"
			SVGObjeto += vbCrLf + "</SCRIPT>"
			SVGObjeto += vbCrLf + "</FORM>"
			SVGObjeto += vbCrLf + "</td></tr>"
			SVGObjeto += vbCrLf + "</table>"
			SVGObjeto += vbCrLf + " </center>"
			SVGObjeto += vbCrLf + "</BODY>"
         SVGObjeto += vbCrLf + "</HTML>"
			' The HTML is written only after the SVG write returns, so a failure there leaves no
			' page.
			EscribeFicheroTexto(fichero & ".htm", SVGObjeto)
      Catch x As Exception
         ' Only the failure path resets the cursor here.
         Cursor = Cursors.Default
         MsgBox("Ha fallado el proceso de exportación gráfica a .svg" & vbCrLf & x.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
      Finally
         ' The culture is restored and the measuring objects are disposed on both success and
         ' failure. The null checks cover a failure before they were created.
         System.Threading.Thread.CurrentThread.CurrentCulture = culturaPrevia
         If ObjGrafico IsNot Nothing Then ObjGrafico.Dispose()
         If mFont IsNot Nothing Then mFont.Dispose()
      End Try
   End Sub
#End Region
#Region "Importadores de formatos propietarios"

#End Region
End Class
