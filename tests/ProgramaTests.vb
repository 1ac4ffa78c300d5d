Imports Xunit

''' <summary>
''' Starts the main window through Programa.Principal, checks that it is visible, that its title has
''' the expected version prefix and that the route colour comes from the configuration, and always
''' closes it in Finally.
''' </summary>
Public Class ProgramaTests

    <Fact>
    Public Sub Arranca_VentanaPrincipalConTituloYConfiguracion()
        Dim f = Programa.Principal()
        Try
            Assert.True(f.Visible)
            Assert.StartsWith("Calvavan - v. 1.2.7", f.Text)
            ' config.ini: [Resultados_Caminos] ColorA=255 ColorR=255 ColorG=0 ColorB=0
            Assert.Equal(Color.FromArgb(255, 255, 0, 0), Calvavan.Form1.CFGColorCaminos)
        Finally
            Programa.Cierra()
        End Try
    End Sub

End Class
