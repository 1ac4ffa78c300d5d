Partial Public Class BellmanFord
    Inherits System.Windows.Forms.UserControl

#Region " Código generado por el Diseñador "

    'UserControl invalida il dispose per pulire il controllo correttamente
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto dalla Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form. 
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'BellmanFord
        '
        Me.Name = "BellmanFord"

    End Sub

#End Region

End Class
