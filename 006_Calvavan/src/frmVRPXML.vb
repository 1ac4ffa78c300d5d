''' <summary>
''' Edits one scenario held in the typed data set dsVRP_XML (tables Escenario, Vehiculos, Deposito
''' and Clientes) through bound boxes, and reads it from or writes it to an XML file. The first
''' status bar item holds the current file path, and every load and save goes through it. An empty
''' path makes Grabar open the save dialog and lets Nuevo and Leer skip their discard prompt. The
''' tabs stay disabled from Load until Nuevo or Leer calls ActivaEdicionXML. The vehicle and client
''' lists follow the same CurrencyManager as the boxes, and the two node combo boxes are filled from
''' Form1.Nodos.
''' </summary>
Public Class frmVRPXML
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Last Id given to a new vehicle. Nuevo resets it to 0 and Leer sets it to the row count read,
    ''' so a file with 3 vehicles gives the next new vehicle Id 4.
    ''' </summary>
    Private IdVehiculos As Int32
    ''' <summary>
    ''' Last Id given to a new client, kept the same way as IdVehiculos.
    ''' </summary>
    Private IdClientes As Int32
    ' The tables that the boxes are bound to.
    Private ReadOnly Tablas As String() = {"Escenario", "Vehiculos", "Deposito", "Clientes"}

    ''' <summary>
    ''' Asks for a path and saves there. Cancelling the dialog changes neither the path nor the
    ''' file.
    ''' </summary>
    Private Sub Dialogo_GuardaVRPXML()
        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = ".vrpxml"
        SaveFileDialog1.Filter = "VRP-XML format (*.vrpxml)|*.vrpxml|Fichero XML (*.xml)|*.xml|Todos los archivos (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.Title = "Guardar Archivo VRP-XML"
        SaveFileDialog1.RestoreDirectory = True
        Dim RutaPrevia As String = Me.StatusBar1.Items(0).Text
        Try
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' The path must be in the status bar before the call, because GuardaVRPXML takes
                ' its target from there.
                Me.StatusBar1.Items(0).Text = SaveFileDialog1.FileName
                Call GuardaVRPXML()
            End If
        Catch ex As Exception
            ' A failed write leaves the previous path as the current file.
            Me.StatusBar1.Items(0).Text = RutaPrevia
            MsgBox("Ha fallado la operación de guardar el fichero." & ControlChars.NewLine & ex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
        End Try
    End Sub

    ''' <summary>
    ''' Throws on any write failure and leaves error reporting to its callers, Dialogo_GuardaVRPXML
    ''' and btnGrabar_Click.
    ''' </summary>
    Private Sub GuardaVRPXML()
        ' All four tables commit their pending edits before writing so nothing typed is lost, and
        ' Grabar and Grabar como write the same.
        Me.BindingContext(Me.dsVRP_XML, "Escenario").EndCurrentEdit()
        Me.BindingContext(Me.dsVRP_XML, "Vehiculos").EndCurrentEdit()
        Me.BindingContext(Me.dsVRP_XML, "Clientes").EndCurrentEdit()
        Me.BindingContext(Me.dsVRP_XML, "Deposito").EndCurrentEdit()
        ' Only the Escenario table is marked unchanged. WriteXml in its default mode writes each
        ' row's current values, so the saved file holds the edits of every table.
        dsVRP_XML.Escenario.AcceptChanges()
        ' Writes the whole data set to the path in the status bar, creating or overwriting the
        ' file.
        dsVRP_XML.WriteXml(StatusBar1.Items(0).Text)
    End Sub

    ''' <summary>
    ''' The order matters. The shared BindingContext must be in place before the bindings are tuned
    ''' and before the lists take their views, or both would refer to the container's managers.
    ''' </summary>
    Private Sub frmVRPXML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono gives the ToolStripContainer a BindingContext of its own when the bindings are added
        ' before it is on the form, so the boxes would edit other rows than the form's AddNew and
        ' EndCurrentEdit; sharing the form's one makes them the same.
        Me.BindingContext = Me.ToolStripContainer1.BindingContext
        ' Mono's EndCurrentEdit does not write the boxes into the row as .NET does, so the values
        ' set by the "<" and Nuevo buttons, or typed just before Grabar, are written as they change.
        ' Mono's Binding drops the designer's formattingEnabled, so an empty box shown for a new
        ' row would throw as a number instead of leaving the field empty.
        For Each Tabla As String In Tablas
            ' These are the Binding objects held by that table's CurrencyManager in the shared
            ' context, which are the ones the boxes on each tab use.
            For Each Enlace As Binding In Me.BindingContext(Me.dsVRP_XML, Tabla).Bindings
                Enlace.DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
                Enlace.FormattingEnabled = True
            Next
        Next
        ' Mono does not follow a "Tabla.Columna" DisplayMember into a DataSet: the lists show the
        ' view of their table that the boxes edit.
        Me.lbVehiculos.DataSource = CType(Me.BindingContext(Me.dsVRP_XML, "Vehiculos"), CurrencyManager).List
        Me.lbVehiculos.DisplayMember = "Descripcion"
        Me.lbClientes.DataSource = CType(Me.BindingContext(Me.dsVRP_XML, "Clientes"), CurrencyManager).List
        Me.lbClientes.DisplayMember = "Descripcion"
        ' Nothing can be edited until a new scenario or a file exists. The combo boxes are filled
        ' now with whatever nodes Form1 already has.
        Call DesactivaTabs()
        Call Enlazar()
    End Sub

    ''' <summary>
    ''' Uses fixed indexes 0 to 3, so the TabControl needs at least four pages.
    ''' </summary>
    Private Sub DesactivaTabs()
        Me.TabControl1.TabPages.Item(0).Enabled = False
        Me.TabControl1.TabPages.Item(1).Enabled = False
        Me.TabControl1.TabPages.Item(2).Enabled = False
        Me.TabControl1.TabPages.Item(3).Enabled = False
    End Sub

    Private Sub ActivaTabs()
        Me.TabControl1.TabPages.Item(0).Enabled = True
        Me.TabControl1.TabPages.Item(1).Enabled = True
        Me.TabControl1.TabPages.Item(2).Enabled = True
        Me.TabControl1.TabPages.Item(3).Enabled = True
    End Sub

    ''' <summary>
    ''' Hides the form as it closes, as Cerrar does.
    ''' </summary>
    Private Sub frmVRPXML_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Called after Nuevo and after every Leer that got a path, including one whose read failed.
    ''' </summary>
    Private Sub ActivaEdicionXML()
        Me.btnGrabar.Enabled = True
        Me.btnGrabarComo.Enabled = True
        Call ActivaTabs()
    End Sub

    Private Sub btnAceptarVehiculos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With Me.BindingContext(Me.dsVRP_XML, "Vehiculos")
            .EndCurrentEdit()
        End With
        Me.dsVRP_XML.Escenario.AcceptChanges()
    End Sub

    Private Sub btnRechazarVehiculos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With Me.BindingContext(Me.dsVRP_XML, "Vehiculos")
            .EndCurrentEdit()
        End With
        Me.dsVRP_XML.Escenario.RejectChanges()
    End Sub

    ''' <summary>
    ''' Shows a 1-based position. At row 0 of 3 it reads "1 / 3". It also refreshes the summary, so
    ''' navigating keeps the totals current.
    ''' </summary>
    Private Sub ActualizaPosicionVehiculo()
        Me.lblPosVehiculo.Text = (Me.BindingContext(Me.dsVRP_XML, "Vehiculos").Position + 1).ToString + " / " + _
                                 Me.BindingContext(Me.dsVRP_XML, "Vehiculos").Count.ToString
        Call ActualizaResumen()
    End Sub

    Private Sub ActualizaPosicionCliente()
        Me.lblPosCliente.Text = (Me.BindingContext(Me.dsVRP_XML, "Clientes").Position + 1).ToString + " / " + _
                                 Me.BindingContext(Me.dsVRP_XML, "Clientes").Count.ToString
        Call ActualizaResumen()
    End Sub

    ''' <summary>
    ''' Totals the fleet capacity and client demand over every row. The count comes from the
    ''' CurrencyManager, and Item(i) takes the typed table's rows in table order.
    ''' </summary>
    Private Sub ActualizaResumen()
        Dim i As Int64
        Dim total As Single
        Me.lblTamFlota.Text = Me.BindingContext(Me.dsVRP_XML, "Vehiculos").Count.ToString
        Me.lblNumClientes.Text = Me.BindingContext(Me.dsVRP_XML, "Clientes").Count.ToString
        total = 0
        If Me.BindingContext(Me.dsVRP_XML, "Vehiculos").Count >= 1 Then
            For i = 0 To (Me.BindingContext(Me.dsVRP_XML, "Vehiculos").Count - 1)
                Try
                    ' A row whose Capacidad is empty or not a number throws and adds 0. For
                    ' capacities 10, empty and 5.5 the label shows 15.5.
                    total += Convert.ToSingle(Me.dsVRP_XML.Vehiculos.Item(i).Capacidad)
                Catch
                    total += 0
                End Try
            Next
        End If
        Me.lblCapFlota.Text = total.ToString
        total = 0
        If Me.BindingContext(Me.dsVRP_XML, "Clientes").Count >= 1 Then
            For i = 0 To (Me.BindingContext(Me.dsVRP_XML, "Clientes").Count - 1)
                Try
                    ' Demand is summed the same way. For demands 4, "x" and 6 the label shows 10.
                    total += Convert.ToSingle(Me.dsVRP_XML.Clientes.Item(i).Demanda)
                Catch
                    total += 0
                End Try
            Next
        End If
        Me.lblDemandaClientes.Text = total.ToString
        ' Mono does not repaint the lists when a row is added or removed.
        Me.lbVehiculos.Refresh() : Me.lbClientes.Refresh()
    End Sub

    ''' <summary>
    ''' Fills both combo boxes with the node labels in Form1.Nodos order, so a combo index equals a
    ''' node index. The CargaNodo buttons use that index as the node Id. Clearing first keeps
    ''' repeated calls from adding duplicates.
    ''' </summary>
    Private Sub Enlazar()
        Dim i As Int64
        cbNodosClientes.Items.Clear()
        cbNodos.Items.Clear()
        If Form1.TotalNodos > 0 Then
            For i = 0 To (Form1.TotalNodos - 1)
                cbNodosClientes.Items.Add(Form1.Nodos(i).Texto)
                cbNodos.Items.Add(Form1.Nodos(i).Texto)
            Next
        End If
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        Dim resp As MsgBoxResult
        ' The prompt depends only on a path being shown, not on whether anything changed.
        If CStr(StatusBar1.Items(0).Text) <> "" Then
            resp = MsgBox(" Si crea un fichero nuevo sin haber guardado los datos existentes, perderá los datos actuales." + ControlChars.CrLf + "¿Desea realmente crear un fichero nuevo?", MsgBoxStyle.OkCancel, "Calvavan")
            If resp = MsgBoxResult.Cancel Then Exit Sub
        End If
        ' Every table is emptied. Escenario and Deposito then get one fresh row each so their tabs
        ' have a row to edit, while Vehiculos and Clientes start with none.
        dsVRP_XML.Clear()
        With Me.BindingContext(Me.dsVRP_XML, "Escenario")
            .EndCurrentEdit()
            .AddNew()
        End With
        With Me.BindingContext(Me.dsVRP_XML, "Deposito")
            .EndCurrentEdit()
            .AddNew()
        End With
        ' An empty path makes the first Grabar ask for a file name.
        StatusBar1.Items(0).Text = ""
        ' Resetting both counters makes the first new vehicle and the first new client get Id 1.
        IdVehiculos = 0
        IdClientes = 0
        Call ActivaEdicionXML()
    End Sub

    Private Sub btnLeer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeer.Click
        Dim resp As MsgBoxResult
        Dim OpenFileDialog1 As OpenFileDialog
        If CStr(StatusBar1.Items(0).Text) <> "" Then
            resp = MsgBox(" Si abre un fichero existente sin haber guardado los datos existentes, perderá los datos actuales." + ControlChars.CrLf + "¿Desea realmente abrir un fichero existente?", MsgBoxStyle.OkCancel, "Calvavan")
            If resp = MsgBoxResult.Cancel Then Exit Sub
        End If
        OpenFileDialog1 = New OpenFileDialog()
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.DefaultExt = ".vrpxml"
        OpenFileDialog1.Filter = "VRP-XML format (*.vrpxml)|*.vrpxml|Fichero XML (*.xml)|*.xml|Todos los archivos (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.Title = "Abrir Archivo VRP-XML"
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            StatusBar1.Items(0).Text = OpenFileDialog1.FileName
            ' Mono's bindings keep the old position through Clear and write the boxes into the
            ' rows being read; they are suspended until the file is read, then refreshed so the
            ' boxes show the first row read.
            For Each Tabla As String In Tablas : Me.BindingContext(Me.dsVRP_XML, Tabla).SuspendBinding() : Next
            Call dsVRP_XML.Clear()
            Try
                ' Reads into the typed schema of dsVRP_XML. Any failure is caught below, after the
                ' data set has already been cleared.
                dsVRP_XML.ReadXml(StatusBar1.Items(0).Text)
            Catch ex As Exception
                ' The data set is already cleared; the unread file does not stay as the current path.
                StatusBar1.Items(0).Text = ""
                MsgBox("Ha fallado la operación de abrir el fichero." & ControlChars.NewLine & ex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
            End Try
            ' Binding is resumed for every table even when the read failed, so the boxes are never
            ' left suspended.
            For Each Tabla As String In Tablas
                Me.BindingContext(Me.dsVRP_XML, Tabla).ResumeBinding()
                CType(Me.BindingContext(Me.dsVRP_XML, Tabla), CurrencyManager).Refresh()
            Next
            ' Marks the Escenario rows just read as unchanged, so a later RejectChanges goes back
            ' to them.
            dsVRP_XML.Escenario.AcceptChanges()
            Call ActivaEdicionXML()
            ' The counters continue from the number of rows read. With 2 clients read, the next
            ' new client gets Id 3.
            IdVehiculos = Me.BindingContext(Me.dsVRP_XML, "Vehiculos").Count
            IdClientes = Me.BindingContext(Me.dsVRP_XML, "Clientes").Count
            ' The position labels and summary are refreshed only when the table has rows. With
            ' none, they keep what they showed before.
            If IdVehiculos > 0 Then
                Call ActualizaPosicionVehiculo()
            End If
            If IdClientes > 0 Then
                Call ActualizaPosicionCliente()
            End If
            ' A file without a depot row, or a failed read, still gets one empty Deposito row so
            ' the depot tab has a row to edit.
            If Me.BindingContext(Me.dsVRP_XML, "Deposito").Count = 0 Then
                Me.BindingContext(Me.dsVRP_XML, "Deposito").EndCurrentEdit()
                Me.BindingContext(Me.dsVRP_XML, "Deposito").AddNew()
            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' With no path yet this behaves as Grabar como. Otherwise it overwrites the current file and
    ''' reports a failure here, because GuardaVRPXML does not catch it.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        If StatusBar1.Items(0).Text = "" Then
            Call Dialogo_GuardaVRPXML()
        Else
            Try
                Call GuardaVRPXML()
            Catch ex As Exception
                MsgBox("Ha fallado la operación de guardar el fichero." & ControlChars.NewLine & ex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
            End Try
        End If
    End Sub

    Private Sub btnGrabarComo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabarComo.Click
        Call Dialogo_GuardaVRPXML()
    End Sub

    Private Sub btnEnlazar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnlazar.Click
        Call Enlazar()
    End Sub

    ''' <summary>
    ''' Only hides the form, so the data set and path stay as they are until it is shown again.
    ''' </summary>
    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Removes the row at the current position after committing its pending edit. IdVehiculos is
    ''' not lowered, so after deleting vehicle 3 of 3 the next new one still gets Id 4.
    ''' </summary>
    Private Sub btnBorrarVehiculo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarVehiculo.Click
        If Me.BindingContext(Me.dsVRP_XML, "Vehiculos").Count > 0 Then
            Me.BindingContext(Me.dsVRP_XML, "Vehiculos").EndCurrentEdit()
            Me.BindingContext(Me.dsVRP_XML, "Vehiculos").RemoveAt(Me.BindingContext(Me.dsVRP_XML, "Vehiculos").Position)
        End If
        Call ActualizaResumen()
    End Sub

    ''' <summary>
    ''' AddNew moves the position to the new row. Setting the bound boxes then writes the Id and the
    ''' default description into that row through the OnPropertyChanged bindings set in Load.
    ''' </summary>
    Private Sub btnNuevoVehiculo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevoVehiculo.Click
        Me.BindingContext(Me.dsVRP_XML, "Vehiculos").EndCurrentEdit()
        Me.BindingContext(Me.dsVRP_XML, "Vehiculos").AddNew()
        IdVehiculos += 1
        Me.txtIdVehiculo.Text = IdVehiculos.ToString
        Me.txtDescripcionVehiculo.Text = "nuevo vehículo"
        Call ActualizaResumen()
    End Sub

    Private Sub btnAceptarDeposito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptarDeposito.Click
        Me.BindingContext(Me.dsVRP_XML, "Deposito").EndCurrentEdit()
    End Sub

    Private Sub btnCargaNodoDeposito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCargaNodoDeposito.Click
        ' Needs nodes loaded and an entry selected. The selected index becomes the depot's node
        ' Id, and the row is committed at once.
        If Form1.TotalNodos > 0 AndAlso Me.cbNodos.SelectedIndex >= 0 Then
            Me.txtIdNodoDeposito.Text = Me.cbNodos.SelectedIndex.ToString
            Me.txtEtiquetaNodoDeposito.Text = Form1.Nodos(Me.cbNodos.SelectedIndex).Texto
            Me.BindingContext(Me.dsVRP_XML, "Deposito").EndCurrentEdit()
        End If
    End Sub

    ''' <summary>
    ''' Fills the client's node boxes the same way but does not end the edit. The values reach the
    ''' row through the OnPropertyChanged bindings and are committed by the next EndCurrentEdit.
    ''' </summary>
    Private Sub btnCargaNodoCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCargaNodoCliente.Click
        If Form1.TotalNodos > 0 AndAlso Me.cbNodosClientes.SelectedIndex >= 0 Then
            Me.txtIdNodoCliente.Text = Me.cbNodosClientes.SelectedIndex.ToString
            Me.txtEtiquetaNodoCliente.Text = Form1.Nodos(Me.cbNodosClientes.SelectedIndex).Texto
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as btnNuevoVehiculo_Click, with IdClientes as the counter.
    ''' </summary>
    Private Sub btnNuevoCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevoCliente.Click
        Me.BindingContext(Me.dsVRP_XML, "Clientes").EndCurrentEdit()
        Me.BindingContext(Me.dsVRP_XML, "Clientes").AddNew()
        IdClientes += 1
        Me.txtIdCliente.Text = IdClientes.ToString
        Me.txtDescripcionCliente.Text = "nuevo cliente"
        Call ActualizaResumen()
    End Sub

    ''' <summary>
    ''' Works the same way as btnBorrarVehiculo_Click. IdClientes is not lowered, so deleted Ids are
    ''' not given out again.
    ''' </summary>
    Private Sub btnBorrarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarCliente.Click
        If Me.BindingContext(Me.dsVRP_XML, "Clientes").Count > 0 Then
            Me.BindingContext(Me.dsVRP_XML, "Clientes").EndCurrentEdit()
            Me.BindingContext(Me.dsVRP_XML, "Clientes").RemoveAt(Me.BindingContext(Me.dsVRP_XML, "Clientes").Position)
        End If
        Call ActualizaResumen()
    End Sub

    ''' <summary>
    ''' Commits the current client before moving to the selected one. If the commit throws, for
    ''' example on a value the column cannot hold, the message is shown, the edit is dropped and the
    ''' move is retried.
    ''' </summary>
    Private Sub lbClientes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbClientes.SelectedIndexChanged
        Try
            Me.BindingContext(Me.dsVRP_XML, "Clientes").EndCurrentEdit()
            Me.BindingContext(Me.dsVRP_XML, "Clientes").Position = Me.lbClientes.SelectedIndex
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.BindingContext(Me.dsVRP_XML, "Clientes").CancelCurrentEdit()
            Me.BindingContext(Me.dsVRP_XML, "Clientes").Position = Me.lbClientes.SelectedIndex
        End Try
        Call ActualizaPosicionCliente()
    End Sub

    ''' <summary>
    ''' Works the same way as the client handler, for the vehicle list.
    ''' </summary>
    Private Sub lbVehiculos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbVehiculos.SelectedIndexChanged
        Try
            Me.BindingContext(Me.dsVRP_XML, "Vehiculos").EndCurrentEdit()
            Me.BindingContext(Me.dsVRP_XML, "Vehiculos").Position = Me.lbVehiculos.SelectedIndex
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.BindingContext(Me.dsVRP_XML, "Vehiculos").CancelCurrentEdit()
            Me.BindingContext(Me.dsVRP_XML, "Vehiculos").Position = Me.lbVehiculos.SelectedIndex
        End Try
        Call ActualizaPosicionVehiculo()
    End Sub

    ''' <summary>
    ''' Five vehicle boxes and the demand box each send their key presses to InterceptaTeclas and,
    ''' on Leave, the box itself to FiltraTexto. The capacity box's KeyPress handler is the last one
    ''' in the class.
    ''' </summary>
    Private Sub txtCFVehiculo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCFVehiculo.KeyPress
        Call InterceptaTeclas(e)
    End Sub

    Private Sub txtCFVehiculo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCFVehiculo.Leave
        Call FiltraTexto(sender)
    End Sub

    Private Sub txtCVVehiculo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCVVehiculo.KeyPress
        Call InterceptaTeclas(e)
    End Sub

    Private Sub txtCVVehiculo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCVVehiculo.Leave
        Call FiltraTexto(sender)
    End Sub

    Private Sub txtCapacidadVehiculo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCapacidadVehiculo.Leave
        Call FiltraTexto(sender)
    End Sub

    Private Sub txtMCVehiculo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMCVehiculo.KeyPress
        Call InterceptaTeclas(e)
    End Sub

    Private Sub txtMCVehiculo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMCVehiculo.Leave
        Call FiltraTexto(sender)
    End Sub

    Private Sub txtMDVehiculo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMDVehiculo.KeyPress
        Call InterceptaTeclas(e)
    End Sub

    Private Sub txtMDVehiculo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMDVehiculo.Leave
        Call FiltraTexto(sender)
    End Sub

    Private Sub txtDemandaCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDemandaCliente.KeyPress
        Call InterceptaTeclas(e)
    End Sub

    Private Sub txtDemandaCliente_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDemandaCliente.Leave
        Call FiltraTexto(sender)
    End Sub

    Private Sub txtCapacidadVehiculo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCapacidadVehiculo.KeyPress
        Call InterceptaTeclas(e)
    End Sub
End Class
