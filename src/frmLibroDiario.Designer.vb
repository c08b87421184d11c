<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLibroDiario
    Inherits System.Windows.Forms.Form
End Class
