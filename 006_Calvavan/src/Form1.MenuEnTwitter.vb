Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Tabs "

    ''' <summary>
    ''' Declared WithEvents so its events can be handled through Handles clauses.
    ''' </summary>
    Friend WithEvents GrafossoftEnTwitterToolStripMenuItem As ToolStripMenuItem

#End Region

End Class
