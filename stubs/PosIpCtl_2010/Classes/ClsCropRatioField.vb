' Stand-in for the imaging engine PosIpCtl_2010: class ClsCropRatioField (one crop size preset).

Public Class ClsCropRatioField

    Public CropRatio_Wi As Single
    Public CropRatio_He As Single
    Public CropRatio_Units As EnumUnitsName

    Public Sub New(ByVal l_Wi As Single, ByVal l_He As Single, ByVal l_Units As EnumUnitsName)
        CropRatio_Wi = l_Wi
        CropRatio_He = l_He
        CropRatio_Units = l_Units
    End Sub

    ''' <summary>
    ''' The preset's name, e.g. "4 x 6 in". A preset in other units than the view's also names the
    ''' aspect ratio, e.g. "640 x 480 px (4:3)".
    ''' </summary>
    Public Function GetFieldName(Optional ByVal l_ViewUnits As EnumUnitsName = EnumUnitsName.Pixels) As String
        Dim l_Name As String = CropRatio_Wi & " x " & CropRatio_He & " " & ClsGeometricUnits.GetUnitsShortName(CropRatio_Units)
        If l_ViewUnits <> CropRatio_Units AndAlso CropRatio_Wi > 0 AndAlso CropRatio_He > 0 Then
            Dim l_Scale As Integer = IIf(CropRatio_Wi = Int(CropRatio_Wi) AndAlso CropRatio_He = Int(CropRatio_He), 1, 10)
            Dim l_W As Integer = CInt(CropRatio_Wi * l_Scale), l_H As Integer = CInt(CropRatio_He * l_Scale)
            Dim l_Gcd As Integer = GCD(l_W, l_H)
            l_Name &= " (" & l_W \ l_Gcd & ":" & l_H \ l_Gcd & ")"
        End If
        Return l_Name
    End Function

    Private Shared Function GCD(ByVal a As Integer, ByVal b As Integer) As Integer
        Do While b <> 0
            Dim t As Integer = a Mod b : a = b : b = t
        Loop
        Return Math.Max(a, 1)
    End Function

End Class
