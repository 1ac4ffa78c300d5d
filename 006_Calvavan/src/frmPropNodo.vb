''' <summary>
''' Dialog for editing the node in Form1.Nodos at index Form1.Nd2S. Load copies that node's label,
''' cost, position, colour, radius, stroke width and style into the controls. Accept writes the
''' edited values back to the same index and returns OK. Cancel returns without touching the node.
''' Nd2S must already point to a valid node when the form loads.
''' </summary>
Public Class frmPropNodo

    Private Sub frmPropNodo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtEtiquetaNodo.Text = Form1.Nodos(Form1.Nd2S).Texto
        txtCosteNodo.Text = Form1.Nodos(Form1.Nd2S).Valor
        lblXYNodo.Text = "   X = " & Format(Form1.Nodos(Form1.Nd2S).X, "####.###") & vbCrLf & vbCrLf & "   Y = " & Format(Form1.Nodos(Form1.Nd2S).Y, "####.###")
        lblColorNodo.BackColor = Form1.Nodos(Form1.Nd2S).Col
        ' A radius above the spinner's maximum is shown as that maximum, so Accept writes the
        ' clamped value back. For example, radius 50 with Maximum 30 becomes 30.
        If Form1.Nodos(Form1.Nd2S).Radio > udRadioNodo.Maximum Then
            udRadioNodo.Value = udRadioNodo.Maximum
        Else
            udRadioNodo.Value = Form1.Nodos(Form1.Nd2S).Radio
        End If
        If Form1.Nodos(Form1.Nd2S).Grosor > udTrazoNodo.Maximum Then
            udTrazoNodo.Value = udTrazoNodo.Maximum
        Else
            udTrazoNodo.Value = Form1.Nodos(Form1.Nd2S).Grosor
        End If
        ' A style other than 0 or 1 leaves both radio buttons as they were designed.
        If Form1.Nodos(Form1.Nd2S).EstiloNodo = 0 Then
            rbEstiloNodoCirculo.Checked = True
        End If
        If Form1.Nodos(Form1.Nd2S).EstiloNodo = 1 Then
            rbEstiloNodoCuadrado.Checked = True
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' An empty cost is saved as 0 so that CSng has a number to convert.
        If txtCosteNodo.Text = "" Then txtCosteNodo.Text = "0"

        Form1.Nodos(Form1.Nd2S).Texto = txtEtiquetaNodo.Text
        Form1.Nodos(Form1.Nd2S).Valor = CSng(txtCosteNodo.Text)
        Form1.Nodos(Form1.Nd2S).Col = lblColorNodo.BackColor
        Form1.Nodos(Form1.Nd2S).Radio = udRadioNodo.Value
        Form1.Nodos(Form1.Nd2S).Grosor = udTrazoNodo.Value
        ' If neither button is checked, EstiloNodo keeps its previous value.
        If rbEstiloNodoCirculo.Checked = True Then Form1.Nodos(Form1.Nd2S).EstiloNodo = 0
        If rbEstiloNodoCuadrado.Checked = True Then Form1.Nodos(Form1.Nd2S).EstiloNodo = 1
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Visible = False
    End Sub

    Private Sub txtCosteNodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCosteNodo.KeyPress
        ' Keystrokes in the cost box go through InterceptaTeclas.
        InterceptaTeclas(e)
    End Sub

    Private Sub txtCosteNodo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCosteNodo.Leave
        FiltraTexto(sender)
    End Sub

    Private Sub lblColorNodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorNodo.Click
        ' The chosen colour is held only in the label until Accept copies it to the node.
        lblColorNodo.BackColor = DialogoColor(lblColorNodo.BackColor)
    End Sub

End Class
