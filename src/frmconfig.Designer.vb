<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmconfig
    Inherits System.Windows.Forms.Form
End Class
