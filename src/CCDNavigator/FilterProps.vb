' Edits one filter's settings through the shared Nu fields. The caller sets those fields, Load
' copies them into the controls, and OK checks the type letter and then writes the controls back
' to the same fields before closing. Cancel closes without writing, so the fields keep their
' earlier values.
Namespace CCDNavigator
Public Class FilterProps
    Public Shared NuFltrSlot As Integer
    Public Shared NuFltrName As String
    Public Shared NuFltrHue As System.Drawing.Color
    Public Shared NuFltrPriority As Integer
    Public Shared NuFltrBrtRefExp As Double
    Public Shared NuFltrFntRefExp As Double
    ''' <summary>
    ''' Each letter's 1-based position in this string is its priority, so "S" at index 3 gives
    ''' priority 4.
    ''' </summary>
    Dim FltrPriority As String = "XVHSORGBLC"

    Private Sub FilterProps_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GuiFltrSlot.Value = NuFltrSlot
        GuiFltrName.Text = NuFltrName
        ' Mid$ turns the priority back into its letter, so priority 4 shows "S".
        GuiFltrType.Text = Mid$(FltrPriority, NuFltrPriority, 1)
        GuiFltrBrtRefExp.Value = NuFltrBrtRefExp
        GuiFltrFntRefExp.Value = NuFltrFntRefExp
        GuiFltrName.BackColor = NuFltrHue
        GuiFltrBrtRefExp.BackColor = NuFltrHue
        GuiFltrFntRefExp.BackColor = NuFltrHue
        PickColor.BackColor = NuFltrHue
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim TypeIdx As Integer = FltrPriority.IndexOf(GuiFltrType.Text)
        ' The length test is needed because IndexOf also matches an empty string, at 0, and a run
        ' such as "HS", which would store a wrong priority.
        If GuiFltrType.Text.Length <> 1 OrElse TypeIdx < 0 Then
            MsgBox("Filter type must be one letter of " & FltrPriority)
            Exit Sub
        End If
        NuFltrSlot = GuiFltrSlot.Value
        NuFltrName = GuiFltrName.Text
        ' The hue is read back from the name box's back color, which PickColor_Click sets.
        NuFltrHue = GuiFltrName.BackColor
        ' The type is checked above, so priority lies from 1 to 10, as Mid$ needs on the next Load.
        NuFltrPriority = TypeIdx + 1
        MsgBox(NuFltrPriority.ToString)
        NuFltrBrtRefExp = GuiFltrBrtRefExp.Value
        NuFltrFntRefExp = GuiFltrFntRefExp.Value
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub


    Private Sub PickColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PickColor.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only the controls change here, and the shared hue is written only when OK is
            ' pressed.
            GuiFltrName.BackColor = ColorDialog1.Color
            PickColor.BackColor = ColorDialog1.Color
            GuiFltrBrtRefExp.BackColor = ColorDialog1.Color
            GuiFltrFntRefExp.BackColor = ColorDialog1.Color
        End If
    End Sub

End Class
End Namespace
