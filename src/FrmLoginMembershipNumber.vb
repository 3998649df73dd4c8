''' <summary>
''' Declares the form class here with no members or event handlers.
''' </summary>
Public Class FrmLoginMembershipNumber

End Class
