''' <summary>
''' Shows the latest location-axis deviations reported by a running PCDLRN application in five
''' labels, red when out of tolerance. At load it checks that the process exists, attaches to the
''' running instance and subscribes to its events. OnObjectExecuted stores deviations, visibility
''' and colors in public fields and raises bAktuelleWerteVorhanden. The WerteSchreiben timer copies
''' those fields to the labels and clears the flag. While PCDMIS_Gestartet is False, the
''' Timer_ProgrammGeoeffnet timer polls for an open part program, keeping the form minimized with
''' zeroed labels until one appears.
''' </summary>
Public Class frm_Haupt
    Private myX As Double
    Private myY As Double
    Private myZ As Double
    Private myT As Double
    ''' <summary>
    ''' Declared WithEvents, so assigning it hooks the four handlers below, and setting it to
    ''' Nothing unhooks them.
    ''' </summary>
    Public WithEvents PCD_Events As PCDLRN.ApplicationObjectEvents

    ''' <summary>
    ''' Last deviation per axis letter, filled by OnObjectExecuted and shown by WerteSchreiben_Tick.
    ''' </summary>
    Public XDEV As Double
    Public YDEV As Double
    Public ZDEV As Double
    Public TDEV As Double
    Public DDEV As Double

    ''' <summary>
    ''' Set after an axis value is stored and cleared by WerteSchreiben_Tick, so the labels are
    ''' rewritten only when new data has arrived.
    ''' </summary>
    Public bAktuelleWerteVorhanden As Boolean

    ''' <summary>
    ''' Per-axis label color: GutFarbe when OutTol is 0, otherwise red.
    ''' </summary>
    Public XCollor As Color
    Public YCollor As Color
    Public ZCollor As Color
    Public TCollor As Color
    Public DCollor As Color

    ''' <summary>
    ''' Per-axis label visibility, reset to False at each start-location dimension so that axes not
    ''' reported in that block stay hidden.
    ''' </summary>
    Public XSichtbar As Boolean
    Public YSichtbar As Boolean
    Public ZSichtbar As Boolean
    Public TSichtbar As Boolean
    Public DSichtbar As Boolean

    Private Sub frm_Haupt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub

    Private Sub frm_Haupt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetObject below needs a running instance to attach to, so the application quits without
        ' one.
        If PCDMISOffenPrueffen() = False Then
            End
        End If

        ' The label's designer color is kept as the in-tolerance color before any code changes it.
        GutFarbe = lbl_XValue.ForeColor

        ' GetObject with an empty path attaches to the already running instance instead of
        ' starting a new one.
        PCD_App = GetObject(, "PCDLRN.Application")
        PCD_Part = PCD_App.ActivePartProgram
        PCD_Events = PCD_App.ApplicationEvents

        ' Labels stay hidden until a dimension reports their axis.
        lbl_XValue.Visible = False
        lbl_YValue.Visible = False
        lbl_ZValue.Visible = False
        lbl_DValue.Visible = False
        lbl_TValue.Visible = False

        Timer_ProgrammGeoeffnet.Enabled = True
        WerteSchreiben.Enabled = True

    End Sub

    Private Sub Timer_ProgrammGeoeffnet_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_ProgrammGeoeffnet.Tick
        ' Polls only while no program is known; the flag set below stops polling until
        ' OnClosePartProgram clears it.
        If PCDMIS_Gestartet = False Then
            If PCDPART_Offen() = True Then
                Me.Text = PCD_Part.PartName
                Me.WindowState = FormWindowState.Normal
                PCDMIS_Gestartet = True
                ' Events are re-subscribed here because OnClosePartProgram set PCD_Events to
                ' Nothing, which also keeps OnOpenPartProgram from firing.
                PCD_Part = PCD_App.ActivePartProgram
                PCD_Events = PCD_App.ApplicationEvents
            Else
                Me.Text = "Kein Programm offen"
                Me.WindowState = FormWindowState.Minimized

                ' With no program open, all five labels show zero with three decimals.
                lbl_XValue.Text = FormatNumber(0, 3)
                lbl_XValue.ForeColor = XCollor
                lbl_YValue.Text = FormatNumber(0, 3)
                lbl_YValue.ForeColor = YCollor
                lbl_ZValue.Text = FormatNumber(0, 3)
                lbl_ZValue.ForeColor = ZCollor
                lbl_DValue.Text = FormatNumber(0, 3)
                lbl_DValue.ForeColor = DCollor
                lbl_TValue.Text = FormatNumber(0, 3)
                lbl_TValue.ForeColor = TCollor

                PCDMIS_Gestartet = False
            End If

        End If
    End Sub

    Private Sub PCD_Events_OnObjectExecuted(ByVal PartProg As PCDLRN.PartProgram, ByVal Cmmd As PCDLRN.Command) Handles PCD_Events.OnObjectExecuted
        PCD_Cmd = Cmmd

        ' Only dimension commands carry deviations; other executed commands are ignored.
        If PCD_Cmd.IsDimension = True Then
            PCD_DimenCMD = PCD_Cmd.DimensionCommand


            ' A start command opens a new dimension block, so the previous block's values and
            ' visibility are cleared. Colors are kept and are overwritten only for axes that are
            ' reported again.
            If PCD_Cmd.Type = PCDLRN.OBTYPE.DIMENSION_START_LOCATION Or PCD_Cmd.Type = PCDLRN.OBTYPE.DIMENSION_TRUE_START_POSITION Then
                ' initialwerte
                XDEV = 0
                YDEV = 0
                ZDEV = 0
                DDEV = 0
                TDEV = 0

                XSichtbar = False
                YSichtbar = False
                ZSichtbar = False
                DSichtbar = False
                TSichtbar = False
            End If

            If PCD_DimenCMD.IsLocationAxis = True Then
                ' AxisLetter selects the slot. For example, axis X with Deviation 0.012 and OutTol
                ' 0 gives XDEV 0.012 in GutFarbe, and any other OutTol turns it red. Other letters
                ' are dropped but still raise the flag.
                Select Case PCD_DimenCMD.AxisLetter
                    Case "X"
                        XDEV = PCD_DimenCMD.Deviation
                        XSichtbar = True
                        If PCD_DimenCMD.OutTol = 0 Then
                            XCollor = GutFarbe
                        Else
                            XCollor = Color.Red
                        End If

                    Case "Y"
                        YDEV = PCD_DimenCMD.Deviation
                        YSichtbar = True
                        If PCD_DimenCMD.OutTol = 0 Then
                            YCollor = GutFarbe
                        Else
                            YCollor = Color.Red
                        End If

                    Case "Z"
                        ZDEV = PCD_DimenCMD.Deviation
                        ZSichtbar = True
                        If PCD_DimenCMD.OutTol = 0 Then
                            ZCollor = GutFarbe
                        Else
                            ZCollor = Color.Red
                        End If

                    Case "D"
                        DDEV = PCD_DimenCMD.Deviation
                        DSichtbar = True
                        If PCD_DimenCMD.OutTol = 0 Then
                            DCollor = GutFarbe
                        Else
                            DCollor = Color.Red
                        End If

                    Case "T"
                        TDEV = PCD_DimenCMD.Deviation
                        TSichtbar = True
                        If PCD_DimenCMD.OutTol = 0 Then
                            TCollor = GutFarbe
                        Else
                            TCollor = Color.Red
                        End If

                End Select
                bAktuelleWerteVorhanden = True
            End If
        End If

    End Sub


    Private Sub PCD_Events_OnOpenPartProgram(ByVal PartProg As PCDLRN.PartProgram) Handles PCD_Events.OnOpenPartProgram
        PCD_Part = PartProg
        PCDMIS_Gestartet = True
    End Sub

    Private Sub PCD_Events_OnClosePartProgram(ByVal PartProg As PCDLRN.PartProgram) Handles PCD_Events.OnClosePartProgram
        ' Clearing PCD_Events unhooks every handler, so the polling timer must find and re-hook
        ' the next program.
        PCD_Part = Nothing
        PCD_Events = Nothing

        ' Visibility flags and colors are left as they were; only the values are zeroed.
        PCDMIS_Gestartet = False
        XDEV = 0
        YDEV = 0
        ZDEV = 0
        DDEV = 0
        TDEV = 0

    End Sub

    Private Sub WerteSchreiben_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WerteSchreiben.Tick
        If bAktuelleWerteVorhanden = True Then
            bAktuelleWerteVorhanden = False

            lbl_XValue.ForeColor = GutFarbe
            lbl_YValue.ForeColor = GutFarbe
            lbl_ZValue.ForeColor = GutFarbe
            lbl_DValue.ForeColor = GutFarbe
            lbl_TValue.ForeColor = GutFarbe

            lbl_XValue.Visible = XSichtbar
            lbl_YValue.Visible = YSichtbar
            lbl_ZValue.Visible = ZSichtbar
            lbl_DValue.Visible = DSichtbar
            lbl_TValue.Visible = TSichtbar

            lbl_XValue.ForeColor = XCollor
            lbl_YValue.ForeColor = YCollor
            lbl_ZValue.ForeColor = ZCollor
            lbl_DValue.ForeColor = DCollor
            lbl_TValue.ForeColor = TCollor

            ' Values are shown with three decimals in the current culture's number format.
            lbl_XValue.Text = FormatNumber(XDEV, 3)
            lbl_YValue.Text = FormatNumber(YDEV, 3)
            lbl_ZValue.Text = FormatNumber(ZDEV, 3)
            lbl_DValue.Text = FormatNumber(DDEV, 3)
            lbl_TValue.Text = FormatNumber(TDEV, 3)

            Me.Refresh()
        End If
    End Sub

    Private Sub PCD_Events_OnStartExecution(ByVal PartProg As PCDLRN.PartProgram) Handles PCD_Events.OnStartExecution
        ' The timer is also enabled in Load, so this only matters if it was stopped.
        WerteSchreiben.Enabled = True

    End Sub


End Class
