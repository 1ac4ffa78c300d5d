''' <summary>
''' Settings dialog whose values live in config.ini and are mirrored into Form1's CFG fields.
''' </summary>
Public Class frmConfiguracion


    '*****************************************************************************************
    '   Introducción de parámetros de configuración
    '*****************************************************************************************
    Dim mINI As New cIniArray


    '*****************************************************************************************
    '   INICIO
    '*****************************************************************************************

    Private Sub btnAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicar.Click

        ' Saving and then reading back is what pushes the widths and the four single colours into
        ' Form1, because only the reader assigns the Form1 CFG fields; without the reread, Aplicar
        ' would change the file but not the drawing.
        GuardaFicheroINIConfiguracion()
        LeeFicheroINIConfiguracion()

    End Sub


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        ' Only hides the dialog; edited controls keep their values on this instance, and route
        ' colours already sent to Form1 stay there.
        Me.Visible = False

    End Sub

    Private Sub btnColorCamino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Exit Sub

    End Sub


    Private Sub btnRestaurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestaurar.Click

    End Sub

    ''' <summary>
    ''' Loads every section of config.ini into the controls and into the matching Form1 CFG fields.
    ''' It must run after InitializeComponent, since it assigns control values.
    ''' </summary>
    Public Sub LeeFicheroINIConfiguracion()

        Dim mPath As String     'path del archivo INI
        ' The path depends on the current directory at the moment of the call, so reading and
        ' saving use whatever folder is current then.
        mPath = CurDir() & "\" & "config.ini"

        'Leer configuración Resultados en Calvavan - Caminos
        Dim mSeccion As String
        Dim mClave   As String
        Dim mValor   As String
        Dim ColorA As Long, ColorR As Long, ColorG As Long, ColorB As Long '   Valores de la componente Alpha, Roja, Verde y Azul del color
        Dim Indice As Integer

        'Trazo de las líneas de los caminos
        mSeccion = "Resultados_Caminos"
        mClave = "Trazo"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        ' A stored width outside the control's 1..8 range makes the Value assignment throw; a
        ' missing key keeps the current value.
        If mValor <> "" Then udTrazoCamino.Value = Val(mValor)
        ' Form1 takes the control's value rather than the raw text, so a missing key still passes
        ' on the current width (1 from the designer on first load).
        Form1.CFGTrazoCaminos = CInt(udTrazoCamino.Value)       'Actualizar valor en el formulario de Calvavan

        'Componentes Alpha, Red, Green y Blue del color 
        ColorA = 255 : ColorR = 0 : ColorG = 0 : ColorB = 0
        mClave = "ColorA"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorA = Val(mValor)

        mClave = "ColorR"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorR = Val(mValor)

        mClave = "ColorG"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorG = Val(mValor)

        mClave = "ColorB"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorB = Val(mValor)

        ' Components missing from the INI keep the values set above, opaque black, so R=255 G=0
        ' B=0 with no ColorA becomes FromArgb(255,255,0,0). Each component must be within 0..255,
        ' or FromArgb throws.
        lblColorCamino.BackColor = Color.FromArgb(ColorA, ColorR, ColorG, ColorB)

        'Color en el formulario de Calvavan
        Form1.CFGColorCaminos = lblColorCamino.BackColor 
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Trazo de las líneas de los árboles
        mSeccion = "Resultados_Arboles"
        mClave = "Trazo"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then udTrazoArboles.Value = Val(mValor)
        Form1.CFGTrazoArboles = CInt(udTrazoArboles.Value)      'Actualizar valor en el formulario de Calvavan

        'Componentes Alpha, Red, Green y Blue del color 
        ColorA = 255 : ColorR = 0 : ColorG = 0 : ColorB = 0
        mClave = "ColorA"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorA = Val(mValor)

        mClave = "ColorR"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorR = Val(mValor)

        mClave = "ColorG"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorG = Val(mValor)

        mClave = "ColorB"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorB = Val(mValor)

        lblColorArboles.BackColor = Color.FromArgb(ColorA, ColorR, ColorG, ColorB)

        'Color en el formulario de Calvavan
        Form1.CFGColorArboles = lblColorArboles.BackColor

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Trazo de las líneas de los arcos no saturados
        mSeccion = "Resultados_FlujosNoSat"
        mClave = "Trazo"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then udTrazoFlujosNoSat.Value = Val(mValor)
        Form1.CFGTrazoFlujosNoSat = CInt(udTrazoFlujosNoSat.Value)       'Actualizar valor en el formulario de Calvavan

        'Componentes Alpha, Red, Green y Blue del color 
        ColorA = 255 : ColorR = 0 : ColorG = 0 : ColorB = 0
        mClave = "ColorA"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorA = Val(mValor)

        mClave = "ColorR"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorR = Val(mValor)

        mClave = "ColorG"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorG = Val(mValor)

        mClave = "ColorB"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorB = Val(mValor)

        lblColorFlujosNoSat.BackColor = Color.FromArgb(ColorA, ColorR, ColorG, ColorB)

        'Color en el formulario de Calvavan
        Form1.CFGColorFlujosNoSat = lblColorFlujosNoSat.BackColor
       '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Trazo de las líneas de los arcos saturados
        mSeccion = "Resultados_Flujos"
        mClave = "Trazo"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then udTrazoFlujos.Value = Val(mValor)
        Form1.CFGTrazoFlujos = CInt(udTrazoFlujos.Value)       'Actualizar valor en el formulario de Calvavan

        'Componentes Alpha, Red, Green y Blue del color 
        ColorA = 255 : ColorR = 0 : ColorG = 0 : ColorB = 0
        mClave = "ColorA"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorA = Val(mValor)

        mClave = "ColorR"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorR = Val(mValor)

        mClave = "ColorG"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorG = Val(mValor)

        mClave = "ColorB"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then ColorB = Val(mValor)

        lblColorFlujos.BackColor = Color.FromArgb(ColorA, ColorR, ColorG, ColorB)

        'Color en el formulario de Calvavan
        Form1.CFGColorFlujos = lblColorFlujos.BackColor

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Trazo de las líneas de las rutas
        mSeccion = "Resultados_Rutas"
        mClave = "Trazo"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        If mValor <> "" Then udTrazoRutas.Value = Val(mValor)
        Form1.CFGTrazoRutas = CInt(udTrazoRutas.Value)       'Actualizar valor en el formulario de Calvavan

        'Leer los colores que se le asignan a cada ruta (1..25)
        For Indice = 1 To 25
            'Componentes Alpha, Red, Green y Blue del color 
            ColorA = 255 : ColorR = 0 : ColorG = 0 : ColorB = 0
            mClave = "Ruta" & Indice & "ColorA"
            mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
            If mValor <> "" Then ColorA = Val(mValor)

            mClave = "Ruta" & Indice & "ColorR"
            mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
            If mValor <> "" Then ColorR = Val(mValor)

            mClave = "Ruta" & Indice & "ColorG"
            mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
            If mValor <> "" Then ColorG = Val(mValor)

            mClave = "Ruta" & Indice & "ColorB"
            mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
            If mValor <> "" Then ColorB = Val(mValor)

            ' Route colours go only to Form1, not to any label, so this must run before
            ' CreaPaletaColoresRutas, which paints the boxes from Form1.CFGColorRutas; the
            ' constructor keeps that order.
            Form1.CFGColorRutas(Indice) = Color.FromArgb(ColorA, ColorR, ColorG, ColorB)
        Next

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Leer la configuración del Solver lp_solve
        mSeccion = "Solver_lpsolve"
        mClave = "timeout"
        mValor = mINI.IniGet(mPath, mSeccion, mClave, "")
        ' The timeout control allows 0..100000 seconds, and its label gives 0 as no limit.
        If mValor <> "" Then udlpsolve_timeout.Value = Val(mValor)
        Form1.CFGSolver_lpsolve_timeout = CLng(udlpsolve_timeout.Value)       'Actualizar valor en el formulario de Calvavan

    End Sub

    ''' <summary>
    ''' Rewrites every key on each call, taking widths and single colours from the controls and
    ''' route colours from Form1.
    ''' </summary>
    Public Sub GuardaFicheroINIConfiguracion()

        Dim mPath As String     'path del archivo INI
        mPath = CurDir() & "\" & "config.ini"

        'Guardar configuración actualizada en el fichero INI
        Dim mSeccion As String
        Dim mClave As String
        Dim mValor As String
        Dim intColor As Integer

        mSeccion = "Resultados_Caminos"
        mClave = "Trazo"
        mValor = udTrazoCamino.Value.ToString
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorA"
        ' The Byte component is stored as decimal text, for example 255 becomes "255", the form
        ' Val reads back.
        mValor = lblColorCamino.BackColor.A 
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorR"
        mValor = lblColorCamino.BackColor.R
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorG"
        mValor = lblColorCamino.BackColor.G
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorB"
        mValor = lblColorCamino.BackColor.B
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)

        mSeccion = "Resultados_Arboles"
        mClave = "Trazo"
        mValor = udTrazoArboles.Value.ToString
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorA"
        mValor = lblColorArboles.BackColor.A
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorR"
        mValor = lblColorArboles.BackColor.R
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorG"
        mValor = lblColorArboles.BackColor.G
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorB"
        mValor = lblColorArboles.BackColor.B
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)

        mSeccion = "Resultados_FlujosNoSat"
        mClave = "Trazo"
        mValor = udTrazoFlujosNoSat.Value.ToString
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorA"
        mValor = lblColorFlujosNoSat.BackColor.A
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorR"
        mValor = lblColorFlujosNoSat.BackColor.R
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorG"
        mValor = lblColorFlujosNoSat.BackColor.G
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorB"
        mValor = lblColorFlujosNoSat.BackColor.B
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)

        mSeccion = "Resultados_Flujos"
        mClave = "Trazo"
        mValor = udTrazoFlujos.Value.ToString
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorA"
        mValor = lblColorFlujos.BackColor.A
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorR"
        mValor = lblColorFlujos.BackColor.R
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorG"
        mValor = lblColorFlujos.BackColor.G
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        mClave = "ColorB"
        mValor = lblColorFlujos.BackColor.B
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)

        mSeccion = "Resultados_Rutas"
        mClave = "Trazo"
        mValor = udTrazoRutas.Value.ToString
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)

        For intColor = 1 To 25
            mClave = "Ruta" & intColor & "ColorA"
            ' Route colours are saved from Form1, not from the palette labels; the click handler
            ' keeps the two in step.
            mValor = Form1.CFGColorRutas(intColor).A
            mINI.IniWrite(mPath, mSeccion, mClave, mValor)
            mClave = "Ruta" & intColor & "ColorR"
            mValor = Form1.CFGColorRutas(intColor).R
            mINI.IniWrite(mPath, mSeccion, mClave, mValor)
            mClave = "Ruta" & intColor & "ColorG"
            mValor = Form1.CFGColorRutas(intColor).G
            mINI.IniWrite(mPath, mSeccion, mClave, mValor)
            mClave = "Ruta" & intColor & "ColorB"
            mValor = Form1.CFGColorRutas(intColor).B
            mINI.IniWrite(mPath, mSeccion, mClave, mValor)
        Next

        'Guardar la configuración del Solver lp_solve
        mSeccion = "Solver_lpsolve"
        mClave = "timeout"
        mValor = udlpsolve_timeout.Value.ToString
        mINI.IniWrite(mPath, mSeccion, mClave, mValor)

    End Sub

    '*****************************************************************************************
    '   Colorear las rutas
    '*****************************************************************************************
    Private Sub CreaPaletaColoresRutas()
        Dim i As Integer, ii As Integer
        Dim x As Integer
        Dim negro As Label      'Mascara

        'Borrar la paleta de colores, si ya se ha creado
        If gPaleta.Controls.Count > 0 Then
            For i = gPaleta.Controls.Count - 1 To 0 Step -1
                gPaleta.Controls.Remove(gPaleta.Controls.Item(i))
            Next
        End If

        negro = New Label
        ' The designer box serves only as a size template and is never shown.
        lblColorRuta00.Visible = False
        x = 0
        '   Crear los controles
        '   Crear la paleta para pintar las cajas de colores
        ii = 0

        ' Se realizan hasta Num Rutas
        For i = 1 To 25
            negro = New Label
            negro.Height = lblColorRuta00.Height
            negro.Width = lblColorRuta00.Width
            negro.BorderStyle = BorderStyle.Fixed3D
            negro.BackColor = lblColorRuta00.BackColor
            'Aquí coloca el cuadro
            negro.Top = 15 + x * (negro.Height + 5)
            negro.Left = 10 + ii * (negro.Width + 5)
            ' The route index 1..25 kept here is read back by lblCambiaColorRuta to pick the Form1
            ' slot.
            negro.Tag = i      'Guarda el nº de color (referencia al índice de la ruta)
            negro.BackColor = Form1.CFGColorRutas(i)

            gPaleta.Controls.Add(negro)
            AddHandler negro.Click, AddressOf lblCambiaColorRuta

            'Avanza posición de los elementos 
            ii += 1
            ' Wraps to a new row after every fifth box.
            If ii < 5 Then
            Else
                ii = 0
                x += 1
            End If

        Next
    End Sub
    ''' <summary>
    ''' Palette clicks write straight into Form1.CFGColorRutas, so a route colour takes effect
    ''' before Aplicar and is not undone by Cancelar.
    ''' </summary>
    Private Sub lblCambiaColorRuta(ByVal sender As Object, ByVal e As System.EventArgs)
        'Coge la referencia de la etiqueta y llama al selector de color.
        CType(sender, Label).BackColor = DialogoColor(CType(sender, Label).BackColor)
        Form1.CFGColorRutas(CInt(Val(CType(sender, Label).Tag))) = CType(sender, Label).BackColor     'Actualizar color en el formulario principal

    End Sub
    ''' <summary>
    ''' The single-colour labels change only here; Form1 receives these colours after Aplicar saves
    ''' and reads the file back.
    ''' </summary>
    Private Sub lblColorArboles_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorArboles.Click
        lblColorArboles.BackColor = DialogoColor(lblColorArboles.BackColor)
    End Sub

    Private Sub lblColorCamino_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorCamino.Click
        lblColorCamino.BackColor = DialogoColor(lblColorCamino.BackColor)
    End Sub

    Private Sub lblColorFlujosNoSat_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorFlujosNoSat.Click
        lblColorFlujosNoSat.BackColor = DialogoColor(lblColorFlujosNoSat.BackColor)
    End Sub

    Private Sub lblColorFlujos_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorFlujos.Click
        lblColorFlujos.BackColor = DialogoColor(lblColorFlujos.BackColor)
    End Sub
End Class
