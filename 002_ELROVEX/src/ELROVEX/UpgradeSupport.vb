Namespace ELROVEX
Module UpgradeSupport

    ''' <summary>
    ''' Created once, when the module is first used, and reused afterwards.
    ''' </summary>
    Friend AutoCADAcadApplication_definst As New AutoCAD.AcadApplication
End Module

End Namespace
