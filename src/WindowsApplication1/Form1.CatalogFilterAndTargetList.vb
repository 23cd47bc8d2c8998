' Filters catalog IDs against the catalog chooser's checkboxes, handles the Help and About menu
' items, and builds the target table for the target-list dialog. The Button1 handler walks the
' first Target_Count entries of Target_List, using each entry as an index into the parallel
' Catalog_* arrays to fill one DataTable row. It shows that table modally in Targ_List and may
' copy the picked row back into Target. Afterwards it refreshes the form, unbinds the grid and
' disposes the loaded images and the table.
Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Code Variables"

    ''' <summary>
    ''' The first checked box whose prefix matches makes the result True, and later branches are
    ''' skipped; no match leaves False. For A, B and M the second character must also be a digit, so
    ''' "M31" passes the M test but "ABELL" does not pass the A test.
    ''' </summary>
    Function Test(ID) 'return true if this catalog should be considered
        Test = False
        ' Example: "ARP 5" fails here because "R" is not a digit, then matches the ARP branch if
        ' that box is checked.
        If Catalog_Chooser.A.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 1), "A") = 1 And (Mid(ID, 2, 1) >= "0" And Mid(ID, 2, 1) <= "9") Then
            Test = True
        ElseIf Catalog_Chooser.B.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 2), "B") = 1 And (Mid(ID, 2, 1) >= "0" And Mid(ID, 2, 1) <= "9") Then
            Test = True
        ElseIf Catalog_Chooser.M.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 1), "M") = 1 And (Mid(ID, 2, 1) >= "0" And Mid(ID, 2, 1) <= "9") Then
            Test = True
        ElseIf Catalog_Chooser.ABELL.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 5), "ABELL") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.ARP.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 3), "ARP") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.CED.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 3), "CED") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.GUM.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 3), "GUM") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.HCG.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 3), "HCG") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.IC.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 2), "IC") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.LBN.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 3), "LBN") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.LDN.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 3), "LDN") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.NGC.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 3), "NGC") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.PAL.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 3), "PAL") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.PK.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 2), "PK") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.PNG.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 3), "PNG") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.SH2.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 3), "SH2") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.SNR.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 4), "SNR") = 1 Then
            Test = True
        ElseIf Catalog_Chooser.VDB.CheckState = CheckState.Checked And InStr(Mid(ID, 1, 3), "VDB") = 1 Then
            Test = True
        End If
    End Function

    ''' <summary>
    ''' Declared As Object and joined with "+" into the About box's registration text.
    ''' </summary>
    Private RegisteredStatus, RegisteredTo As Object

#End Region

