''' <summary>
''' Lectura y escritura de claves de un fichero INI ([Seccion] y Clave=Valor).
''' </summary>
Public Class cIniArray

    ''' <summary>
    ''' Devuelve el valor de la clave de la sección, o sDefault si el fichero, la sección o la clave no existen.
    ''' </summary>
    Public Function IniGet(ByVal sFileName As String, ByVal sSection As String, ByVal sKeyName As String, ByVal sDefault As String) As String
        Dim Lineas() As String = LeeLineas(sFileName)
        Dim i As Integer = BuscaClave(Lineas, sSection, sKeyName)
        If i < 0 Then Return sDefault
        Return Lineas(i).Substring(Lineas(i).IndexOf("="c) + 1).Trim()
    End Function

    ''' <summary>
    ''' Escribe el valor de la clave, creando la sección o el fichero si no existen.
    ''' </summary>
    Public Sub IniWrite(ByVal sFileName As String, ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String)
        Dim Lineas As New Collections.Generic.List(Of String)(LeeLineas(sFileName))
        Dim i As Integer = BuscaClave(Lineas.ToArray(), sSection, sKeyName)
        If i >= 0 Then
            Lineas(i) = sKeyName & "=" & sValue
        Else
            i = BuscaSeccion(Lineas.ToArray(), sSection)
            If i < 0 Then
                Lineas.Add("[" & sSection & "]")
                i = Lineas.Count - 1
            End If
            ' La clave nueva va tras la última línea no vacía de la sección
            Dim Fin As Integer = i
            For j As Integer = i + 1 To Lineas.Count - 1
                If Lineas(j).Trim().StartsWith("[") Then Exit For
                If Lineas(j).Trim() <> "" Then Fin = j
            Next
            Lineas.Insert(Fin + 1, sKeyName & "=" & sValue)
        End If
        IO.File.WriteAllLines(sFileName, Lineas.ToArray())
    End Sub

    Private Function LeeLineas(ByVal sFileName As String) As String()
        If Not IO.File.Exists(sFileName) Then Return New String() {}
        Return IO.File.ReadAllLines(sFileName)
    End Function

    Private Function BuscaSeccion(ByVal Lineas() As String, ByVal sSection As String) As Integer
        For i As Integer = 0 To Lineas.Length - 1
            If String.Compare(Lineas(i).Trim(), "[" & sSection & "]", True) = 0 Then Return i
        Next
        Return -1
    End Function

    Private Function BuscaClave(ByVal Lineas() As String, ByVal sSection As String, ByVal sKeyName As String) As Integer
        Dim i As Integer = BuscaSeccion(Lineas, sSection)
        If i < 0 Then Return -1
        For j As Integer = i + 1 To Lineas.Length - 1
            Dim Linea As String = Lineas(j).Trim()
            If Linea.StartsWith("[") Then Exit For
            Dim p As Integer = Linea.IndexOf("="c)
            If p > 0 AndAlso String.Compare(Linea.Substring(0, p).Trim(), sKeyName, True) = 0 Then Return j
        Next
        Return -1
    End Function

End Class
