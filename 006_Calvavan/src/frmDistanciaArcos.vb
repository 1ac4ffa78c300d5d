''' <summary>
''' Assigns costs to the arcs of the graph held by Form1, either in proportion to each arc's pixel
''' length or as one fixed value. The chkEscala checkbox decides which input group is enabled, and
''' the KeyPress handlers filter what can be typed into the numeric text boxes. btnAplicar_Click
''' walks Form1.Arcos, measures each arc with distancia, rounds the cost to udDecimales places and
''' writes it back. If chkNodosSel is checked, it only updates arcs between selected nodes, and
''' afterwards it raises ActualizaGrafo.
''' </summary>
Public Class frmDistanciaArcos
    'EVENTOS
    Public Event ActualizaGrafo(ByVal valor As Boolean)

    'Cancelar
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Hides the form without disposing it, so its entered values remain when it is shown
        ' again.
        Me.Visible = False
    End Sub

    'Relación a coste fijo
    Private Sub chkEscala_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEscala.CheckedChanged
        ' Exactly one of the two input groups is enabled at any time.
        If chkEscala.Checked = True Then
            groupEscala.Enabled = True
            groupCosteFijo.Enabled = False
        Else
            groupEscala.Enabled = False
            groupCosteFijo.Enabled = True
        End If
    End Sub

    'Coste por cada X px. Número con coma decimal
    Private Sub txtCosteEscala_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCosteEscala.KeyPress
        If CStr(e.KeyChar) = "." Then
            ' The period is suppressed here; the later check accepts it but does nothing, so
            ' Handled stays True.
            e.Handled = True
        End If
        If CStr(e.KeyChar) = "-" Or (CStr(e.KeyChar) >= "0" And CStr(e.KeyChar) <= "9") Or CStr(e.KeyChar) = "," Or e.KeyChar = CChar(".") Or e.KeyChar = ChrW(Keys.Back) Then
            'acepta
        Else
            e.Handled = True
        End If
    End Sub

    'Coste fijo. Número con coma decimal
    Private Sub txtCosteFijo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCosteFijo.KeyPress
        If CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        If CStr(e.KeyChar) = "-" Or (CStr(e.KeyChar) >= "0" And CStr(e.KeyChar) <= "9") Or CStr(e.KeyChar) = "," Or e.KeyChar = CChar(".") Or e.KeyChar = ChrW(Keys.Back) Then
            'acepta
        Else
            'no acepta
            e.Handled = True
        End If
    End Sub

    'Pixeles. Sólo números positivos con coma decimal
    Private Sub txtPXEscala_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPXEscala.KeyPress
        If CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        ' Unlike the cost boxes, the minus sign is excluded, so the pixel count cannot be typed as
        ' negative.
        If (CStr(e.KeyChar) >= "0" And CStr(e.KeyChar) <= "9") Or CStr(e.KeyChar) = "," Or e.KeyChar = CChar(".") Or e.KeyChar = ChrW(Keys.Back) Then
            'acepta
        Else
            'no acepta
            e.Handled = True
        End If
    End Sub

    'Aplicar
    Private Sub btnAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicar.Click
        'Rellena en cada arco el coste según la distancia (Pitágoras)

        If Form1.TotalArcos < 1 Then Exit Sub
        ' A zero pixel count would make the scale division below fail, so nothing is applied.
        If chkEscala.Checked = True AndAlso Val(txtPXEscala.Text.Replace(",", ".")) = 0 Then Exit Sub

        btnAplicar.Enabled = False
        btnCancelar.Enabled = False
        Dim dist As Double
        Dim costearco As Decimal
        Me.Cursor = Cursors.WaitCursor

        For i As Long = 0 To Form1.TotalArcos - 1
            dist = distancia(Form1.Arcos(i).Nd1, Form1.Arcos(i).Nd2)
            If chkEscala.Checked = True Then
                ' Val only reads a period as the decimal mark, hence the comma replacement; e.g.
                ' 100 px, cost "3" per "50" px gives 100*3/50 = 6.
                costearco = CDec(dist * Val(txtCosteEscala.Text.Replace(",", ".")) / Val(txtPXEscala.Text.Replace(",", ".")))
            Else
                costearco = CDec(Val(txtCosteFijo.Text.Replace(",", ".")))
            End If

            If chkNodosSel.Checked = True Then
                ' An arc is updated only when both of its end nodes are selected.
                If Form1.Nodos(Form1.Arcos(i).Nd1).Sel And Form1.Nodos(Form1.Arcos(i).Nd2).Sel Then
                    ' Banker's rounding: 2.345 at 2 decimals gives 2.34.
                    Form1.Arcos(i).Coste = CSng(Decimal.Round(costearco, CInt(udDecimales.Value), MidpointRounding.ToEven))
                End If
            Else
                Form1.Arcos(i).Coste = CSng(Decimal.Round(costearco, CInt(udDecimales.Value), MidpointRounding.ToEven))
            End If
        Next
        RaiseEvent ActualizaGrafo(True)
        btnAplicar.Enabled = True
        btnCancelar.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    'Devuelve distancia en pix entre dos nodos
    Public Function distancia(ByVal nd1 As Long, ByVal nd2 As Long) As Double
        Dim distopt As Double
        Dim x1, y1, x2, y2 As Single
        x1 = Form1.Nodos(nd1).X
        y1 = Form1.Nodos(nd1).Y
        x2 = Form1.Nodos(nd2).X
        y2 = Form1.Nodos(nd2).Y
        ' Euclidean distance; nodes at (0,0) and (3,4) give 5.
        distopt = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)
        Return distopt
    End Function
End Class