#Region "Click items"

    Private Sub ContentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContentsToolStripMenuItem.Click
        ' Passes a new, unparented Control as the help window's parent.
        Help.ShowHelp(New Control, Help_File)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' Fills the splash labels before ShowDialog, so the modal box opens with current values.
        Splash.GUI_VERSION.Text = "Version " + ApVersion
        Splash.Registration.Text = RegisteredStatus + " " + RegisteredTo
        Splash.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim dt As New DataTable
        ' Only IMAGE is typed Bitmap; the cast to DataGridViewImageColumn further down depends on
        ' the grid building an image column for it.
        dt.Columns.Add(New DataColumn("TARGET")) : dt.Columns.Add(New DataColumn("STATUS")) : dt.Columns.Add(New DataColumn("IMAGE", GetType(Bitmap))) : dt.Columns.Add(New DataColumn("ID")) : dt.Columns.Add(New DataColumn("AVAILABILITY"))
        dt.Columns.Add(New DataColumn("TRANSIT")) : dt.Columns.Add(New DataColumn("SIZE")) : dt.Columns.Add(New DataColumn("MAG")) : dt.Columns.Add(New DataColumn("BEST MONTH")) : dt.Columns.Add(New DataColumn("NAMES"))
        dt.Columns.Add(New DataColumn("TYPE")) : dt.Columns.Add(New DataColumn("IMAGE BY"))

        For I As Object = 0 To Target_Count - 1              'paint each target
            Dim dr As DataRow = dt.NewRow()
            ' One-based row number, width 4, no decimals.
            dr("TARGET") = Printf((I + 1), 4, 0)
            ' Tri-state plan flag: Indeterminate reads "Ineligible", Checked reads "In Plan", and
            ' anything else leaves the cell blank.
            If Catalog_Checked(Target_List(I)) = CheckState.Indeterminate Then
                dr("STATUS") = "Ineligible"
            ElseIf Catalog_Checked(Target_List(I)) = CheckState.Checked Then
                dr("STATUS") = "In Plan"
            Else
                dr("STATUS") = ""
            End If
            ' Image priority is the user's .gif, then a credited catalog image, then a .jpg in
            ' DSS_Folder, then the catalog image with its empty credit. Image.FromFile keeps each
            ' file open until the image is disposed.
            If oFS.FileExists(DSS_Folder + "\" + Catalog_ID(Target_List(I)) + ".gif") Then
                dr("IMAGE") = Image.FromFile(DSS_Folder + "\" + Catalog_ID(Target_List(I)) + ".gif")
                dr("IMAGE BY") = "Your SkyView DSS image"
            ElseIf Catalog_Credit(Target_List(I)) <> "" Then
                dr("IMAGE") = Image.FromFile(Catalog_Image(Target_List(I)))
                dr("IMAGE BY") = Catalog_Credit(Target_List(I))
            ElseIf oFS.FileExists(DSS_Folder + "\" + Catalog_ID(Target_List(I)) + ".jpg") Then
                dr("IMAGE") = Image.FromFile(DSS_Folder + "\" + Catalog_ID(Target_List(I)) + ".jpg")
                dr("IMAGE BY") = "NASA SkyView DSS image"
            Else
                dr("IMAGE") = Image.FromFile(Catalog_Image(Target_List(I)))
                dr("IMAGE BY") = Catalog_Credit(Target_List(I))
            End If
            dr("ID") = Catalog_ID(Target_List(I))

            ' Availability and transit both go through Format_HM as hours and minutes.
            dr("AVAILABILITY") = Format_HM(Catalog_Duration(Target_List(I)))

            dr("TRANSIT") = Format_HM(Catalog_Transit(Target_List(I)))

            ' Size and magnitude use width 4 with one decimal.
            dr("SIZE") = Printf(Catalog_Size(Target_List(I)), 4, 1)

            dr("MAG") = Printf(Catalog_Mag(Target_List(I)), 4, 1)

            dr("NAMES") = Catalog_Aliases(Target_List(I))
            dr("TYPE") = Catalog_Type(Target_List(I))
            ' Best month is computed from right ascension and declination.
            dr("BEST MONTH") = Best_Month(Catalog_RA(Target_List(I)), Catalog_DC(Target_List(I)))

            dt.Rows.Add(dr)
        Next

        Targ_List.DataGridView1.DataSource = dt
        CType(Targ_List.DataGridView1.Columns("IMAGE"), DataGridViewImageColumn).ImageLayout = DataGridViewImageCellLayout.Zoom
        CType(Targ_List.DataGridView1.Columns("IMAGE"), DataGridViewImageColumn).DefaultCellStyle.BackColor = Color.Black
        ' Seeds the dialog with the current Target. If the dialog is not closed with OK, or
        ' PickTarget is 0 or less, Target keeps its value.
        Targ_List.PickTarget = Target
        Targ_List.GUI_VIEW_INFO.Text = FormatNumber(Target_Count, 0) + " targets for " + Session_Date.ToShortDateString
        Dim s As DialogResult = Targ_List.ShowDialog()
        If s = Windows.Forms.DialogResult.OK AndAlso Targ_List.PickTarget > 0 Then Target = Targ_List.PickTarget - 1

        Refresh_GUI()
        ' Unbinds before disposal, so the grid no longer references images that are about to be
        ' disposed.
        Targ_List.DataGridView1.DataSource = Nothing
        For Each row As DataRow In dt.Rows
            ' Disposes each loaded image, which releases the files opened above; null cells are
            ' skipped.
            If Not IsDBNull(row("IMAGE")) Then CType(row("IMAGE"), Image).Dispose()
        Next
        dt.Dispose()

    End Sub

#End Region

#Region "Code Variables"

    ''' <summary>
    ''' Index of the selected target, as set from the list dialog's pick.
    ''' </summary>
    Public Target As Object

#End Region

End Class
End Namespace
