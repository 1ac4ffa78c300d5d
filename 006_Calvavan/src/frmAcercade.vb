' An About window that fills its title and labels from the running assembly's file version
' metadata when it loads, and opens web pages in the default browser when its pictures are
' clicked. Its button runs an update check that downloads a remote text file, compares the version
' on its first line with the local major.minor.build version, and offers to open a download page.
Imports System.Net

Public Class frmAcercade

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'version de almacenada
        Dim sProductName As String = FileVersionInfo.GetVersionInfo( _
            System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName

        Me.Text = "Acerca de " + sProductName

        ' Each part is an Integer that is turned into text as it is appended, so parts 1, 2 and 3
        ' give "1.2.3".
        Dim sVersion As String = FileVersionInfo.GetVersionInfo( _
            System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart
        sVersion = sVersion & "." & FileVersionInfo.GetVersionInfo( _
            System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart
        sVersion = sVersion & "." & FileVersionInfo.GetVersionInfo( _
            System.Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart

        Me.lblVersion.Text = "versión: " + sVersion
        ' The Comments, LegalCopyright and LegalTrademarks fields come from the assembly's version
        ' attributes, and each label shows whatever those attributes hold.
        Me.lblDescripcion.Text = FileVersionInfo.GetVersionInfo( _
            System.Reflection.Assembly.GetExecutingAssembly.Location).Comments
        Me.lblCopyR.Text = FileVersionInfo.GetVersionInfo( _
            System.Reflection.Assembly.GetExecutingAssembly.Location).LegalCopyright
        Me.lblCopyR2.Text = FileVersionInfo.GetVersionInfo( _
            System.Reflection.Assembly.GetExecutingAssembly.Location).LegalTrademarks

    End Sub

    Private Sub linkCalvavan_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://calvavan.example/")
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        'mostrar licencia
        System.Diagnostics.Process.Start("http://calvavan.example/doku.php?id=licencia")
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        'Sitio web
        System.Diagnostics.Process.Start("http://calvavan.example")
    End Sub
    Public Sub CompruebaNuevaVersionExistente()
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim lVersionActual As String = FileVersionInfo.GetVersionInfo( _
                System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart
            lVersionActual = lVersionActual & "." & FileVersionInfo.GetVersionInfo( _
                System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart
            lVersionActual = lVersionActual & "." & FileVersionInfo.GetVersionInfo( _
                System.Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart

            Dim lContenido As String = ""

            Dim WebClient = New WebClient
            Dim sPath As String = Application.StartupPath
            Dim sFicheroVersion As String = sPath + "\version.txt"
            ' If any of these three steps fails, the empty Catch leaves lContenido empty, so the
            ' length test below skips the comparison and shows no message.
            Try
                EscribeFicheroTexto(sFicheroVersion, "")
                WebClient.DownloadFile("http://personales.example/calvavan/beta/version.txt", sFicheroVersion)
                LeeFicheroTexto(sFicheroVersion, lContenido)
            Catch
            End Try

            Me.Cursor = Cursors.Default

            ' The downloaded text is split on line feeds: the first line holds the remote version,
            ' and the second is placed in the message. Content with a single line fails when
            ' reading sLines(1) and ends in the outer Catch.
            If lContenido.Length > 3 Then
                Dim sLines() As String = lContenido.Split(Chr(10))

                ' The dots are removed before the integer comparison, so a remote "1.3.0" becomes
                ' 130 and a local "1.2.5" becomes 125, and the update is offered.
                Dim lVersionInternet As Integer = CInt(((sLines(0).Replace(".", ""))))
                Dim lVersionLocal As Integer = CInt((lVersionActual.Replace(".", "")))

                If lVersionInternet > lVersionLocal Then
                    Dim sMensaje As String = "Se encuentra disponible la nueva versión de Calvavan " + sLines(0) + vbCrLf
                    sMensaje = sMensaje + "si desea descargar e instalar la nueva versión visite" + vbCrLf
                    sMensaje = sMensaje + sLines(1)
                    Dim respuesta As MsgBoxResult = MsgBox(sMensaje, MsgBoxStyle.OkCancel, "Calvavan - nueva versión disponible")
                    ' A MsgBoxResult of 2 means Cancel, so the download page is not opened.
                    If respuesta = 2 Then Exit Sub 'cancelar
                    System.Diagnostics.Process.Start("http://calvavan.example/doku.php?id=software")
                Else
                    MsgBox("Su versión actual de Calvavan es la última versión disponible.", MsgBoxStyle.OkOnly, "Calvavan")
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCompruebaVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompruebaVersion.Click
        CompruebaNuevaVersionExistente()
    End Sub
End Class
