''' <summary>
''' Dialog that reports its outcome only through the ActualizaGrafo event, whose first argument says
''' whether to build, and then hides itself.
''' </summary>
Public Class frmNuevoAleatorio

    Public Event ActualizaGrafo(ByVal valor As Boolean, ByVal n As Long, ByVal a As Long, ByVal r As Boolean)

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Cancel still raises the event with False and zeroed arguments, so handlers must test the
        ' first argument.
        RaiseEvent ActualizaGrafo(False, 0, 0, False)
        Me.Visible = False
    End Sub

    Private Sub btnCrear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrear.Click
        Me.Cursor = Cursors.WaitCursor : btnCrear.Enabled = False : btnCancelar.Enabled = False
        ' RaiseEvent runs handlers synchronously, so the wait cursor and disabled buttons last
        ' through their whole work.
        RaiseEvent ActualizaGrafo(True, CType(udTNodos.Value, Long), CType(udTArcos.Value, Long), chkArcosMismoNodo.Checked)
        Me.Cursor = Cursors.Default : btnCrear.Enabled = True : btnCancelar.Enabled = True
        Me.Visible = False
    End Sub

End Class
