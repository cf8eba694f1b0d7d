''' <summary>
''' Helpers that check whether the PCDLRN process runs and whether the attached application has an
''' active part program, which the second also stores in PCD_Part.
''' </summary>
Module mdl_Funktionen

    Public Function PCDMISOffenPrueffen() As Boolean
        ' Prüft ob PC-DMIS offen ist
        Dim p() As Process = Process.GetProcessesByName("PCDLRN")

        PCDMISOffenPrueffen = True

        ' A Nothing array and an empty one both mean not running.
        If p Is Nothing Then
            PCDMISOffenPrueffen = False
        Else
            If p.Length = 0 Then PCDMISOffenPrueffen = False
        End If
    End Function

    Public Function PCDPART_Offen() As Boolean
        PCD_Part = PCD_App.ActivePartProgram

        If PCD_Part Is Nothing Then
            Return False
        Else
            Return True
        End If

    End Function
End Module
