<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLoginMembershipNumber
    Inherits System.Windows.Forms.Form

End Class
