<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControllerSetupForm
    Inherits System.Windows.Forms.Form

End Class
