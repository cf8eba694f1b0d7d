' Stand-in for the measuring program's automation library PCDLRN: an Application follows the journal
' of the running stand-in program (Programm.vb) and raises the events of each new line.
Imports System.IO
Imports System.Threading

Public Class Application
    Private ReadOnly ereignisse As New ApplicationObjectEvents

    Friend Sub New(ByVal journal As String)
        ereignisse.Folgen(journal)
    End Sub

    ''' <summary>The open part program; Nothing when none is open.</summary>
    Public ReadOnly Property ActivePartProgram As PartProgram
        Get
            Return ereignisse.Offen
        End Get
    End Property

    Public ReadOnly Property ApplicationEvents As ApplicationObjectEvents
        Get
            Return ereignisse
        End Get
    End Property
End Class

Public Class ApplicationObjectEvents
    Public Event OnOpenPartProgram(ByVal PartProg As PartProgram)
    Public Event OnClosePartProgram(ByVal PartProg As PartProgram)
    Public Event OnStartExecution(ByVal PartProg As PartProgram)
    Public Event OnObjectExecuted(ByVal PartProg As PartProgram, ByVal Cmmd As Command)

    Friend Offen As PartProgram
    Private journal As String
    Private gelesen As Integer
    Private uhr As Timer ' held here, so that it keeps running
    ' Events reach the thread that attached (the viewer's form), in the order of the lines.
    Private ReadOnly kontext As SynchronizationContext = SynchronizationContext.Current

    ''' <summary>
    ''' The lines already written only set the open part program: nobody listens yet.
    ''' </summary>
    Friend Sub Folgen(ByVal datei As String)
        journal = datei
        Array.ForEach(NeueZeilen(), AddressOf Ausfuehren)
        uhr = New Timer(AddressOf Nachlesen, Nothing, 100, 100)
    End Sub

    Private Function NeueZeilen() As String()
        Using leser As New StreamReader(New FileStream(journal, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            ' The last piece has no line end yet.
            Dim zeilen() As String = leser.ReadToEnd().Split(ControlChars.Lf)
            Dim neu() As String = zeilen.Skip(gelesen).Take(zeilen.Length - 1 - gelesen).ToArray()
            gelesen += neu.Length
            Return neu
        End Using
    End Function

    Private Sub Nachlesen(ByVal zustand As Object)
        SyncLock Me
            Dim neu() As String = NeueZeilen()
            If neu.Length = 0 Then Return
            Dim aufgabe As SendOrPostCallback = Sub(x) Array.ForEach(neu, AddressOf Ausfuehren)
            If kontext Is Nothing Then aufgabe(Nothing) Else kontext.Post(aufgabe, Nothing)
        End SyncLock
    End Sub

    Friend Sub Ausfuehren(ByVal zeile As String)
        Dim worte() As String = zeile.Split(" "c)
        Select Case worte(0)
            Case "open"
                Offen = New PartProgram With {.PartName = zeile.Substring(5)}
                RaiseEvent OnOpenPartProgram(Offen)
            Case "start"
                RaiseEvent OnStartExecution(Offen)
            Case "close"
                Dim geschlossen As PartProgram = Offen
                Offen = Nothing
                RaiseEvent OnClosePartProgram(geschlossen)
            Case Else
                ' Made before the event is raised, so that a line it cannot read is refused.
                Dim befehl As Command = Command.Aus(worte)
                RaiseEvent OnObjectExecuted(Offen, befehl)
        End Select
    End Sub
End Class
