Imports System.Reflection

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

' Arranca Form1 como lo arranca el programa (instancia por defecto de My.Forms, mostrada) y
' contesta a los cuadros modales que el código abre (MsgBox, diálogos) mientras espera.
Module Programa

    ' Textos de los MsgBox contestados, en orden.
    Public Mensajes As New List(Of String)
    ' Respuestas a los MsgBox, en orden; sin respuesta en cola se contesta OK / Sí.
    Public Respuestas As New Queue(Of DialogResult)
    ' Qué hacer con un diálogo que no es MsgBox (p. ej. frmTotalNodos); Nothing lo cierra con OK.
    Public AlDialogo As Action(Of Form)

    ' Un reloj no vuelve a saltar mientras atiende su Tick: el segundo contesta a los cuadros que
    ' se abren desde una respuesta (p. ej. sobrescribir en un diálogo de fichero).
    Private WithEvents Reloj As New Timer With {.Interval = 50}
    Private WithEvents Reloj2 As New Timer With {.Interval = 50}
    Private ReadOnly Atendidos As New List(Of Form)

    Public Function Principal() As Calvavan.Form1
        Mensajes.Clear() : Respuestas.Clear() : AlDialogo = Nothing
        Reloj.Start() : Reloj2.Start()
        Dim f As Calvavan.Form1 = Calvavan.My.MyProject.Forms.Form1
        If Not f.Visible Then f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Sub Cierra()
        ' La ventana de resultados no es hija de Form1: se cierra con ella.
        Calvavan.My.MyProject.Forms.Form1.CajaSolucion.Dispose()
        Calvavan.My.MyProject.Forms.Form1.Dispose()
        Calvavan.My.MyProject.Forms.Form1 = Nothing
        Reloj.Stop() : Reloj2.Stop()
        ' Las fuentes que deja la prueba se liberan aquí, con el hilo principal parado: libgdiplus
        ' corrompe a veces la memoria si el hilo finalizador las borra mientras este dibuja.
        GC.Collect() : GC.WaitForPendingFinalizers()
    End Sub

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick, Reloj2.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Modal OrElse Atendidos.Contains(f) Then Continue For
            Atendidos.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Dim t = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Mensajes.Add(CStr(t.GetValue(f)))
                f.DialogResult = If(Respuestas.Count > 0, Respuestas.Dequeue(), DialogResult.OK)
            ElseIf AlDialogo IsNot Nothing Then
                AlDialogo(f)
            Else
                f.DialogResult = DialogResult.OK
            End If
            Atendidos.Remove(f)
        Next
    End Sub

    ' Contesta el próximo cuadro de fichero (OpenFileDialog/SaveFileDialog de Mono) con la ruta y
    ' el filtro dados, como si el usuario los hubiera escrito y pulsado Abrir/Guardar.
    Public Sub ContestaFichero(ruta As String, Optional filtro As Integer = 0)
        AlDialogo =
            Sub(f As Form)
                Dim dueño = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)
                If TypeOf dueño Is FileDialog Then
                    AlDialogo = Nothing
                    ' Carpeta del fichero, por si la última del diálogo (~/.mono/mwf_config) ya no existe.
                    ' El hilo que lista cada carpeta avisa a la vista con BeginInvoke: se espera a que
                    ' acabe y se atiende su aviso, que falla si el diálogo ya se ha cerrado.
                    Dim vfs = GetType(FileDialog).GetField("vfs", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dueño)
                    Dim espera = Sub()
                                     CType(vfs.GetType().GetField("worker", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(vfs), Threading.Thread)?.Join()
                                     Application.DoEvents()
                                 End Sub
                    espera()
                    Dim v = f.Controls.Cast(Of Control)().First(Function(c) c.GetType().Name = "MWFFileView")
                    v.GetType().GetMethod("ChangeDirectory", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(Object), GetType(String)}, Nothing).Invoke(v, {Nothing, IO.Path.GetDirectoryName(ruta)})
                    espera()
                    If filtro > 0 Then
                        CType(GetType(FileDialog).GetField("fileTypeComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dueño), ComboBox).SelectedIndex = filtro - 1
                        espera()
                    End If
                    CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dueño), ComboBox).Text = ruta
                    GetType(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dueño, {Nothing, EventArgs.Empty})
                Else
                    f.DialogResult = DialogResult.OK
                End If
            End Sub
    End Sub

    ' Llama a un miembro privado de un objeto del programa (un manejador o la rutina que llama).
    Public Function Llama(o As Object, nombre As String, ParamArray args As Object()) As Object
        Return o.GetType().InvokeMember(nombre, BindingFlags.InvokeMethod Or BindingFlags.NonPublic Or
            BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static, Nothing, o, args)
    End Function

    ' Lee un campo privado (un campo WithEvents se guarda como _Nombre).
    Public Function Campo(o As Object, nombre As String) As Object
        Const Todos = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static
        Return If(o.GetType().GetField(nombre, Todos), o.GetType().GetField("_" & nombre, Todos)).GetValue(o)
    End Function

End Module
