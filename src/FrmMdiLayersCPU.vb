' Declared only as the type of FrmMain's field ActiveLayersCPU, which no code sets or reads.
Public Class FrmMdiLayersCPU
    Inherits System.Windows.Forms.Form
End Class
