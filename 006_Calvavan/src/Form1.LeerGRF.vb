' Loads a saved graph from a .grf text file into the form's shared state: the Grafico display
' settings, the Nodos and Arcos arrays and their TotalNodos and TotalArcos counts. Fields are read
' in sequence with the Visual Basic FileOpen/Input functions on file number 1, so the order of
' reads here must match exactly the order in which the file was written. Trailing fields that
' older format versions lack are read inside their own Try blocks and replaced by defaults when
' missing.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Definiciones"

    '#VARIABLES GLOBALES

#End Region

    'CARGA DE DATOS DESDE ARCHIVO
    Private Sub LeeFicheroGRF(ByVal fichero As String)
        Dim LeeFicheroGRFError As Boolean 'error en carga guarda si no se pudo cargar el fichero (version antigua)
        Dim errorMsg As String
        Dim i As Integer
        Dim A, B, C, D As Integer
        Dim KK As Long
        Dim str As String
        Dim fuente As Font
        Try
            FileOpen(1, fichero, OpenMode.Input)
            errorMsg = ""
            ' The first field is discarded and the second holds the version line. If the version
            ' text has fewer than three dot-separated parts, valores(2) throws and the outer Catch
            ' shows the error message, because the old-version flag is still False at that point.
            Input(1, errorMsg)
            Input(1, errorMsg)
            str = errorMsg.Substring(8, errorMsg.Length - 8) 'a partir del caracter 8 esta el numero de version
            str = Trim(str)
            Dim valores() As String = str.Split(".") 'en n numeros de version
            Dim Vers0 As Integer = Val(valores(0))
            Dim Vers1 As Integer = Val(valores(1))
            Dim revis As Integer = Val(valores(2))


            ' Files older than 1.2.7 lack the trailing fields. This flag hides a later read error
            ' and gives every arc the standard arrow style. The parts are compared in order, so
            ' "1.2.6" and "0.3.0" both set it.
            If Vers0 < 1 Or (Vers0 = 1 And (Vers1 < 2 Or (Vers1 = 2 And revis < 7))) Then
                LeeFicheroGRFError = True
            End If

            Input(1, Grafico.Zoom)
            Input(1, Grafico.Rejilla)
            Input(1, Grafico.TapizX)
            Input(1, Grafico.TapizY)
            ' Each colour is stored as four integers in alpha, red, green, blue order. A, D, C and
            ' B receive them in that order and are passed to Color.FromArgb by position; the same
            ' pattern repeats for every colour below.
            Input(1, A)
            Input(1, D)
            Input(1, C)
            Input(1, B)

            Grafico.ColorRejilla = Color.FromArgb(A, D, C, B)

            Input(1, A)
            Input(1, D)
            Input(1, C)
            Input(1, B)

            Grafico.ColorTapiz = Color.FromArgb(A, D, C, B)

            Dim lfuente As String = ""
            Dim tamLetra As Single
            Dim tipoLetra As Integer

            Input(1, lfuente)
            Input(1, tamLetra)
            Input(1, tipoLetra)

            ' tipoLetra is passed as the FontStyle flags, and the size is taken in pixels rather
            ' than points.
            fuente = New Font(lfuente, tamLetra, tipoLetra, GraphicsUnit.Pixel)

            Grafico.Fuente = fuente

            Input(1, Grafico.TrazoNodo)
            Input(1, Grafico.RadioNodo)
            Input(1, A)
            Input(1, D)
            Input(1, C)
            Input(1, B)

            Grafico.ColNodo = Color.FromArgb(A, D, C, B)

            Input(1, Grafico.textoNodo)
            Input(1, Grafico.costNodo)
            Input(1, Grafico.minArco)
            Input(1, Grafico.maxArco)
            Input(1, Grafico.costArco)
            Input(1, Grafico.TrazoArco)
            Input(1, Grafico.BArco)

            Input(1, A)
            Input(1, D)
            Input(1, C)
            Input(1, B)

            Grafico.ColArco = Color.FromArgb(A, D, C, B)

            Input(1, TotalNodos)
            Input(1, TotalArcos)

            ' The arrays are sized from the counts just read. A count of 0 gives ReDim(-1), an
            ' empty array, and the matching loop below then does nothing.
            ReDim Nodos(TotalNodos - 1)
            ReDim Arcos(TotalArcos - 1)

            For KK = 0 To TotalNodos - 1
                Input(1, Nodos(KK).Texto)
                Input(1, Nodos(KK).X)
                Input(1, Nodos(KK).Y)
                Input(1, Nodos(KK).Valor)
                Input(1, Nodos(KK).Radio)
                Input(1, Nodos(KK).Grosor)
                Input(1, A)
                Input(1, D)
                Input(1, C)
                Input(1, B)
                Nodos(KK).Col = Color.FromArgb(A, D, C, B)
            Next

            For KK = 0 To TotalArcos - 1
                Input(1, Arcos(KK).Min)
                Input(1, Arcos(KK).Max)
                Input(1, Arcos(KK).Coste)
                Input(1, Arcos(KK).Nd1)
                Input(1, Arcos(KK).Nd2)
                Input(1, Arcos(KK).B)
                Input(1, Arcos(KK).Texto)
                Input(1, A)
                Input(1, D)
                Input(1, C)
                Input(1, B)

                Arcos(KK).Col = Color.FromArgb(A, D, C, B)

                Input(1, Arcos(KK).Grosor)
            Next
            ' The wallpaper fields are optional. If they cannot be read, the image path is cleared
            ' and the image is hidden.
            Try
                Input(1, Grafico.ImagenTapiz)
                Input(1, Grafico.MostrarImagenTapiz)
            Catch
                Grafico.ImagenTapiz = ""
                Grafico.MostrarImagenTapiz = False
            Finally
            End Try
            Try
                Input(1, Grafico.EstiloFlechaArco)
            Catch
                Grafico.EstiloFlechaArco = TipoEstiloFlechaArco.Estandard
            Finally
            End Try
            ' If any per-arc style cannot be read, every arc takes the graph-wide style,
            ' overwriting any values this loop had already read.
            Try
                For KK = 0 To TotalArcos - 1
                    Input(1, Arcos(KK).EstiloFlechaArco)
                Next
            Catch
                For KK = 0 To TotalArcos - 1
                    Arcos(KK).EstiloFlechaArco = Grafico.EstiloFlechaArco
                Next
            Finally
            End Try
            Grafico.Extension = ".grf"
        Catch ex As Exception
            Cursor = Cursors.Default
            ' For old-version files a read failure is expected, so no message is shown. Every
            ' loaded arc is given the standard arrow style instead.
            If LeeFicheroGRFError = True Then
                For i = 0 To TotalArcos - 1
                    Arcos(i).EstiloFlechaArco = TipoEstiloFlechaArco.Estandard
                Next

            End If
            If LeeFicheroGRFError = False Then
                MsgBox("Ha fallado la operación de abrir fichero .grf" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Calvavan - Excepción")
            End If
            ' The extension is set on both the success path and the failure path.
            Grafico.Extension = ".grf"
        Finally
            ' File number 1 is closed on every path, so a later FileOpen can reuse that number.
            FileClose(1)
        End Try
    End Sub 'CARGA DE DATOS DESDE FICHERO GRF

End Class
