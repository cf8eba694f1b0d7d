' Stand-in for the measuring program's automation library PCDLRN: the objects that its events hand on.
Imports System.Globalization

Public Enum OBTYPE
    DIMENSION_START_LOCATION = 1
    DIMENSION_TRUE_START_POSITION = 2
End Enum

Public Class PartProgram
    Public Property PartName As String
End Class

Public Class DimensionCommand
    Public Property IsLocationAxis As Boolean
    Public Property AxisLetter As String
    Public Property Deviation As Double
    Public Property OutTol As Double
End Class

Public Class Command
    Public Property IsDimension As Boolean
    Public Property [Type] As OBTYPE
    Public Property DimensionCommand As DimensionCommand

    ''' <summary>
    ''' A dimension of an OBTYPE ("DIMENSION_START_LOCATION"), or one location axis ("X 0.0126 0":
    ''' letter, deviation, out of tolerance; invariant culture).
    ''' </summary>
    Friend Shared Function Aus(ByVal worte() As String) As Command
        Dim befehl As New Command With {.IsDimension = True, .DimensionCommand = New DimensionCommand}
        If [Enum].IsDefined(GetType(OBTYPE), worte(0)) Then
            befehl.Type = CType([Enum].Parse(GetType(OBTYPE), worte(0)), OBTYPE)
        Else
            befehl.DimensionCommand.IsLocationAxis = True
            befehl.DimensionCommand.AxisLetter = worte(0)
            befehl.DimensionCommand.Deviation = Double.Parse(worte(1), CultureInfo.InvariantCulture)
            befehl.DimensionCommand.OutTol = Double.Parse(worte(2), CultureInfo.InvariantCulture)
        End If
        Return befehl
    End Function
End Class
