' Declared only as the type of FrmMain's field ActiveFwrkImageForm, which no code sets or reads.
Public Class FrmImageInfoMultipleDoc
    Inherits System.Windows.Forms.Form
End Class
