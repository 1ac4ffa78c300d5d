''' <summary>
''' Fills the splash labels from the executing assembly's file version info when the form loads,
''' then starts Timer1. The first tick disables the timer and hides the form, so the splash hides
''' once, after one timer interval.
''' </summary>
Public Class frmSplash
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so this tick runs only once.
        Timer1.Enabled = False
        Me.Visible = False
    End Sub

    Private Sub Splash0_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sVersion As String
        sVersion = System.Diagnostics.FileVersionInfo.GetVersionInfo( _
        System.Reflection.Assembly.GetExecutingAssembly.Location).LegalCopyright()
        Me.lblCopyR.Text = sVersion

        sVersion = CStr(System.Diagnostics.FileVersionInfo.GetVersionInfo( _
        System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart)
        sVersion = sVersion & "." & CStr(System.Diagnostics.FileVersionInfo.GetVersionInfo( _
        System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart)
        sVersion = sVersion & "." & CStr(System.Diagnostics.FileVersionInfo.GetVersionInfo( _
        System.Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart)

        lblVersion.Text = "versión: " & sVersion

        Me.Timer1.Enabled = True
    End Sub
End Class
