Imports WinForms = System.Windows.Forms


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuAñadirArco As WinForms.ToolStripMenuItem
    Friend WithEvents mnuEditarArco As WinForms.ToolStripMenuItem
    Friend WithEvents mnuBorrarArco As WinForms.ToolStripMenuItem
    Friend WithEvents BH_Tabla As WinForms.ToolStrip
    Friend WithEvents btnTablaAñadirNodo As WinForms.ToolStripButton
    Friend WithEvents btnTablaBorrarNodo As WinForms.ToolStripButton
    Friend WithEvents btnTablaTotalNodos As WinForms.ToolStripButton
    Friend WithEvents btnTablaCopiarTabla As WinForms.ToolStripButton
    Friend WithEvents mnuArchivoNuevo As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoNuevoAleatorio As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoAbrir As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoImportarDatos As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoGuardar As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoGuardarComo As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoExportarDatos As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoCopiarImg As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoExportarImg As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoConfigurarImp As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoConfigurarPag As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoImprimir As WinForms.ToolStripMenuItem
    Friend WithEvents mnuArchivoSalir As WinForms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog2 As WinForms.PageSetupDialog
    Friend WithEvents ToolStripSeparator7 As WinForms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As WinForms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As WinForms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As WinForms.ToolStripSeparator
    Friend WithEvents BH_FormaGrafo As WinForms.ToolStrip
    Friend WithEvents btnFormaAleatorio As WinForms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As WinForms.ToolStripSeparator
    Friend WithEvents btnFormaArbol As WinForms.ToolStripButton
    Friend WithEvents btnFormaCircular As WinForms.ToolStripButton
    Friend WithEvents btnFormaFlujo As WinForms.ToolStripButton
    Friend WithEvents btnFormaOrganico As WinForms.ToolStripButton
    Friend WithEvents btnFormaPersonalizado As WinForms.ToolStripButton
    Friend WithEvents btnFormaRadial As WinForms.ToolStripButton
    Friend WithEvents BH_Analisis As WinForms.ToolStrip
    Friend WithEvents btnAnalisisCaminos As WinForms.ToolStripDropDownButton
    Friend WithEvents btnAnalisisArboles As WinForms.ToolStripDropDownButton
    Friend WithEvents btnAnalisisFlujos As WinForms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator12 As WinForms.ToolStripSeparator
    Friend WithEvents btnAnalisisRutas As WinForms.ToolStripDropDownButton
    Friend WithEvents btnAnalisisConfiguracion As WinForms.ToolStripButton
    Friend WithEvents btnAnDijkstraCM As WinForms.ToolStripMenuItem
    Friend WithEvents btnAnDijkstraCC As WinForms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As WinForms.ToolStripSeparator
    Friend WithEvents btnAnBellmanFordCmin As WinForms.ToolStripMenuItem
    Friend WithEvents btnAnBellmanFordCmax As WinForms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As WinForms.ToolStripSeparator
    Friend WithEvents btnAnFloydWarshallmin As WinForms.ToolStripMenuItem
    Friend WithEvents btnAnDijkstraMin As WinForms.ToolStripMenuItem
    Friend WithEvents btnAnDijkstraMax As WinForms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As WinForms.ToolStripSeparator
End Class
