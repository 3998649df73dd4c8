' Stand-in for the engine control CtlPosCancelBtn: a button that, with SetAsAcceptAutomatically "True", makes itself the
' cancel button (Esc) of its form when shown.
Public Class CtlPosCancelBtn
    Inherits Button

    Public Property SetAsAcceptAutomatically As String = "False"

    Protected Overrides Sub OnParentChanged(ByVal e As System.EventArgs)
        MyBase.OnParentChanged(e)
        Dim l_Form As Form = Me.FindForm()
        If l_Form IsNot Nothing AndAlso LCase(SetAsAcceptAutomatically) = "true" Then l_Form.CancelButton = Me
    End Sub

End Class
