<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormModList
    Inherits System.Windows.Forms.Form

End Class
