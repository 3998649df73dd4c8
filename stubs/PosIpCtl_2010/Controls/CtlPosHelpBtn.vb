' Stand-in for the engine control CtlPosHelpBtn: a button whose click raises the form's HelpRequested, as F1 does.
Public Class CtlPosHelpBtn
    Inherits Button

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        Dim l_Form As Form = Me.FindForm()
        If l_Form Is Nothing Then Exit Sub
        Dim l_OnHelp As Reflection.MethodInfo = GetType(Control).GetMethod("OnHelpRequested", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        l_OnHelp.Invoke(l_Form, New Object() {New HelpEventArgs(Control.MousePosition)})
    End Sub

End Class
