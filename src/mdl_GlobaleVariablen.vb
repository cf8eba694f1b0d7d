''' <summary>
''' Shared state: the attached PCDLRN objects, the polling flag and the in-tolerance label color.
''' </summary>
Module mdl_GlobaleVariablen
    Public PCDMIS_Gestartet As Boolean
    Public GutFarbe As Color

    Public PCD_App As PCDLRN.Application
    Public PCD_Part As PCDLRN.PartProgram
    Public PCD_Cmd As PCDLRN.Command
    Public PCD_DimenCMD As PCDLRN.DimensionCommand
End Module
