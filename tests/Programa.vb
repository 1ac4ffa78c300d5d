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

    Private WithEvents Reloj As New Timer With {.Interval = 50}

    Public Function Principal() As Calvavan.Form1
        Mensajes.Clear() : Respuestas.Clear() : AlDialogo = Nothing
        Reloj.Start()
        Dim f As Calvavan.Form1 = Calvavan.My.MyProject.Forms.Form1
        If Not f.Visible Then f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Sub Cierra()
        Calvavan.My.MyProject.Forms.Form1.Dispose()
        Calvavan.My.MyProject.Forms.Form1 = Nothing
        Reloj.Stop()
    End Sub

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim t = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Mensajes.Add(CStr(t.GetValue(f)))
                f.DialogResult = If(Respuestas.Count > 0, Respuestas.Dequeue(), DialogResult.OK)
            ElseIf AlDialogo IsNot Nothing Then
                AlDialogo(f)
            Else
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ' Llama a un miembro privado de un objeto del programa (un manejador o la rutina que llama).
    Public Function Llama(o As Object, nombre As String, ParamArray args As Object()) As Object
        Return o.GetType().InvokeMember(nombre, BindingFlags.InvokeMethod Or BindingFlags.NonPublic Or
            BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static, Nothing, o, args)
    End Function

    ' Lee un campo privado.
    Public Function Campo(o As Object, nombre As String) As Object
        Return o.GetType().GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Public Or
            BindingFlags.Instance Or BindingFlags.Static).GetValue(o)
    End Function

End Module
