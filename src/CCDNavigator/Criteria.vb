Namespace CCDNavigator
Public Class Criteria

    ' Shared, so Catalog.Filter reads them unqualified and the profile keeps them without a form.
    Public Shared MinAvail As Double        'Fraction of a day
    Public Shared MinSize As Double         'Arc-min
    Public Shared MaxSize As Double         'Arc-min
    Public Shared MinElev As Double         'Degrees at the meridian
    Public Shared MinMag As Double          'Faintest magnitude
    Public Shared UseAllCriteria As Boolean
    Public Shared UseDarkTransit As Boolean

    Public Shared Sub Init()
        MinAvail = 1 / 24
        MinSize = 10
        MaxSize = 999
        MinElev = 30
        MinMag = 99
        UseAllCriteria = True
        UseDarkTransit = False
    End Sub

    Private Sub Criteria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GUI_Session_Date.Value = Session.SessDate
        ' The maximum is the session length rounded down to quarter hours, with 96 per day. The
        ' stored filter is clamped first so the Value assigned next cannot exceed the new Maximum.
        GUI_Filter_Min_Duration.Maximum = Math.Floor(96 * Session.DarkDur) / 96
        If MinAvail > GUI_Filter_Min_Duration.Maximum Then MinAvail = GUI_Filter_Min_Duration.Maximum
        GUI_Filter_Min_Duration.Value = MinAvail
        Min_Avail_Overlay.Text = ToHM(MinAvail)
        GUI_Filter_Size.Value = MinSize
        GUI_Largest_Size.Value = MaxSize
        GUI_Filter_Elevation.Maximum = Math.Abs(Observatory.Latitude) + 90
        GUI_Filter_Elevation.Value = MinElev
        GUI_Filter_Mag.Value = MinMag
        GUI_Use_All.Checked = UseAllCriteria
        GUI_Dark_Transit.Checked = UseDarkTransit
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        MinAvail = GUI_Filter_Min_Duration.Value
        MinSize = GUI_Filter_Size.Value
        MaxSize = GUI_Largest_Size.Value
        MinElev = GUI_Filter_Elevation.Value
        MinMag = GUI_Filter_Mag.Value
        UseAllCriteria = GUI_Use_All.Checked
        UseDarkTransit = GUI_Dark_Transit.Checked
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ' Constellation docks itself to the right of this window and stays open until Main closes it.
    Private Sub Constellation_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Constellation_Button.Click
        Constellation.Show()
    End Sub

    Private Sub Catalog_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Catalog_Button.Click
        Chooser.ShowDialog()
    End Sub

    Private Sub GUI_Filter_Min_Duration_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GUI_Filter_Min_Duration.ValueChanged
        Min_Avail_Overlay.Text = ToHM(GUI_Filter_Min_Duration.Value)
    End Sub
    Private Sub GUI_Session_Date_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GUI_Session_Date.ValueChanged

        ' A new date re-inits the session, which sets DarkStart and DarkEnd for it.
        Session.SessDate = GUI_Session_Date.Value

        ' The longest allowed availability is the dark span in whole hours: 9.6 hours floors to 9,
        ' or 0.375 of a day.
        If GUI_Filter_Min_Duration.Value > Math.Floor(24 * (Session.DarkEnd - Session.DarkStart)) / 24 Then
            GUI_Filter_Min_Duration.Value = Math.Floor(24 * (Session.DarkEnd - Session.DarkStart)) / 24
        End If
        GUI_Filter_Min_Duration.Maximum = Math.Floor(24 * (Session.DarkEnd - Session.DarkStart)) / 24

        Min_Avail_Overlay.Text = ToHM(GUI_Filter_Min_Duration.Value)
    End Sub

    ''' <summary>
    ''' Each handler keeps smallest at or below largest. The event it triggers finds the pair equal
    ''' and stops.
    ''' </summary>
    Private Sub GUI_Filter_Size_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GUI_Filter_Size.ValueChanged
        If GUI_Filter_Size.Value > GUI_Largest_Size.Value Then GUI_Largest_Size.Value = GUI_Filter_Size.Value
    End Sub

    Private Sub GUI_Largest_Size_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GUI_Largest_Size.ValueChanged
        If GUI_Largest_Size.Value < GUI_Filter_Size.Value Then GUI_Filter_Size.Value = GUI_Largest_Size.Value
    End Sub
End Class
End Namespace
