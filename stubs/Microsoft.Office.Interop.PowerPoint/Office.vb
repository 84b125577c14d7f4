' Stand-in for Office's shared library (office.dll, not Office itself): the one enumeration the
' program uses.
Namespace Global.Microsoft.Office.Core

    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
        msoCTrue = 1
        msoTriStateToggle = -3
        msoTriStateMixed = -2
    End Enum

End Namespace
