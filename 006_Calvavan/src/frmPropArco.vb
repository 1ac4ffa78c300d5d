''' <summary>
''' Edits one arc from Form1.Arcos in a dialog. On load it copies the selected arc's min, max, cost,
''' color, B flag, stroke width and arrow style into the controls, and only the accept button writes
''' them back. Narc captures Form1.ArcoSel at load, so load and accept act on the same arc even if
''' the selection changes in between. Color picks, text edits and radio choices stay in the controls
''' until accept, so cancelling leaves the arc unchanged.
''' </summary>
Public Class frmPropArco
    Dim Narc As Long

    Private Sub frmPropArco_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Narc = Form1.ArcoSel
        ' Valores
        txtminArco.Text = Form1.Arcos(Narc).Min
        txtmaxArco.Text = Form1.Arcos(Narc).Max
        txtcostArco.Text = Form1.Arcos(Narc).Coste
        ' Descripcion
        lblArco.Text = "   Origen = " & Form1.Nodos(Form1.Arcos(Narc).Nd1).Texto & vbNewLine & vbNewLine & "   Destino = " & Form1.Nodos(Form1.Arcos(Narc).Nd2).Texto

        lblColorArco.BackColor = Form1.Arcos(Narc).Col
        chkBArco.Checked = Form1.Arcos(Narc).B
        udTrazoArco.Value = Form1.Arcos(Narc).Grosor

        ' A style outside 0 to 3 leaves no radio checked, and then none of the accept checks fire,
        ' so the arc keeps its old style.
        Select Case Form1.Arcos(Narc).EstiloFlechaArco
            Case 0 : rbEstiloPF0.Checked = True
            Case 1 : rbEstiloPF1.Checked = True
            Case 2 : rbEstiloPF2.Checked = True
            Case 3 : rbEstiloPF3.Checked = True
        End Select

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Valores
        If txtminArco.Text = "" Then txtminArco.Text = "0"
        ' An empty box is stored as 0 instead of being converted from an empty string; for
        ' example, clearing the cost box sets Coste to 0.
        If txtmaxArco.Text = "" Then txtmaxArco.Text = "0"
        If txtcostArco.Text = "" Then txtcostArco.Text = "0"
        Form1.Arcos(Narc).Min = txtminArco.Text
        Form1.Arcos(Narc).Max = txtmaxArco.Text
        Form1.Arcos(Narc).Coste = txtcostArco.Text
        ' Añadimos nuevo color y si es bidireccional
        Form1.Arcos(Narc).Col = lblColorArco.BackColor
        Form1.Arcos(Narc).B = chkBArco.Checked
        ' Grosor del arco
        Form1.Arcos(Narc).Grosor = udTrazoArco.Value

        ' Estilos de flecha
        If rbEstiloPF0.Checked = True Then Form1.Arcos(Narc).EstiloFlechaArco = 0
        If rbEstiloPF1.Checked = True Then Form1.Arcos(Narc).EstiloFlechaArco = 1
        If rbEstiloPF2.Checked = True Then Form1.Arcos(Narc).EstiloFlechaArco = 2
        If rbEstiloPF3.Checked = True Then Form1.Arcos(Narc).EstiloFlechaArco = 3

        ' Setting DialogResult closes the dialog when it is shown modally, and it tells the caller
        ' to redraw with the new values.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Nothing is written to the arc here, so it keeps the values it had at load.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Visible = False
    End Sub

    Private Sub txtminArco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtminArco.KeyPress
        ' All three numeric boxes share InterceptaTeclas on key press and FiltraTexto on leave.
        InterceptaTeclas(e)
    End Sub

    Private Sub txtcostArco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcostArco.KeyPress
        InterceptaTeclas(e)
    End Sub

    Private Sub txtmaxArco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmaxArco.KeyPress
        InterceptaTeclas(e)
    End Sub

    Private Sub txtminArco_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtminArco.Leave
        FiltraTexto(sender)
    End Sub

    Private Sub txtcostArco_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcostArco.Leave
        FiltraTexto(sender)
    End Sub

    Private Sub txtmaxArco_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmaxArco.Leave
        FiltraTexto(sender)
    End Sub

    Private Sub lblColorArco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblColorArco.Click
        ' The current color is passed as the starting choice, and the pick is only held on the
        ' label until accept.
        lblColorArco.BackColor = DialogoColor(lblColorArco.BackColor)
    End Sub
End Class
