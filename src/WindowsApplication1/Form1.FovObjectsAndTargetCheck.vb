' Lists the deep-sky catalog entries that fall inside the camera's rotated field of view around
' the current target and shows them in a modal grid dialog, and keeps the target's catalog check
' flag in step with its check box. The listing first narrows the right-ascension-sorted catalog to
' a band as wide as the field's diagonal, then rotates each candidate's offset by the target's
' catalog angle and keeps it only if it lies inside the rectangular field. Both handlers read the
' selected target through Target_List(Target) and do nothing to the catalog when Target_Count is
' zero.
Imports Chart_FX = ChartFX.Lite
Imports SyD.Shareware.Registration

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '  ==============================================
    '  SESSION and TARGET Variables and Constants      


    'R------------------------------------------------------------
    '            DISPLAY WINDOW for LISTS of CATALOG OBJECTS
    'R------------------------------------------------------------

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles In_FOV_Event.Click
        'R   Listing of objects within FOV
        Dim X_Lower_Limit As Object
        Dim X_Upper_Limit As Object
        Dim Y_Lower_Limit As Object
        Dim Y_Upper_Limit As Object
        Dim Sin_Target_Rot As Object
        Dim Cos_Target_Rot As Object
        Dim Min_FOV As Object
        Const Max_Objects As Integer = 1000   ' Number of objects you allow to be displayed
        Dim Identify(Max_Objects) As Object
        Dim X, Y As Object
        Dim Dt As New DataTable
        Dim Dr As DataRow
        Dim TRA As Object = 0
        Dim TDC As Object = 0
        Dim X1, Y1 As Object
        Dim X2, Y2 As Object
        Dim V_FOV As Object
        Dim I As Object
        Dim Entry_No As Object
        Dt.Columns.Add(New DataColumn("ITEM"))
        Dt.Columns.Add(New DataColumn("ID"))
        Dt.Columns.Add(New DataColumn("NAMES"))   '  Maybe Up to 4 or 5 names
        Dt.Columns.Add(New DataColumn("SIZE"))
        Dt.Columns.Add(New DataColumn("MAG"))
        Dt.Columns.Add(New DataColumn("TYPE"))
        Dt.Columns.Add(New DataColumn("RA"))
        Dt.Columns.Add(New DataColumn("DEC"))
        ' With no targets nothing is added, so an empty table is bound to the grid.
        I = 0
        If Target_Count > 0 Then
            TRA = Catalog_RA(Target_List(Target))
            TDC = Catalog_DC(Target_List(Target))
            ' The field's diagonal in arcminutes bounds every point of the rotated rectangle. For
            ' example, a 30 x 40 field gives 50.
            Min_FOV = Math.Sqrt(Camera.X_FOV * Camera.X_FOV + Camera.Y_FOV * Camera.Y_FOV)
            ' Converts arcminutes to hours of RA: divide by 60 and 15, halve for a half-width, and
            ' widen by 1/cos(dec). At dec 0 a 60' diagonal gives ±0.0333 h.
            X1 = TRA - (Min_FOV / (15 * 60 * 2 * Math.Cos(Cnv_Rad * TDC)))
            X2 = TRA + (Min_FOV / (15 * 60 * 2 * Math.Cos(Cnv_Rad * TDC)))
            ' Wraps the window across 0h. TRA 0.01 with half-width 0.0333 gives X1 23.977, so X2
            ' 0.043 becomes 24.043.
            If X1 < 0 Then X1 = X1 + 24.0
            If X2 < X1 Then X2 = X2 + 24.0
            Sin_Target_Rot = Math.Sin(Cnv_Rad * Catalog_Angle(Target_List(Target)))
            Cos_Target_Rot = Math.Cos(Cnv_Rad * Catalog_Angle(Target_List(Target)))
            X_Lower_Limit = TRA - (Camera.X_FOV / (15 * 60 * 2 * Math.Cos(Cnv_Rad * TDC)))
            X_Upper_Limit = TRA + (Camera.X_FOV / (15 * 60 * 2 * Math.Cos(Cnv_Rad * TDC)))
            ' Half the field height, converted from arcminutes to degrees.
            Y_Lower_Limit = TDC - (Camera.Y_FOV / (60 * 2))
            Y_Upper_Limit = TDC + (Camera.Y_FOV / (60 * 2))
            Entry_No = 0
            ' Skips entries below the window, relying on DSE_RA being sorted ascending.
            Do While DSE_RA(Entry_No) < X1
                Entry_No = Entry_No + 1
            Loop
            V_FOV = 1
            Do While DSE_RA(Entry_No) < X2
                ' Rotates the entry's RA and dec offsets by the target angle into the camera
                ' frame, with X in hours and Y in degrees, so they compare with the unrotated
                ' limits.
                X = TRA + (TRA - DSE_RA(Entry_No)) * Cos_Target_Rot + (DSE_DC(Entry_No) - TDC) * Sin_Target_Rot / (15 * Math.Cos(Cnv_Rad * TDC))
                Y = TDC - 15 * (TRA - DSE_RA(Entry_No)) * Math.Cos(Cnv_Rad * TDC) * Sin_Target_Rot + (DSE_DC(Entry_No) - TDC) * Cos_Target_Rot
                If X > X_Lower_Limit And X < X_Upper_Limit And Y > Y_Lower_Limit And Y < Y_Upper_Limit Then
                    Dr = Dt.NewRow
                    ' V_FOV numbers the matches from 1 in the order they are found.
                    Dr("ITEM") = Printf(V_FOV, 6, 0)
                    Dr("ID") = DSE_ID(Entry_No)
                    Dr("NAMES") = DSE_Name(Entry_No)
                    Dr("SIZE") = Printf(DSE_Size(Entry_No), 4, 1)
                    Dr("MAG") = Printf(DSE_Mag(Entry_No), 4, 1)
                    Dr("TYPE") = DSE_Type(Entry_No)
                    Dr("RA") = Format_DMS(DSE_RA(Entry_No))
                    Dr("DEC") = Format_DEC(DSE_DC(Entry_No))
                    Dt.Rows.Add(Dr)
                    V_FOV = V_FOV + 1
                End If
                Entry_No = Entry_No + 1
                ' At the end of the catalog, scanning restarts at entry 0 and X2 drops by 24 so a
                ' window wrapped past 24h continues into the low-RA entries.
                If Entry_No = DSE_N_Objs Then
                    Entry_No = 0
                    X2 = X2 - 24.0
                End If
            Loop
        End If
        View_Catalog_GUI.DataGridView1.DataSource = Dt
        View_Catalog_GUI.Text = "Inside " & FormatNumber(Camera.X_FOV, 0) & " x " & FormatNumber(Camera.Y_FOV, 0) & " FOV rotated " & FormatNumber(Catalog_Angle(Target_List(Target)), 1) & " degrees"
        View_Catalog_GUI.Find_Item.Visible = False
        View_Catalog_GUI.Find.Visible = False
        View_Catalog_GUI.ShowDialog()
        ' The table is disposed only after the modal dialog closes.
        Dt.Dispose()
    End Sub

#Region " Target, Check Boxes GUI: Check Box GUI stuff "
#End Region

    '  =============================================
    Private Sub GUI_Check_Target_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GUI_Check_Target.CheckedChanged
        'R GUI FOR CHECK TARGET 
        '   Checking the target marks it as checked in the catalog (while the session has room for more targets)
        '   Unchecking the target marks it as unchecked and updates the camera view
        If Target_Count > 0 Then
            ' Checking is honoured only while the session holds fewer than Max_Targets targets;
            ' otherwise the catalog flag is left as it was.
            If GUI_Check_Target.CheckState = CheckState.Checked AndAlso Session.N_S_Targets < Max_Targets Then
                Catalog_Checked(Target_List(Target)) = CheckState.Checked
            End If
            If GUI_Check_Target.CheckState = CheckState.Unchecked Then
                Catalog_Checked(Target_List(Target)) = CheckState.Unchecked
                ' Only unchecking updates the camera view; the GUI is refreshed in both cases.
                Change_Camera()
            End If
            Refresh_GUI()
        End If
    End Sub
    '  ============================================================================================
End Class
End Namespace
