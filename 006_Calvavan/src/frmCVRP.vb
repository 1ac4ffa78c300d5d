''' <summary>
''' Dialog form whose buttons set DialogResult for the caller, and whose vehicle-count option limits
''' which fleet choice can be made.
''' </summary>
Public Class frmCVRP

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Visible = False
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it and returns OK to
        ' the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub rbNumVehiculos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNumVehiculos.CheckedChanged
        ' Either way the selection resets to rbSoloNecesarios; rbTodaFlota can only be chosen
        ' while rbNumVehiculos is unchecked.
        If rbNumVehiculos.Checked = True Then
            rbSoloNecesarios.Checked = True
            rbTodaFlota.Enabled = False
        Else
            rbSoloNecesarios.Checked = True
            rbTodaFlota.Enabled = True
        End If
    End Sub
End Class
