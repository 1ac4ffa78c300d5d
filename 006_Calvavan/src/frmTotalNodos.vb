''' <summary>
''' Pide el total de nodos de la tabla; parte de Form1.NuevoNodosMatriz y lo devuelve con OK.
''' </summary>
Public Class frmTotalNodos

    Private Sub frmTotalNodos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        udTNodos.Value = Form1.NuevoNodosMatriz
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Form1.NuevoNodosMatriz = CType(udTNodos.Value, Long)
    End Sub

End Class
