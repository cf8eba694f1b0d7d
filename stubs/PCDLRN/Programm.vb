' Stand-in for the measuring program: the program that a person starts as PCDLRN. It begins a session
' with no part program open and appends each action read from standard input to its journal, which
' every Application attached to it follows.
Imports System.IO

Module Programm
    Friend Function Journal(ByVal prozess As Integer) As String
        Return Path.Combine(Path.GetTempPath(), "PCDLRN-" & prozess & ".journal")
    End Function

    Sub Main()
        Dim datei As String = Journal(Process.GetCurrentProcess().Id)
        Dim pruefer As New ApplicationObjectEvents
        File.WriteAllText(datei, "")
        Do
            ' The prompt follows each line once it is journaled.
            Console.Write("PCDLRN> ")
            Dim zeile As String = Console.ReadLine()
            If zeile Is Nothing Then Exit Do
            ' A line that the library could not execute is refused, not journaled.
            Try
                pruefer.Ausfuehren(zeile.Trim())
                File.AppendAllText(datei, zeile.Trim() & vbLf)
            Catch ex As Exception
                Console.WriteLine("? " & zeile)
            End Try
        Loop
    End Sub
End Module

Namespace Global
    ''' <summary>
    ''' Stand-in for attaching to the running measuring program: there is no COM here, so
    ''' GetObject(, "PCDLRN.Application") follows the running stand-in program; every other call goes
    ''' on to Visual Basic's own GetObject.
    ''' </summary>
    Public Module PCDLRN_Anbindung
        Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
            If PathName Is Nothing AndAlso [Class] = "PCDLRN.Application" Then
                Return New PCDLRN.Application(PCDLRN.Programm.Journal(Process.GetProcessesByName("PCDLRN")(0).Id))
            End If
            Return Microsoft.VisualBasic.Interaction.GetObject(PathName, [Class])
        End Function
    End Module
End Namespace
