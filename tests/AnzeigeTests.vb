Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

' One test a job of the viewer, against the stand-in measuring program of stubs/PCDLRN, started as a
' child process and fed lines. Any process named PCDLRN counts for the viewer, so the tests run one
' after another and each stops what it started.
Public Class AnzeigeTests
    Implements IDisposable

    Private ReadOnly ordner As String = AppDomain.CurrentDomain.BaseDirectory
    Private stub As Process
    Private frm As frm_Haupt

    Public Sub New()
        ' The expected label texts such as "0.013" use a dot, so the culture is fixed so that
        ' numbers format the same on any machine.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        ' As in the viewer's own process, the measuring program's events reach the form's thread.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then frm.Dispose()
        If stub IsNot Nothing Then stub.StandardInput.Close() : stub.WaitForExit()
    End Sub

    Private Sub Starten(ByVal ParamArray zeilen() As String)
        stub = Process.Start(New ProcessStartInfo(Path.Combine(ordner, "..", "..", "..", "..", "stubs", "PCDLRN", "bin", "Debug", "net10.0", "PCDLRN")) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        stub.StandardInput.AutoFlush = True
        Bereit()
        Senden(zeilen)
    End Sub

    Private Sub Senden(ByVal ParamArray zeilen() As String)
        For Each zeile In zeilen
            stub.StandardInput.WriteLine(zeile)
            Bereit()
        Next
    End Sub

    ' The stand-in prompts again once it has journaled a line.
    Private Sub Bereit()
        Dim ausgabe As String = ""
        ' The prompt has no line end, so a line read would block; characters are read one by one
        ' until the output ends with the prompt.
        Do Until ausgabe.EndsWith("PCDLRN> ")
            ausgabe &= ChrW(stub.StandardOutput.Read())
        Loop
    End Sub

    Private Sub Zeigen()
        PCDMIS_Gestartet = False ' as in a new viewer process
        frm = New frm_Haupt
        frm.Show()
    End Sub

    Private Shared Sub Warten(ByVal bedingung As Func(Of Boolean))
        Dim bis As Date = Date.Now.AddSeconds(10)
        ' DoEvents lets the form's thread run the callbacks posted to it. After 10 seconds the
        ' loop gives up and leaves the failure to the assertions that follow.
        Do Until bedingung() OrElse Date.Now > bis
            Windows.Forms.Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Private Sub Sichtbar(ByVal achsen As String)
        For Each achse In "XYZTD"
            ' For example, Sichtbar("XY") expects the X and Y labels visible and the Z, T and D
            ' labels hidden.
            Assert.Equal(achsen.Contains(achse), frm.Controls("lbl_" & achse & "Value").Visible)
        Next
    End Sub

    Private Function ViewerStarten() As Process
        Return Process.Start("mono", """" & Path.Combine(ordner, "PCDMISDEVIATIONVIEWER.exe") & """")
    End Function

    Private Shared Sub Endet(ByVal viewer As Process)
        Dim beendet As Boolean = viewer.WaitForExit(10000)
        If Not beendet Then viewer.Kill()
        Assert.True(beendet)
    End Sub

    Private Shared Function Befehl(ByVal datei As String, ByVal argumente As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo(datei, argumente) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The output is read to its end before WaitForExit, so a full pipe cannot keep the child
        ' from exiting.
        Befehl = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
    End Function

    <Fact>
    Public Sub Start_haengt_sich_an_das_laufende_Messprogramm()
        Starten()
        Zeigen()
        Assert.Same(PCD_App.ApplicationEvents, frm.PCD_Events)
        Sichtbar("")
    End Sub

    <Fact>
    Public Sub Ohne_Messprogramm_endet_der_Viewer_sofort()
        ' Any process named PCDLRN would count as a running measuring program, so none may exist
        ' here.
        Assert.Empty(Process.GetProcessesByName("PCDLRN"))
        Endet(ViewerStarten())
    End Sub

    <Fact>
    Public Sub Titel_und_Fenster_zeigen_den_Programmstatus()
        Starten()
        Zeigen()
        Warten(Function() frm.WindowState = FormWindowState.Minimized)
        Assert.Equal("Kein Programm offen", frm.Text)
        Assert.Equal(FormWindowState.Minimized, frm.WindowState)
        For Each achse In "XYZTD"
            Assert.Equal("0.000", frm.Controls("lbl_" & achse & "Value").Text)
        Next

        Dispose()
        Starten("open Welle-4711")
        Zeigen()
        Warten(Function() frm.Text = "Welle-4711")
        Assert.Equal("Welle-4711", frm.Text)
        Assert.Equal(FormWindowState.Normal, frm.WindowState)
    End Sub

    <Fact>
    Public Sub Abweichungen_in_den_Toleranzfarben()
        Starten("open Welle-4711", "start")
        Zeigen()
        Senden("DIMENSION_START_LOCATION", "X 0.0126 0", "Y -0.2 0.1")
        Warten(Function() frm.lbl_YValue.Visible)
        Assert.Equal("0.013", frm.lbl_XValue.Text)
        Assert.Equal(Color.Lime, frm.lbl_XValue.ForeColor)
        Assert.Equal("-0.200", frm.lbl_YValue.Text)
        Assert.Equal(Color.Red, frm.lbl_YValue.ForeColor)
        Sichtbar("XY")

        ' After a new dimension, the test expects only Z to stay visible.
        Senden("DIMENSION_TRUE_START_POSITION", "Z 0.5 0")
        Warten(Function() frm.lbl_ZValue.Visible)
        Assert.Equal("0.500", frm.lbl_ZValue.Text)
        Sichtbar("Z")
    End Sub

    <Fact>
    Public Sub Geschlossenes_Programm_wird_genullt_und_ein_neues_aufgenommen()
        Starten("open Welle-4711", "start")
        Zeigen()
        ' The final 1 marks X out of tolerance, which gives the red colour checked after the
        ' close.
        Senden("DIMENSION_START_LOCATION", "X 0.0126 1")
        Warten(Function() frm.lbl_XValue.Visible)
        Senden("close")
        Warten(Function() frm.Text = "Kein Programm offen")
        Assert.Equal(0.0, frm.XDEV)
        Assert.Equal("0.000", frm.lbl_XValue.Text)
        Assert.Equal(Color.Red, frm.lbl_XValue.ForeColor) ' the zeros keep the axis colour

        Senden("open Welle-0815")
        Warten(Function() frm.Text = "Welle-0815")
        Assert.Equal("Welle-0815", frm.Text)
        Senden("start", "DIMENSION_START_LOCATION", "Z 0.5 0")
        Warten(Function() frm.lbl_ZValue.Visible)
        Assert.Equal("0.500", frm.lbl_ZValue.Text)
    End Sub

    <Fact>
    Public Sub Schliessen_des_Fensters_beendet_den_Viewer()
        Starten("open Welle-6")
        Dim viewer As Process = ViewerStarten()
        ' wmctrl -l lists window titles, and -c asks the window with that title to close, as a
        ' user would.
        Warten(Function() Befehl("wmctrl", "-l").Contains("Welle-6"))
        Befehl("wmctrl", "-c Welle-6")
        Endet(viewer)
    End Sub
End Class
