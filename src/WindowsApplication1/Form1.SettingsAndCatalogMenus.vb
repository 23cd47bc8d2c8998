' Lets the user edit camera and guider settings, load and save settings files, choose a session
' plan folder, and view or switch the working target catalog. Each edit dialog is filled from the
' shared Camera, catalog and session state. That state is written back only when the dialog
' returns OK, then saved with Save_Parameters_File to Settings_File and redrawn with Refresh_GUI.
' The working catalog lives in the parallel Catalog_* arrays. Set_Catalog_Options refills those
' arrays, either by filtering the DSE_* arrays or by calling Get_Catalog. The catalog viewer
' copies the arrays into a formatted table.
Imports System.Math

Namespace WindowsApplication1

Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the title of the catalog now loaded. SelectToolStripMenuItem_Click compares it with
    ''' DSE_Header to tell which source is active, and the catalog viewer uses it in its window
    ''' title.
    ''' </summary>
    Public Catalog_Header As Object
    ''' <summary>
    ''' Count of filled entries in the parallel Catalog_* arrays, used as the loop bound in the
    ''' viewer. In the DSE branch of Set_Catalog_Options it is also the next free write index.
    ''' </summary>
    Public Catalog_N_Objs As Object

    ''' <summary>
    ''' Copies each Camera field into its Camera_Props control, shows the dialog, and on OK copies
    ''' every control back in the same pairing. A Cancel leaves Camera untouched and skips the save
    ''' and refresh.
    ''' </summary>
    Private Sub CameraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CameraToolStripMenuItem.Click
        Camera_Props.L_Name.Text() = Camera.L_Fltr
        Camera_Props.R_Name.Text() = Camera.R_Fltr
        Camera_Props.G_Name.Text() = Camera.G_Fltr
        Camera_Props.B_Name.Text() = Camera.B_Fltr
        Camera_Props.H_Name.Text() = Camera.H_Fltr
        If Camera_Props.L_Name.Text = "OSC" Or Camera_Props.L_Name.Text = "DSLR" Then
            Camera_Props.Zero_Allocation.CheckState = CheckState.Checked
        End If

        'find the color of each filter
        Camera_Props.L_Name.BackColor = Find_Filter_Color(Camera.L_Fltr)
        Camera_Props.R_Name.BackColor = Find_Filter_Color(Camera.R_Fltr)
        Camera_Props.G_Name.BackColor = Find_Filter_Color(Camera.G_Fltr)
        Camera_Props.B_Name.BackColor = Find_Filter_Color(Camera.B_Fltr)
        Camera_Props.H_Name.BackColor = Find_Filter_Color(Camera.H_Fltr)


        'exposure times
        Camera_Props.GUI_L_Exp.Value = Camera.L_Secs
        Camera_Props.GUI_R_Exp.Value = Camera.R_Secs
        Camera_Props.GUI_G_Exp.Value = Camera.G_Secs
        Camera_Props.GUI_B_Exp.Value = Camera.B_Secs
        Camera_Props.GUI_H_Exp.Value = Camera.H_Secs
        ' Binning Factors
        Camera_Props.GUI_L_Bin.Value = Camera.L_Bin
        Camera_Props.GUI_RGB_Bin.Value = Camera.RGB_Bin
        Camera_Props.GUI_H_Bin.Value = Camera.H_Bin
        Camera_Props.GUI_Sequence_Type.Text = Camera.Sequence_Type
        Camera_Props.Zero_Allocation.CheckState = Camera.Zero_Alloc
        If Camera_Props.L_Name.Text = "OSC" Or Camera_Props.L_Name.Text = "DSLR" Then
            Camera_Props.Zero_Allocation.CheckState = 1
        End If


        'time for download 
        Camera_Props.Dnld1x1.Value = Camera.Dnld(0)
        Camera_Props.Dnld2x2.Value = Camera.Dnld(1)
        Camera_Props.Dnld3x3.Value = Camera.Dnld(2)
        Camera_Props.GUI_Overhead.Value = Camera.Overhead
        Camera_Props.GUI_X_FOV.Value = Camera.X_FOV
        Camera_Props.GUI_Y_FOV.Value = Camera.Y_FOV
        Camera_Props.Default_Angle.Value = Camera.Def_Ang

        ' Dnld indices 0, 1 and 2 pair with the 1x1, 2x2 and 3x3 download controls, matching the
        ' order used when filling them above.
        If Camera_Props.ShowDialog = Windows.Forms.DialogResult.OK Then
            Camera.Def_Ang = Camera_Props.Default_Angle.Value
            Camera.X_FOV = Camera_Props.GUI_X_FOV.Value
            Camera.Y_FOV = Camera_Props.GUI_Y_FOV.Value
            Camera.Dnld(0) = Camera_Props.Dnld1x1.Value
            Camera.Dnld(1) = Camera_Props.Dnld2x2.Value
            Camera.Dnld(2) = Camera_Props.Dnld3x3.Value
            Camera.Overhead = Camera_Props.GUI_Overhead.Value
            Camera.L_Fltr = Camera_Props.L_Name.Text()
            Camera.R_Fltr = Camera_Props.R_Name.Text()
            Camera.G_Fltr = Camera_Props.G_Name.Text()
            Camera.B_Fltr = Camera_Props.B_Name.Text()
            Camera.H_Fltr = Camera_Props.H_Name.Text()

            Camera.L_Secs = Camera_Props.GUI_L_Exp.Value
            Camera.R_Secs = Camera_Props.GUI_R_Exp.Value
            Camera.G_Secs = Camera_Props.GUI_G_Exp.Value
            Camera.B_Secs = Camera_Props.GUI_B_Exp.Value
            Camera.H_Secs = Camera_Props.GUI_H_Exp.Value

            Camera.L_Bin = Camera_Props.GUI_L_Bin.Value
            Camera.RGB_Bin = Camera_Props.GUI_RGB_Bin.Value
            Camera.H_Bin = Camera_Props.GUI_H_Bin.Value
            Camera.Sequence_Type = Camera_Props.GUI_Sequence_Type.Text
            Camera.Zero_Alloc = Camera_Props.Zero_Allocation.CheckState
            ' The OSC/DSLR rule is enforced on the saved value too, so whatever the checkbox
            ' shows, Camera.Zero_Alloc ends up Checked for those L filter names.
            If Camera_Props.L_Name.Text = "OSC" Or Camera_Props.L_Name.Text = "DSLR" Then
                Camera.Zero_Alloc = CheckState.Checked
            End If

            ' Change_Camera runs before the save, so the settings file is written after the camera
            ' change is applied, and the GUI is redrawn last.
            Change_Camera()
            Save_Parameters_File(Settings_File)
            Refresh_GUI()
        End If

    End Sub
    Private Sub AutoguiderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoguiderStripMenuItem.Click
        Guider_Menu.ShowDialog()
        ' Runs whatever result the guider dialog returns, so the settings file is rewritten even
        ' after a Cancel.
        Save_Parameters_File(Settings_File)
    End Sub
    ''' <summary>
    ''' After the filter editor closes, the filter names for the L, R, G, B and H slots are rebuilt
    ''' from each Camera_Props label's BackColor rather than its old text. Those colors were set by
    ''' Find_Filter_Color when the camera dialog was last filled. The new names are then pushed into
    ''' Camera, applied, saved and redrawn, in the same order as the camera dialog.
    ''' </summary>
    Sub Change_Filters()
        Fltr_Edit.ShowDialog()
        'first update filter choices in the choose form
        Fltr_Choose.Filter_0.Text = Fltr_Choose.Filter_0.Text
        Fltr_Choose.Filter_1.Text = Fltr_Choose.Filter_1.Text
        Fltr_Choose.Filter_2.Text = Fltr_Choose.Filter_2.Text
        Fltr_Choose.Filter_3.Text = Fltr_Choose.Filter_3.Text
        Fltr_Choose.Filter_4.Text = Fltr_Choose.Filter_4.Text
        Fltr_Choose.Filter_5.Text = Fltr_Choose.Filter_5.Text
        Fltr_Choose.Filter_6.Text = Fltr_Choose.Filter_6.Text
        Fltr_Choose.Filter_7.Text = Fltr_Choose.Filter_7.Text
        Fltr_Choose.Filter_8.Text = Fltr_Choose.Filter_8.Text
        Fltr_Choose.Filter_9.Text = Fltr_Choose.Filter_9.Text
        ' select the names
        'NOTE THAT THE BACKCOLOR of the choose form must be the same as the Find_Filter_Color of the main from form
        Camera_Props.L_Name.Text = Find_Filter_Name(Camera_Props.L_Name.BackColor)
        Camera_Props.R_Name.Text = Find_Filter_Name(Camera_Props.R_Name.BackColor)
        Camera_Props.G_Name.Text = Find_Filter_Name(Camera_Props.G_Name.BackColor)
        Camera_Props.B_Name.Text = Find_Filter_Name(Camera_Props.B_Name.BackColor)
        Camera_Props.H_Name.Text = Find_Filter_Name(Camera_Props.H_Name.BackColor)
        Camera.L_Fltr = Camera_Props.L_Name.Text
        Camera.R_Fltr = Camera_Props.R_Name.Text
        Camera.G_Fltr = Camera_Props.G_Name.Text
        Camera.B_Fltr = Camera_Props.B_Name.Text
        Camera.H_Fltr = Camera_Props.H_Name.Text
        Change_Camera()
        Save_Parameters_File(Settings_File)
        Refresh_GUI()
    End Sub

    ''' <summary>
    ''' Save_Targets runs before the new parameters are loaded, so the current targets are stored
    ''' before Load_Parameters_File replaces the state. Calculate_All then recomputes from the
    ''' loaded values. An empty file name does nothing.
    ''' </summary>
    Private Sub LoadSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadSettingsToolStripMenuItem.Click
        Dim File_Name As Object = ""
        OpenFileDialog1.InitialDirectory = Settings_Folder
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            File_Name = OpenFileDialog1.FileName
            If Not File_Name = "" Then
                Save_Targets()
                Load_Parameters_File(File_Name)
                Calculate_All()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the current parameters to the chosen file. Settings_File itself is not changed, so
    ''' later automatic saves still go to it.
    ''' </summary>
    Private Sub SaveSettingsAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsAsToolStripMenuItem.Click
        Dim File_Name As Object = ""
        SaveFileDialog1.InitialDirectory = Settings_Folder
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            File_Name = SaveFileDialog1.FileName
            If Not File_Name = "" Then
                Save_Parameters_File(File_Name)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The new folder is saved to Settings_File at once. Plan_Saved is cleared before Refresh_GUI
    ''' so the refresh sees the plan as not saved.
    ''' </summary>
    Private Sub SetSessionPlanFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSessionPlanFolderToolStripMenuItem.Click

        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Session_Plan_Folder = FolderBrowserDialog1.SelectedPath
            Save_Parameters_File(Settings_File)

            Plan_Saved = False

            Refresh_GUI()
        End If

    End Sub

    ''' <summary>
    ''' Builds a throwaway DataTable with one formatted row per catalog entry and binds it to the
    ''' viewer grid. After the modal dialog closes, the table is disposed and the main GUI is
    ''' refreshed.
    ''' </summary>
    Private Sub ViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripMenuItem.Click
        Dim Delegate_Datatable As New Data.DataTable
        Delegate_Datatable.Columns.Add(New Data.DataColumn("ITEM"))
        Delegate_Datatable.Columns.Add(New Data.DataColumn("ID"))
        Delegate_Datatable.Columns.Add(New Data.DataColumn("NAMES"))
        Delegate_Datatable.Columns.Add(New Data.DataColumn("SIZE"))
        Delegate_Datatable.Columns.Add(New Data.DataColumn("MAG"))
        Delegate_Datatable.Columns.Add(New Data.DataColumn("TYPE"))
        Delegate_Datatable.Columns.Add(New Data.DataColumn("RA"))
        Delegate_Datatable.Columns.Add(New Data.DataColumn("DEC"))
        Delegate_Datatable.Columns.Add(New Data.DataColumn("MONTH"))

        Dim I As Object, Delegate_Row As Data.DataRow
        For I = 0 To Catalog_N_Objs - 1
            Delegate_Row = Delegate_Datatable.NewRow
            ' ITEM is one-based for display, so array index 0 is shown as item 1.
            Delegate_Row("ITEM") = Printf(I + 1, 6, 0)
            Delegate_Row("ID") = Catalog_ID(I)
            Delegate_Row("NAMES") = Catalog_Aliases(I)
            Delegate_Row("SIZE") = Printf(Catalog_Size(I), 4, 1)
            Delegate_Row("MAG") = Printf(Catalog_Mag(I), 4, 1)
            Delegate_Row("TYPE") = Catalog_Type(I)
            Delegate_Row("RA") = Format_DMS(Catalog_RA(I))
            Delegate_Row("DEC") = Format_DEC(Catalog_DC(I))
            ' MONTH is computed per row from RA and Dec through Best_Month, so viewing a large
            ' catalog costs one call for each entry.
            Delegate_Row("MONTH") = Best_Month(Catalog_RA(I), Catalog_DC(I))
            Delegate_Datatable.Rows.Add(Delegate_Row)
        Next

        View_Catalog_GUI.DataGridView1.DataSource = Delegate_Datatable


        ' FormatNumber with 0 decimals and default grouping gives titles such as "header - 1,234
        ' objects" for 1234 entries under a comma-grouping culture.
        View_Catalog_GUI.Text = Catalog_Header + " - " + FormatNumber(Catalog_N_Objs, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) + " objects"
        View_Catalog_GUI.Find_Item.Visible = True
        View_Catalog_GUI.Find.Visible = True
        View_Catalog_GUI.DataGridView1.BackgroundColor = System.Drawing.Color.GhostWhite
        View_Catalog_GUI.ShowDialog()
        Delegate_Datatable.Dispose()
        Refresh_GUI()
    End Sub

    Private Sub SelectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectToolStripMenuItem.Click
        ' Preselects the radio button that matches the catalog now loaded. GroupBox2 is enabled
        ' only for the DSE source.
        If Catalog_Header = DSE_Header Then
            Catalog_Chooser.RB_DSE.Checked = True
            Catalog_Chooser.GroupBox2.Enabled = True
        Else
            Catalog_Chooser.RB_AIC.Checked = True
            Catalog_Chooser.GroupBox2.Enabled = False
        End If
        ' always display the choose form.  
        If Catalog_Chooser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Set_Catalog_Options()
        End If

    End Sub
    ''' <summary>
    ''' Saves the current targets, then rebuilds the Catalog_* arrays from the source chosen in
    ''' Catalog_Chooser and recalculates. The wait cursor stays until both branches finish.
    ''' </summary>
    Sub Set_Catalog_Options() ' USES CATALOG_CHOOSER GUI
        Me.Cursor = Cursors.WaitCursor
        Dim I As Object
        Save_Targets()
        If Catalog_Chooser.RB_DSE.Checked Then
            ' Catalog_N_Objs is reset and then used as the write index. For example, if only DSE
            ' entries 0 and 3 qualify, they land at slots 0 and 1 and the count ends at 2. Slots
            ' past the count keep their old contents.
            Catalog_N_Objs = 0
            For I = 0 To DSE_N_Objs - 1
                ' An entry is kept if it passes Test or is already in the session plan, so planned
                ' targets stay in the catalog even when Test rejects them.
                If Test(DSE_ID(I)) = True Or Target_In_Plan(DSE_ID(I)) = True Then
                    Catalog_ID(Catalog_N_Objs) = DSE_ID(I)
                    Catalog_RA(Catalog_N_Objs) = DSE_RA(I)
                    Catalog_DC(Catalog_N_Objs) = DSE_DC(I)
                    ' RAX and DCX start as copies of RA and Dec.
                    Catalog_RAX(Catalog_N_Objs) = DSE_RA(I)
                    Catalog_DCX(Catalog_N_Objs) = DSE_DC(I)
                    Catalog_Size(Catalog_N_Objs) = DSE_Size(I)
                    Catalog_Mag(Catalog_N_Objs) = DSE_Mag(I)
                    Catalog_Type(Catalog_N_Objs) = DSE_Type(I)
                    Catalog_Aliases(Catalog_N_Objs) = DSE_Name(I)
                    Catalog_Credit(Catalog_N_Objs) = DSE_Credit(I)
                    Catalog_Image(Catalog_N_Objs) = DSE_Image(I)
                    ' Every copied entry gets the camera's default angle, an unchecked state and
                    ' an empty Gunlist, so those per-entry values are not carried over from the
                    ' previous catalog.
                    Catalog_Angle(Catalog_N_Objs) = Camera.Def_Ang
                    Catalog_Checked(Catalog_N_Objs) = CheckState.Unchecked
                    Catalog_Gunlist(Catalog_N_Objs) = ""
                    Catalog_N_Objs = Catalog_N_Objs + 1
                End If
            Next
            Catalog_Header = DSE_Header
            Calculate_All()
        Else
            ' The AIC branch reloads from AIC_File through Get_Catalog and applies no Test filter
            ' here.
            Get_Catalog(AIC_File)
            Calculate_All()
        End If

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Scans the session targets in order and returns True on the first ID match. It returns False
    ''' when the plan is empty (N_S_Targets is 0) or no ID matches.
    ''' </summary>
    Function Target_In_Plan(ByVal DSO_ID) As Object
        Dim J As Object
        Target_In_Plan = False
        For J = 0 To Session.N_S_Targets - 1
            If S_Target(J).ID = DSO_ID Then Target_In_Plan = True : Exit For
        Next
    End Function

End Class

End Namespace
