<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormChat
    Inherits System.Windows.Forms.Form

End Class
