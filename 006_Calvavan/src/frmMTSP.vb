''' <summary>
''' Dialog for editing udNumViajantes and udMaxClientes, closed with a DialogResult. Cancel also
''' hides the form, which leaves the instance and its control values in place for later reads.
''' </summary>
Public Class frmMTSP

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Visible = False
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Both values are clamped to their controls' Minimum and Maximum before OK is set, so a
        ' caller reading them after OK finds them within those bounds.
        If udNumViajantes.Value > udNumViajantes.Maximum Then udNumViajantes.Value = udNumViajantes.Maximum
        If udNumViajantes.Value < udNumViajantes.Minimum Then udNumViajantes.Value = udNumViajantes.Minimum
        If udMaxClientes.Value > udMaxClientes.Maximum Then udMaxClientes.Value = udMaxClientes.Maximum
        If udMaxClientes.Value < udMaxClientes.Minimum Then udMaxClientes.Value = udMaxClientes.Minimum
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
