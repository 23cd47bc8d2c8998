' Part of the Camera form that holds the field-of-view and filter data classes, a helper that
' turns date/time text into seconds, and the handlers behind ten filter buttons, two
' reference-exposure controls and one fill button. Each FilterN_Click loads the shared FilterProps
' dialog from entry N of SlotId, ElevPriority, BrtRefExp and FntRefExp, plus the button's own Text
' and BackColor. It writes the edited values back only when the dialog returns OK, then calls
' UpdateGui. The two reference-exposure handlers overwrite those same BrtRefExp and FntRefExp
' entries for all ten filters, so the last edit wins, whether it came from the dialog or from a
' control. Every array used here must hold at least indexes 0 to 9.
Imports System.Drawing.Drawing2D
Imports System.Object
Imports System.Math

Namespace CCDNavigator
Partial Public Class Camera
    Inherits System.Windows.Forms.Form

#Region "camera class declarations"

    ''' <summary>
    ''' Camera field of view, with both sides in arcmin; the defaults describe a 60 by 60 arcmin
    ''' square.
    ''' </summary>
    Public Class FOV_Class
        Public Name As String = "" ' custom FOV name
        Public X As Double = 60.0 ' longer camera side, in arcmin, on camera PA
        Public Y As Double = 60.0 ' shorter camera side, in arcmin, on camera PA+90
        ''' <summary>
        ''' Returns the diagonal of the X by Y rectangle in arcmin. For the defaults, Sqrt(3600 +
        ''' 3600) is about 84.85.
        ''' </summary>
        Public Function Diameter() As Double
            Return Math.Sqrt(X * X + Y * Y)
        End Function
    End Class

    ''' <summary>
    ''' Settings for one filter, in the units given on its fields; none of the handlers in this file
    ''' read or write it.
    ''' </summary>
    Public Class Filter_Class
        Public Name As String = ""
        Public Hue As Color = Color.Gray
        Public Slot As Integer = 1 ' filter wheel slot that this filter is to occupy (they reflect physical reality)
        Public Priority As Integer = 0 ' scheduling priority (only for equal elevations)
        Public Bin As Integer = 1
        Public Secs As Double = 600 ' seconds to count
        Public Count As Integer = 0 ' if positive, number of CCD frames to count (if less than Cadence, exit after 1 frame)
        Public RefExpBright As Double = 0.1 ' in seconds, reference bright exposure time, for filter parfocality
        Public RefExpFaint As Double = 10 ' in seconds, reference faint exposure time, for filter parfocality
    End Class

#End Region

#Region "camera methods"

#End Region

#Region "time at image start (not currently used)"

    ''' <summary>
    ''' Parses text of the form [dd?mm?yyyy ]hh:mm:ss using 1-based InStr and Mid. The first colon
    ''' anchors every field, so buffer must contain a colon at position 3 or later, because Mid
    ''' rejects a start below 1 with an ArgumentException. For example, "12:34:56" gives SecPos 3
    ''' and no date, so the result is 3600*12 + 60*34 + 56 = 45296.
    ''' </summary>
    Private Function GetTime(ByVal buffer) As Int64 ' returns the time of day in seconds
        Dim RTC As Int64
        Dim Hour, Minute, Second, Day, Month, Year, SecPos
        Dim TotalSeconds As Double = 0
        ' if there is no date, then just return the time of day in seconds
        SecPos = InStr(buffer, ":")
        ' The date parts start at zero and TotalSeconds at 0, so text with only a time yields
        ' seconds since midnight.
        Day = 0 : Month = 0 : Year = 0
        ' A colon after position 3 means text comes before the two hour digits, and that text is
        ' read as a day, month and four-digit year at fixed offsets 1, 4 and 7.
        If (SecPos > 3) Then   ' extract the date
            Day = CInt(Mid(buffer, 1, 2))
            Month = CInt(Mid(buffer, 4, 2))
            Year = CInt(Mid(buffer, 7, 4)) - 2008
            ' ToOADate returns a day count as a Double, and multiplying by 86400 turns the day
            ' difference into seconds.
            TotalSeconds = 86400 * (DateSerial(Year, Month, Day).ToOADate - 37032) ' number of seconds from January 1, Year2000 to today
        End If
        ' get the hours, minutes, and seconds
        Hour = CInt(Mid(buffer, SecPos - 2, 2))
        ' Minutes are the two characters right after the colon, and seconds start four characters
        ' after it, which assumes two-digit fields with a one-character separator.
        Minute = CInt(Mid(buffer, SecPos + 1, 2))
        Second = CInt(Mid(buffer, SecPos + 4, 2))
        ' get the time in seconds from the start of the day (if it is a new day)
        RTC = CLng(TotalSeconds + 3600 * Hour + 60 * Minute + Second)

        ' CLng rounds any fractional part, although whole-day dates and integer time fields
        ' already give a whole number.
        Return RTC
    End Function

#End Region

#Region "image type handlers"

    ''' <summary>
    ''' Edits filter 0. The dialog is seeded first so that it opens showing this filter's current
    ''' slot, name, colour, priority and reference exposures.
    ''' </summary>
    Private Sub Filter0_Click(sender As Object, e As EventArgs) Handles Filter0.Click
        FilterProps.NuFltrSlot = SlotId(0)
        FilterProps.NuFltrName = Filter0.Text
        FilterProps.NuFltrHue = Filter0.BackColor
        FilterProps.NuFltrPriority = ElevPriority(0)
        FilterProps.NuFltrBrtRefExp = BrtRefExp(0)
        FilterProps.NuFltrFntRefExp = FntRefExp(0)

        ' On Cancel, the arrays and the button stay unchanged; FilterProps just keeps the seeded
        ' values until the next click reseeds it.
        If FilterProps.ShowDialog = DialogResult.OK Then
            SlotId(0) = FilterProps.NuFltrSlot
            Filter0.Text = FilterProps.NuFltrName
            Filter0.BackColor = FilterProps.NuFltrHue
            ElevPriority(0) = FilterProps.NuFltrPriority
            BrtRefExp(0) = FilterProps.NuFltrBrtRefExp
            FntRefExp(0) = FilterProps.NuFltrFntRefExp
            ' UpdateGui runs only after all six values are stored, so the display reflects the
            ' full edit.
            UpdateGui()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Filter0_Click, using array index 1 and button Filter1.
    ''' </summary>
    Private Sub Filter1_Click(sender As Object, e As EventArgs) Handles Filter1.Click
        FilterProps.NuFltrSlot = SlotId(1)
        FilterProps.NuFltrName = Filter1.Text
        FilterProps.NuFltrHue = Filter1.BackColor
        FilterProps.NuFltrPriority = ElevPriority(1)
        FilterProps.NuFltrBrtRefExp = BrtRefExp(1)
        FilterProps.NuFltrFntRefExp = FntRefExp(1)

        If FilterProps.ShowDialog = DialogResult.OK Then
            SlotId(1) = FilterProps.NuFltrSlot
            Filter1.Text = FilterProps.NuFltrName
            Filter1.BackColor = FilterProps.NuFltrHue
            ElevPriority(1) = FilterProps.NuFltrPriority
            BrtRefExp(1) = FilterProps.NuFltrBrtRefExp
            FntRefExp(1) = FilterProps.NuFltrFntRefExp
            UpdateGui()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Filter0_Click, using array index 2 and button Filter2.
    ''' </summary>
    Private Sub Filter2_Click(sender As Object, e As EventArgs) Handles Filter2.Click
        FilterProps.NuFltrSlot = SlotId(2)
        FilterProps.NuFltrName = Filter2.Text
        FilterProps.NuFltrHue = Filter2.BackColor
        FilterProps.NuFltrPriority = ElevPriority(2)
        FilterProps.NuFltrBrtRefExp = BrtRefExp(2)
        FilterProps.NuFltrFntRefExp = FntRefExp(2)

        If FilterProps.ShowDialog = DialogResult.OK Then
            SlotId(2) = FilterProps.NuFltrSlot
            Filter2.Text = FilterProps.NuFltrName
            Filter2.BackColor = FilterProps.NuFltrHue
            ElevPriority(2) = FilterProps.NuFltrPriority
            BrtRefExp(2) = FilterProps.NuFltrBrtRefExp
            FntRefExp(2) = FilterProps.NuFltrFntRefExp
            UpdateGui()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Filter0_Click, using array index 3 and button Filter3.
    ''' </summary>
    Private Sub Filter3_Click(sender As Object, e As EventArgs) Handles Filter3.Click
        FilterProps.NuFltrSlot = SlotId(3)
        FilterProps.NuFltrName = Filter3.Text
        FilterProps.NuFltrHue = Filter3.BackColor
        FilterProps.NuFltrPriority = ElevPriority(3)
        FilterProps.NuFltrBrtRefExp = BrtRefExp(3)
        FilterProps.NuFltrFntRefExp = FntRefExp(3)

        If FilterProps.ShowDialog = DialogResult.OK Then
            SlotId(3) = FilterProps.NuFltrSlot
            Filter3.Text = FilterProps.NuFltrName
            Filter3.BackColor = FilterProps.NuFltrHue
            ElevPriority(3) = FilterProps.NuFltrPriority
            BrtRefExp(3) = FilterProps.NuFltrBrtRefExp
            FntRefExp(3) = FilterProps.NuFltrFntRefExp
            UpdateGui()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Filter0_Click, using array index 4 and button Filter4.
    ''' </summary>
    Private Sub Filter4_Click(sender As Object, e As EventArgs) Handles Filter4.Click
        FilterProps.NuFltrSlot = SlotId(4)
        FilterProps.NuFltrName = Filter4.Text
        FilterProps.NuFltrHue = Filter4.BackColor
        FilterProps.NuFltrPriority = ElevPriority(4)
        FilterProps.NuFltrBrtRefExp = BrtRefExp(4)
        FilterProps.NuFltrFntRefExp = FntRefExp(4)

        If FilterProps.ShowDialog = DialogResult.OK Then
            SlotId(4) = FilterProps.NuFltrSlot
            Filter4.Text = FilterProps.NuFltrName
            Filter4.BackColor = FilterProps.NuFltrHue
            ElevPriority(4) = FilterProps.NuFltrPriority
            BrtRefExp(4) = FilterProps.NuFltrBrtRefExp
            FntRefExp(4) = FilterProps.NuFltrFntRefExp
            UpdateGui()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Filter0_Click, using array index 5 and button Filter5.
    ''' </summary>
    Private Sub Filter5_Click(sender As Object, e As EventArgs) Handles Filter5.Click
        FilterProps.NuFltrSlot = SlotId(5)
        FilterProps.NuFltrName = Filter5.Text
        FilterProps.NuFltrHue = Filter5.BackColor
        FilterProps.NuFltrPriority = ElevPriority(5)
        FilterProps.NuFltrBrtRefExp = BrtRefExp(5)
        FilterProps.NuFltrFntRefExp = FntRefExp(5)

        If FilterProps.ShowDialog = DialogResult.OK Then
            SlotId(5) = FilterProps.NuFltrSlot
            Filter5.Text = FilterProps.NuFltrName
            Filter5.BackColor = FilterProps.NuFltrHue
            ElevPriority(5) = FilterProps.NuFltrPriority
            BrtRefExp(5) = FilterProps.NuFltrBrtRefExp
            FntRefExp(5) = FilterProps.NuFltrFntRefExp
            UpdateGui()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Filter0_Click, using array index 6 and button Filter6.
    ''' </summary>
    Private Sub Filter6_Click(sender As Object, e As EventArgs) Handles Filter6.Click
        FilterProps.NuFltrSlot = SlotId(6)
        FilterProps.NuFltrName = Filter6.Text
        FilterProps.NuFltrHue = Filter6.BackColor
        FilterProps.NuFltrPriority = ElevPriority(6)
        FilterProps.NuFltrBrtRefExp = BrtRefExp(6)
        FilterProps.NuFltrFntRefExp = FntRefExp(6)

        If FilterProps.ShowDialog = DialogResult.OK Then
            SlotId(6) = FilterProps.NuFltrSlot
            Filter6.Text = FilterProps.NuFltrName
            Filter6.BackColor = FilterProps.NuFltrHue
            ElevPriority(6) = FilterProps.NuFltrPriority
            BrtRefExp(6) = FilterProps.NuFltrBrtRefExp
            FntRefExp(6) = FilterProps.NuFltrFntRefExp
            UpdateGui()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Filter0_Click, using array index 7 and button Filter7.
    ''' </summary>
    Private Sub Filter7_Click(sender As Object, e As EventArgs) Handles Filter7.Click
        FilterProps.NuFltrSlot = SlotId(7)
        FilterProps.NuFltrName = Filter7.Text
        FilterProps.NuFltrHue = Filter7.BackColor
        FilterProps.NuFltrPriority = ElevPriority(7)
        FilterProps.NuFltrBrtRefExp = BrtRefExp(7)
        FilterProps.NuFltrFntRefExp = FntRefExp(7)

        If FilterProps.ShowDialog = DialogResult.OK Then
            SlotId(7) = FilterProps.NuFltrSlot
            Filter7.Text = FilterProps.NuFltrName
            Filter7.BackColor = FilterProps.NuFltrHue
            ElevPriority(7) = FilterProps.NuFltrPriority
            BrtRefExp(7) = FilterProps.NuFltrBrtRefExp
            FntRefExp(7) = FilterProps.NuFltrFntRefExp
            UpdateGui()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Filter0_Click, using array index 8 and button Filter8.
    ''' </summary>
    Private Sub Filter8_Click(sender As Object, e As EventArgs) Handles Filter8.Click
        FilterProps.NuFltrSlot = SlotId(8)
        FilterProps.NuFltrName = Filter8.Text
        FilterProps.NuFltrHue = Filter8.BackColor
        FilterProps.NuFltrPriority = ElevPriority(8)
        FilterProps.NuFltrBrtRefExp = BrtRefExp(8)
        FilterProps.NuFltrFntRefExp = FntRefExp(8)

        If FilterProps.ShowDialog = DialogResult.OK Then
            SlotId(8) = FilterProps.NuFltrSlot
            Filter8.Text = FilterProps.NuFltrName
            Filter8.BackColor = FilterProps.NuFltrHue
            ElevPriority(8) = FilterProps.NuFltrPriority
            BrtRefExp(8) = FilterProps.NuFltrBrtRefExp
            FntRefExp(8) = FilterProps.NuFltrFntRefExp
            UpdateGui()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Filter0_Click, using array index 9 and button Filter9.
    ''' </summary>
    Private Sub Filter9_Click(sender As Object, e As EventArgs) Handles Filter9.Click
        FilterProps.NuFltrSlot = SlotId(9)
        FilterProps.NuFltrName = Filter9.Text
        FilterProps.NuFltrHue = Filter9.BackColor
        FilterProps.NuFltrPriority = ElevPriority(9)
        FilterProps.NuFltrBrtRefExp = BrtRefExp(9)
        FilterProps.NuFltrFntRefExp = FntRefExp(9)

        If FilterProps.ShowDialog = DialogResult.OK Then
            SlotId(9) = FilterProps.NuFltrSlot
            Filter9.Text = FilterProps.NuFltrName
            Filter9.BackColor = FilterProps.NuFltrHue
            ElevPriority(9) = FilterProps.NuFltrPriority
            BrtRefExp(9) = FilterProps.NuFltrBrtRefExp
            FntRefExp(9) = FilterProps.NuFltrFntRefExp
            UpdateGui()
        End If
    End Sub

#End Region

#Region "bright and faint reference exposures"

    ''' <summary>
    ''' Any change to the bright reference control copies its value into all ten BrtRefExp entries.
    ''' This discards per-filter values set through the dialog, and it does not call UpdateGui.
    ''' </summary>
    Private Sub GuiBRefExp_ValueChanged(sender As Object, e As EventArgs) Handles GuiBRefExp.ValueChanged
        Dim n As Integer
        For n = 0 To 9
            BrtRefExp(n) = CDbl(GuiBRefExp.Value)
        Next
    End Sub

    ''' <summary>
    ''' Works like the bright handler, but for all ten FntRefExp entries, again replacing per-filter
    ''' dialog values.
    ''' </summary>
    Private Sub GuiFRefExp_ValueChanged(sender As Object, e As EventArgs) Handles GuiFRefExp.ValueChanged
        Dim n As Integer
        For n = 0 To 9
            FntRefExp(n) = CDbl(GuiFRefExp.Value)
        Next
    End Sub

#End Region

#Region "buttons"

    ''' <summary>
    ''' Fills binning and exposure for filters 2 to 9 from filters 0 and 1, leaving filters 0 and 1
    ''' themselves unchanged.
    ''' </summary>
    Private Sub EqualsButton_Click(sender As Object, e As EventArgs) Handles EqualsButton.Click
        ' For binning, filters 2 to 6 and 9 copy filter 1's value, while filters 7 and 8 copy
        ' filter 0's.
        FltrBin2.Value = FltrBin1.Value : FltrBin3.Value = FltrBin1.Value : FltrBin4.Value = FltrBin1.Value
        FltrBin5.Value = FltrBin1.Value : FltrBin6.Value = FltrBin1.Value : FltrBin7.Value = FltrBin0.Value
        FltrBin8.Value = FltrBin0.Value : FltrBin9.Value = FltrBin1.Value

        ' Exposures 2 and 3 equal filter 1's, 4, 5, 6 and 9 are double it, and 7 and 8 copy filter
        ' 0's. For example, FltrExp1 = 30 gives 30 for filters 2 and 3 and 60 for 4, 5, 6 and 9. A
        ' doubled value above that control's Maximum is held at the Maximum.
        FltrExp2.Value = FltrExp1.Value : FltrExp3.Value = FltrExp1.Value : FltrExp4.Value = Math.Min(2 * FltrExp1.Value, FltrExp4.Maximum)
        FltrExp5.Value = Math.Min(2 * FltrExp1.Value, FltrExp5.Maximum) : FltrExp6.Value = Math.Min(2 * FltrExp1.Value, FltrExp6.Maximum) : FltrExp7.Value = FltrExp0.Value
        FltrExp8.Value = FltrExp0.Value : FltrExp9.Value = Math.Min(2 * FltrExp1.Value, FltrExp9.Maximum)

        ' Refresh repaints the form so the new values show before the pop-up appears.
        Refresh()
        ' Centres the pop-up on the form: X = form left + half the form width - half the pop-up
        ' width. For example, a form at X 100 with width 800 and a pop-up 200 wide gives 100 + 400
        ' - 100 = 400; CInt rounds odd halves.
        PopUp.Launch("Binning and exposure have been set", CInt(Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2), CInt(Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2))
    End Sub

#End Region

End Class
End Namespace
