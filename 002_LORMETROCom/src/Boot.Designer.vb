<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Boot
    Inherits System.Windows.Forms.Form
End Class
