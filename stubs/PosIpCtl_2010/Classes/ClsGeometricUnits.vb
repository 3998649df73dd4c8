' Stand-in for the imaging engine PosIpCtl_2010: class ClsGeometricUnits (converts sizes between
' pixels, inches and centimetres at a DPI).

Public Class ClsGeometricUnits

    Public Units As EnumUnitsName = EnumUnitsName.Pixels
    Private l_DPI As Double = 100
    Private l_XPixels As Double
    Private l_YPixels As Double

    Public Property DPI() As Double
        Get
            DPI = l_DPI
        End Get
        Set(ByVal value As Double)
            If value > 0 Then l_DPI = value
        End Set
    End Property

    Public Property X_InPixels() As Double
        Get
            X_InPixels = l_XPixels
        End Get
        Set(ByVal value As Double)
            l_XPixels = value
        End Set
    End Property

    Public Property Y_InPixels() As Double
        Get
            Y_InPixels = l_YPixels
        End Get
        Set(ByVal value As Double)
            l_YPixels = value
        End Set
    End Property

    Public Property x_InCurrentUnits() As Double
        Get
            x_InCurrentUnits = FromPixels(l_XPixels)
        End Get
        Set(ByVal value As Double)
            l_XPixels = ToPixels(value)
        End Set
    End Property

    Public Property y_InCurrentUnits() As Double
        Get
            y_InCurrentUnits = FromPixels(l_YPixels)
        End Get
        Set(ByVal value As Double)
            l_YPixels = ToPixels(value)
        End Set
    End Property

    ''' <summary>
    ''' Short name of the current units: "px", "in" or "cm".
    ''' </summary>
    Public ReadOnly Property UnitsName() As String
        Get
            Return GetUnitsShortName(Units)
        End Get
    End Property

    Friend Shared Function GetUnitsShortName(ByVal l_Units As EnumUnitsName) As String
        Select Case l_Units
            Case EnumUnitsName.Inches : Return "in"
            Case EnumUnitsName.Centimeter : Return "cm"
            Case Else : Return "px"
        End Select
    End Function

    ''' <summary>
    ''' Pixels shown in the current units: whole pixels, or inches/centimetres to two decimals.
    ''' </summary>
    Private Function FromPixels(ByVal l_Pixels As Double) As Double
        Select Case Units
            Case EnumUnitsName.Inches : Return Math.Round(l_Pixels / l_DPI, 2)
            Case EnumUnitsName.Centimeter : Return Math.Round(l_Pixels / l_DPI * 2.54, 2)
            Case Else : Return Math.Round(l_Pixels)
        End Select
    End Function

    Private Function ToPixels(ByVal l_Value As Double) As Double
        Select Case Units
            Case EnumUnitsName.Inches : Return l_Value * l_DPI
            Case EnumUnitsName.Centimeter : Return l_Value / 2.54 * l_DPI
            Case Else : Return l_Value
        End Select
    End Function

End Class
