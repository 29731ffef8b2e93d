' Stands in for Microsoft.Office.Core (office.dll): the MsoTriState values that Shapes.AddPicture
' takes. Also holds the Microsoft.Office.Interop.Outlook namespace, which the program only imports.
Namespace Global.Microsoft.Office.Core

    Public Enum MsoTriState
        msoFalse = 0
        msoTrue = -1
    End Enum

End Namespace

Namespace Global.Microsoft.Office.Interop.Outlook
End Namespace
