' Part of the Excel stand-in (see Application.vb): the enum members microSHAKE/3D uses, with the
' values Excel documents for them.
Public Enum XlChartType
    xlXYScatterLinesNoMarkers = 75
End Enum

Public Enum XlRowCol
    xlColumns = 2
End Enum

Public Enum XlObjectSize
    xlScreenSize = 1
End Enum

Public Enum XlLineStyle
    xlLineStyleNone = -4142
    xlDot = -4118
End Enum

Public Enum XlColorIndex
    xlColorIndexNone = -4142
    xlColorIndexAutomatic = -4105
End Enum

Public Enum XlBorderWeight
    xlThin = 2
End Enum

Public Enum XlMarkerStyle
    xlMarkerStyleNone = -4142
End Enum

Public Enum XlAxisType
    xlCategory = 1
    xlValue = 2
End Enum

Public Enum XlAxisGroup
    xlPrimary = 1
End Enum

Public Enum XlTickMark
    xlTickMarkInside = 2
    xlTickMarkNone = -4142
End Enum

Public Enum XlScaleType
    xlScaleLogarithmic = -4133
End Enum
