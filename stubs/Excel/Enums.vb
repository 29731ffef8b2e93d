' Stands in for the enums of Microsoft.Office.Interop.Excel (Excel's own constant values) that
' the program names.
Namespace Global.Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' Excel's enum also has xlDown, missing here; Range.End reads any unlisted number as down.
    ''' </summary>
    Public Enum XlDirection
        xlUp = -4162
        xlToRight = -4161
        xlToLeft = -4159
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignJustify = -4130
        xlHAlignLeft = -4131
        xlHAlignCenterAcrossSelection = 7
    End Enum

    Public Enum XlVAlign
        xlVAlignCenter = -4108
        xlVAlignTop = -4160
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
        xlDouble = -4119
        xlDashDot = 4
    End Enum

    Public Enum XlBorderWeight
        xlThin = 2
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum

    Public Enum XlPasteType
        xlPasteFormats = -4122
    End Enum

    Public Enum XlPasteSpecialOperation
        xlPasteSpecialOperationNone = -4142
    End Enum

    Public Enum XlSearchDirection
        xlNext = 1
    End Enum

End Namespace
