' Lets the user edit per-filter binning and exposure seconds for a camera object, plus sequence
' type and initial series on CCD cameras. Launch loads filter names and colors from the shared
' Camera object, and bins and seconds from the passed CamObj, into ten fixed slots. It shows only
' the slots below Camera.FilterCount and then opens the form modally. OK writes every slot back
' into TCam and Cancel leaves TCam untouched. The equals button can refill slots 2 to 9 from slots
' 0 and 1 before either is pressed.
Namespace CCDNavigator
Public Class CameraEdit
    ''' <summary>
    ''' Holds the camera being edited. Launch replaces it with its argument and OK_Button_Click
    ''' writes the edited values into it, so after an OK the edited values are found here.
    ''' </summary>
    Public TCam As New CamObj
    ''' <summary>
    ''' Both branches index Filter 0 through 9 on Camera and TCam whatever FilterCount is, so each
    ''' must hold at least ten entries. A CamType other than "CCD" or "DSLR" loads nothing and still
    ''' shows the dialog with the controls as they stood.
    ''' </summary>
    Public Sub Launch(ByVal CamX As CamObj)
        TCam = CamX
        If Camera.CamType = "CCD" Then
            GuiSeqType.Text = TCam.SeqType
            GuiSeqType.Visible = True
            SeqLbl.Visible = True
            GuiInitSeries.Text = TCam.InitialSeries
            GuiInitSeries.Visible = True
            SeriesLbl.Visible = True
            ' Names and colors come from the shared Camera, while the bins and seconds below come
            ' from TCam. The labels therefore follow the current camera setup and the values
            ' follow the object being edited.
            Filter0.Text = Camera.Filter(0).Name
            Filter1.Text = Camera.Filter(1).Name
            Filter2.Text = Camera.Filter(2).Name
            Filter3.Text = Camera.Filter(3).Name
            Filter4.Text = Camera.Filter(4).Name
            Filter5.Text = Camera.Filter(5).Name
            Filter6.Text = Camera.Filter(6).Name
            Filter7.Text = Camera.Filter(7).Name
            Filter8.Text = Camera.Filter(8).Name
            Filter9.Text = Camera.Filter(9).Name
            Filter0.BackColor = Camera.Filter(0).Hue
            Filter1.BackColor = Camera.Filter(1).Hue
            Filter2.BackColor = Camera.Filter(2).Hue
            Filter3.BackColor = Camera.Filter(3).Hue
            Filter4.BackColor = Camera.Filter(4).Hue
            Filter5.BackColor = Camera.Filter(5).Hue
            Filter6.BackColor = Camera.Filter(6).Hue
            Filter7.BackColor = Camera.Filter(7).Hue
            Filter8.BackColor = Camera.Filter(8).Hue
            Filter9.BackColor = Camera.Filter(9).Hue

            FltrBin0.Value = TCam.Filter(0).Bin
            FltrBin1.Value = TCam.Filter(1).Bin
            FltrBin2.Value = TCam.Filter(2).Bin
            FltrBin3.Value = TCam.Filter(3).Bin
            FltrBin4.Value = TCam.Filter(4).Bin
            FltrBin5.Value = TCam.Filter(5).Bin
            FltrBin6.Value = TCam.Filter(6).Bin
            FltrBin7.Value = TCam.Filter(7).Bin
            FltrBin8.Value = TCam.Filter(8).Bin
            FltrBin9.Value = TCam.Filter(9).Bin

            FltrExp0.Value = TCam.Filter(0).Secs
            FltrExp1.Value = TCam.Filter(1).Secs
            FltrExp2.Value = TCam.Filter(2).Secs
            FltrExp3.Value = TCam.Filter(3).Secs
            FltrExp4.Value = TCam.Filter(4).Secs
            FltrExp5.Value = TCam.Filter(5).Secs
            FltrExp6.Value = TCam.Filter(6).Secs
            FltrExp7.Value = TCam.Filter(7).Secs
            FltrExp8.Value = TCam.Filter(8).Secs
            FltrExp9.Value = TCam.Filter(9).Secs

            ' Slot i is shown only when FilterCount exceeds i. For example, a FilterCount of 5
            ' shows slots 0 to 4 and hides 5 to 9, and the hidden slots still hold the values
            ' loaded above.
            Filter0.Visible = Camera.FilterCount > 0
            Filter1.Visible = Camera.FilterCount > 1
            Filter2.Visible = Camera.FilterCount > 2
            Filter3.Visible = Camera.FilterCount > 3
            Filter4.Visible = Camera.FilterCount > 4
            Filter5.Visible = Camera.FilterCount > 5
            Filter6.Visible = Camera.FilterCount > 6
            Filter7.Visible = Camera.FilterCount > 7
            Filter8.Visible = Camera.FilterCount > 8
            Filter9.Visible = Camera.FilterCount > 9

            FltrBin0.Visible = Camera.FilterCount > 0
            FltrBin1.Visible = Camera.FilterCount > 1
            FltrBin2.Visible = Camera.FilterCount > 2
            FltrBin3.Visible = Camera.FilterCount > 3
            FltrBin4.Visible = Camera.FilterCount > 4
            FltrBin5.Visible = Camera.FilterCount > 5
            FltrBin6.Visible = Camera.FilterCount > 6
            FltrBin7.Visible = Camera.FilterCount > 7
            FltrBin8.Visible = Camera.FilterCount > 8
            FltrBin9.Visible = Camera.FilterCount > 9

            FltrExp0.Visible = Camera.FilterCount > 0
            FltrExp1.Visible = Camera.FilterCount > 1
            FltrExp2.Visible = Camera.FilterCount > 2
            FltrExp3.Visible = Camera.FilterCount > 3
            FltrExp4.Visible = Camera.FilterCount > 4
            FltrExp5.Visible = Camera.FilterCount > 5
            FltrExp6.Visible = Camera.FilterCount > 6
            FltrExp7.Visible = Camera.FilterCount > 7
            FltrExp8.Visible = Camera.FilterCount > 8
            FltrExp9.Visible = Camera.FilterCount > 9
        End If
        ' Loads the same values as the CCD branch but hides the sequence and series fields and
        ' every bin control, leaving only filter names and exposures on view.
        If Camera.CamType = "DSLR" Then
            GuiSeqType.Visible = False
            SeqLbl.Visible = False
            GuiInitSeries.Visible = False
            SeriesLbl.Visible = False
            BinLbl.Visible = False

            Filter0.Text = Camera.Filter(0).Name
            Filter1.Text = Camera.Filter(1).Name
            Filter2.Text = Camera.Filter(2).Name
            Filter3.Text = Camera.Filter(3).Name
            Filter4.Text = Camera.Filter(4).Name
            Filter5.Text = Camera.Filter(5).Name
            Filter6.Text = Camera.Filter(6).Name
            Filter7.Text = Camera.Filter(7).Name
            Filter8.Text = Camera.Filter(8).Name
            Filter9.Text = Camera.Filter(9).Name
            Filter0.BackColor = Camera.Filter(0).Hue
            Filter1.BackColor = Camera.Filter(1).Hue
            Filter2.BackColor = Camera.Filter(2).Hue
            Filter3.BackColor = Camera.Filter(3).Hue
            Filter4.BackColor = Camera.Filter(4).Hue
            Filter5.BackColor = Camera.Filter(5).Hue
            Filter6.BackColor = Camera.Filter(6).Hue
            Filter7.BackColor = Camera.Filter(7).Hue
            Filter8.BackColor = Camera.Filter(8).Hue
            Filter9.BackColor = Camera.Filter(9).Hue

            FltrBin0.Value = TCam.Filter(0).Bin
            FltrBin1.Value = TCam.Filter(1).Bin
            FltrBin2.Value = TCam.Filter(2).Bin
            FltrBin3.Value = TCam.Filter(3).Bin
            FltrBin4.Value = TCam.Filter(4).Bin
            FltrBin5.Value = TCam.Filter(5).Bin
            FltrBin6.Value = TCam.Filter(6).Bin
            FltrBin7.Value = TCam.Filter(7).Bin
            FltrBin8.Value = TCam.Filter(8).Bin
            FltrBin9.Value = TCam.Filter(9).Bin

            FltrExp0.Value = TCam.Filter(0).Secs
            FltrExp1.Value = TCam.Filter(1).Secs
            FltrExp2.Value = TCam.Filter(2).Secs
            FltrExp3.Value = TCam.Filter(3).Secs
            FltrExp4.Value = TCam.Filter(4).Secs
            FltrExp5.Value = TCam.Filter(5).Secs
            FltrExp6.Value = TCam.Filter(6).Secs
            FltrExp7.Value = TCam.Filter(7).Secs
            FltrExp8.Value = TCam.Filter(8).Secs
            FltrExp9.Value = TCam.Filter(9).Secs

            Filter0.Visible = Camera.FilterCount > 0
            Filter1.Visible = Camera.FilterCount > 1
            Filter2.Visible = Camera.FilterCount > 2
            Filter3.Visible = Camera.FilterCount > 3
            Filter4.Visible = Camera.FilterCount > 4
            Filter5.Visible = Camera.FilterCount > 5
            Filter6.Visible = Camera.FilterCount > 6
            Filter7.Visible = Camera.FilterCount > 7
            Filter8.Visible = Camera.FilterCount > 8
            Filter9.Visible = Camera.FilterCount > 9

            ' Bin controls are hidden but keep the TCam bins loaded above, so OK writes those bins
            ' back unchanged unless the equals button altered them.
            FltrBin0.Visible = False
            FltrBin1.Visible = False
            FltrBin2.Visible = False
            FltrBin3.Visible = False
            FltrBin4.Visible = False
            FltrBin5.Visible = False
            FltrBin6.Visible = False
            FltrBin7.Visible = False
            FltrBin8.Visible = False
            FltrBin9.Visible = False

            FltrExp0.Visible = Camera.FilterCount > 0
            FltrExp1.Visible = Camera.FilterCount > 1
            FltrExp2.Visible = Camera.FilterCount > 2
            FltrExp3.Visible = Camera.FilterCount > 3
            FltrExp4.Visible = Camera.FilterCount > 4
            FltrExp5.Visible = Camera.FilterCount > 5
            FltrExp6.Visible = Camera.FilterCount > 6
            FltrExp7.Visible = Camera.FilterCount > 7
            FltrExp8.Visible = Camera.FilterCount > 8
            FltrExp9.Visible = Camera.FilterCount > 9

        End If
        ' The form is modal, so Launch returns only after OK or Cancel closes it. The ShowDialog
        ' result is not passed back, but DialogResult stays readable on the form.
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies all ten slots, visible or hidden, into TCam. CInt rounds any fraction in a bin value
    ''' to the nearest integer, with halves going to the even number.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        TCam.Filter(0).Bin = CInt(FltrBin0.Value)
        TCam.Filter(1).Bin = CInt(FltrBin1.Value)
        TCam.Filter(2).Bin = CInt(FltrBin2.Value)
        TCam.Filter(3).Bin = CInt(FltrBin3.Value)
        TCam.Filter(4).Bin = CInt(FltrBin4.Value)
        TCam.Filter(5).Bin = CInt(FltrBin5.Value)
        TCam.Filter(6).Bin = CInt(FltrBin6.Value)
        TCam.Filter(7).Bin = CInt(FltrBin7.Value)
        TCam.Filter(8).Bin = CInt(FltrBin8.Value)
        TCam.Filter(9).Bin = CInt(FltrBin9.Value)

        TCam.Filter(0).Secs = CDbl(FltrExp0.Value)
        TCam.Filter(1).Secs = CDbl(FltrExp1.Value)
        TCam.Filter(2).Secs = CDbl(FltrExp2.Value)
        TCam.Filter(3).Secs = CDbl(FltrExp3.Value)
        TCam.Filter(4).Secs = CDbl(FltrExp4.Value)
        TCam.Filter(5).Secs = CDbl(FltrExp5.Value)
        TCam.Filter(6).Secs = CDbl(FltrExp6.Value)
        TCam.Filter(7).Secs = CDbl(FltrExp7.Value)
        TCam.Filter(8).Secs = CDbl(FltrExp8.Value)
        TCam.Filter(9).Secs = CDbl(FltrExp9.Value)

        ' These two are read whatever the camera type, though in DSLR mode Launch neither loads
        ' nor shows these boxes.
        TCam.SeqType = GuiSeqType.Text
        TCam.InitialSeries = GuiInitSeries.Text

        ' Setting DialogResult before closing lets code holding this form tell an accepted edit
        ' from a cancelled one.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancel writes nothing, so TCam keeps what it held when Launch was called. Any edits made in
    ''' the controls are dropped, including those made by the equals button.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Changes only the controls; TCam changes only if OK follows.
    ''' </summary>
    Private Sub EqualsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EqualsButton.Click
        ' Slot 1's bin goes to slots 2 to 6 and 9, and slot 0's bin goes to slots 7 and 8. The
        ' hidden bin controls in DSLR mode are changed too.
        FltrBin2.Value = FltrBin1.Value
        FltrBin3.Value = FltrBin1.Value
        FltrBin4.Value = FltrBin1.Value
        FltrBin5.Value = FltrBin1.Value
        FltrBin6.Value = FltrBin1.Value
        FltrBin7.Value = FltrBin0.Value
        FltrBin8.Value = FltrBin0.Value
        FltrBin9.Value = FltrBin1.Value

        ' Exposures follow the same split: slots 2 and 3 copy slot 1, slots 7 and 8 copy slot 0,
        ' and slots 4, 5, 6 and 9 get double slot 1.
        FltrExp2.Value = FltrExp1.Value
        FltrExp3.Value = FltrExp1.Value
        ' The doubled value is held at the 10000 maximum, so FltrExp1 above 5000 gives 10000 s.
        ' For example, 300 s on filter 1 gives 600 s for filters 4, 5, 6 and 9.
        FltrExp4.Value = Math.Min(2 * FltrExp1.Value, FltrExp4.Maximum)
        FltrExp5.Value = Math.Min(2 * FltrExp1.Value, FltrExp5.Maximum)
        FltrExp6.Value = Math.Min(2 * FltrExp1.Value, FltrExp6.Maximum)
        FltrExp7.Value = FltrExp0.Value
        FltrExp8.Value = FltrExp0.Value
        FltrExp9.Value = Math.Min(2 * FltrExp1.Value, FltrExp9.Maximum)
        ' Centers the popup over this form. With the form at X 100 and 400 wide and a popup 200
        ' wide, X is 100 + 200 - 100 = 200, and Y is found the same way from the heights. The /
        ' division gives a Double, so CInt rounds it to whole pixels.
        PopUp.Launch("Binning and exposure have been set", CInt(Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2), CInt(Me.Location.Y + Me.Height / 2 - PopUp.Size.Height / 2))
    End Sub
End Class
End Namespace
