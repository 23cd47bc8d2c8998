Imports System.IO 'For file access
Imports System.Text 'For builder
Imports System.Data 'For database access
Imports Microsoft.Win32 'For registry access
Imports System.Drawing.Drawing2D 'For GraphPath 
Imports SyD.Shareware.Registration

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Globals
    Public JD As Object

    ''' <summary>
    ''' Every part is truncated, not rounded. For example, 5.5 gives "05:30:00".
    ''' </summary>
    Public Function Format_DMS(ByVal D_Time As Object) As Object

        'This function returns a text string of standard ddmmss.

        Dim Deg_Int, Deg_Dec, Min_Int, Min_Dec As Object

        'Format Hour
        Deg_Int = Int(D_Time)
        If Deg_Int < 10 Then
            Deg_Dec = "0" & FormatNumber(Deg_Int, 0)
        Else
            Deg_Dec = FormatNumber(Deg_Int, 0)
        End If

        'Format Minutes
        Min_Int = Int((60 * (D_Time - Deg_Int)))
        If Min_Int < 10 Then
            Min_Dec = ":0" & FormatNumber(Min_Int, 0)
        Else
            Min_Dec = ":" & FormatNumber(Min_Int, 0, TriState.False)
        End If

        'Format Second
        Dim Sec_Int, Sec_Dec As Object
        Sec_Int = Int((60 * ((60 * (D_Time - Deg_Int)) - Min_Int)))
        If Sec_Int < 10 Then
            Sec_Dec = ":0" & FormatNumber(Sec_Int, 0)
        Else
            Sec_Dec = ":" & FormatNumber(Sec_Int, 0, TriState.False)
        End If

        'Return Formatted String
        Format_DMS = Deg_Dec + Min_Dec + Sec_Dec

    End Function

    Public Function Format_DEC(ByVal D_Time As Object) As Object

        'Returns DEC Formatted as +-ddmmss with padded zero's.

        Dim Deg_Int, Deg_Dec, Min_Int, Min_Dec As Object
        Dim Prefix As Object = "+"
        ' The sign is taken off first because Int rounds negatives down. Without this, -5.5 would
        ' give a degree part of -6. Zero gets "+". For example, -12.5 gives "-12:30:00".
        If (D_Time < 0) Then 'Handle negative inputs
            Prefix = "-"
            D_Time = -D_Time
        End If

        'Format Degrees. INT captures the integer portion.
        Deg_Int = Int(D_Time)
        If Deg_Int < 10 Then
            Deg_Dec = "0" & FormatNumber(Deg_Int, 0)
        Else
            Deg_Dec = FormatNumber(Deg_Int, 0)
        End If

        'Format Minutes
        Min_Int = Int((60 * (D_Time - Deg_Int)))
        If Min_Int < 10 Then
            Min_Dec = ":0" & FormatNumber(Min_Int, 0)
        Else
            Min_Dec = ":" & FormatNumber(Min_Int, 0, TriState.False)
        End If

        'Format Second
        Dim Sec_Int, Sec_Dec As Object
        Sec_Int = Int((60 * ((60 * (D_Time - Deg_Int)) - Min_Int)))
        If Sec_Int < 10 Then
            Sec_Dec = ":0" & FormatNumber(Sec_Int, 0)
        Else
            Sec_Dec = ":" & FormatNumber(Sec_Int, 0, TriState.False)
        End If

        'Return Formatted String
        Format_DEC = Prefix + Deg_Dec + Min_Dec + Sec_Dec

    End Function

    Public Function Export_RA(ByVal D_Time As Object) As Object

        'This function returns a text string of standard ddmmss.

        Dim Deg_Int, Deg_Dec, Min_Int, Min_Dec As Object

        'Format Hour
        Deg_Int = Int(D_Time)
        If Deg_Int < 10 Then
            Deg_Dec = "0" & FormatNumber(Deg_Int, 0)
        Else
            Deg_Dec = FormatNumber(Deg_Int, 0)
        End If

        'Format Minutes
        Min_Int = Int((60 * (D_Time - Deg_Int)))
        If Min_Int < 10 Then
            Min_Dec = ":0" & FormatNumber(Min_Int, 0)
        Else
            Min_Dec = ":" & FormatNumber(Min_Int, 0, TriState.False)
        End If

        'Format Second
        Dim Sec_Int, Sec_Dec As Object
        Sec_Int = Int((60 * ((60 * (D_Time - Deg_Int)) - Min_Int)))
        If Sec_Int < 10 Then
            Sec_Dec = ":0" & FormatNumber(Sec_Int, 0)
        Else
            Sec_Dec = ":" & FormatNumber(Sec_Int, 0, TriState.False)
        End If

        'Format String
        Export_RA = Deg_Dec + Min_Dec + Sec_Dec

    End Function

    Public Function Export_DEC(ByVal D_Time As Object) As Object

        'Returns DEC Formatted as +-ddmmss with padded zero's.

        Dim Deg_Int, Deg_Dec, Min_Int, Min_Dec As Object
        Dim Prefix As Object = "+"
        If (D_Time < 0) Then 'Handle negative inputs
            Prefix = "-"
            D_Time = -D_Time
        End If

        'Format Degrees. INT captures the integer portion.
        Deg_Int = Int(D_Time)
        If Deg_Int < 10 Then
            Deg_Dec = "0" & FormatNumber(Deg_Int, 0)
        Else
            Deg_Dec = FormatNumber(Deg_Int, 0)
        End If

        'Format Minutes
        Min_Int = Int((60 * (D_Time - Deg_Int)))
        If Min_Int < 10 Then
            Min_Dec = "° 0" & FormatNumber(Min_Int, 0)
        Else
            Min_Dec = "° " & FormatNumber(Min_Int, 0, TriState.False)
        End If

        'Format Second
        Dim Sec_Int, Sec_Dec As Object
        Sec_Int = Int((60 * ((60 * (D_Time - Deg_Int)) - Min_Int)))
        If Sec_Int < 10 Then
            Sec_Dec = "' 0" & FormatNumber(Sec_Int, 0) & """"
        Else
            Sec_Dec = "' " & FormatNumber(Sec_Int, 0, TriState.False) & """"
        End If

        'Return Formatted String
        Export_DEC = Prefix + Deg_Dec + Min_Dec + Sec_Dec

    End Function

    Public Function Printf(ByVal X_Val As Object, ByVal NNNN As Object, ByVal MMMM As Object) As Object

        'This function returns a space padded numeric string with formating without extra leading zeros.

        'X_Val is the value being converted, NNNN is the total string length, and MMMM is the number of
        'fractional digits to the right of the decimal point.

        'Pad with leading spaces
        Dim Sbuf As String = Space(NNNN + MMMM + 2 - Len(FormatNumber(X_Val, MMMM, TriState.True)))

        'Add the number to the end of the string with no leading zeros.
        'Return the string
        Printf = Sbuf + FormatNumber(X_Val, MMMM, TriState.True)

    End Function

    Public Function Pstring(ByVal Str_Val As Object, ByVal NNNN As Object) As Object

        'This function takes a string and adds spaces to the end to make it the correct length.

        'Make sure its not to long
        If (Len(Str_Val) >= NNNN) Then Str_Val = Mid(Str_Val, 1, NNNN)

        'Add padding and return
        Pstring = Str_Val + Space(NNNN - Len(Str_Val))

    End Function

    Public Function Range(ByVal x) As Object

        'This function reduces x to a value between 0 and 360 degrees 

        'Reduce out
        While (x < 0)
            ' For example, -30 becomes 330 and 720 becomes 0. The loops take one pass per 360 of
            ' distance.
            x = x + 360
        End While
        While (x >= 360)
            x = x - 360
        End While

        'Return Result
        Range = x

    End Function

    Public Function Graph_N(ByVal PS As Object, ByVal DE As Object, ByVal FR As Object, ByVal TR As Object, ByVal UN As Object, ByVal TG As Object) As Object

        'Returns the night section of the graph.

        Dim N, CNT, Graph_Str, REC_Active, TempAzEl(2), NewAz, NewEl, Counter As Object

        'Generate N as the number of pixels between lables.
        N = 1
        ' CNT + N is 79, so the bar has 79 columns. Column 0 sits at PS and column 78 at DE, each
        ' step being (DE - PS) / 78. The whole row is 1 + 2 + 79 + 2 + 1 = 85 characters.
        CNT = 79 - N
        Graph_Str = ""
        REC_Active = False
        ' A negative TR means no transit, and REC_Active is set so no T is drawn.
        If TR < 0 Then
            Graph_Str = " " 'No transit. Display blank row
            REC_Active = True
        ElseIf TR < PS Then
            Graph_Str = "T" 'Transit occurred before the night started. Start the row with T.
            REC_Active = True
        Else
            Graph_Str = " " 'Transit is during the night. Display a blank in this position
        End If

        'Add 2-spaces as a HH margin
        Graph_Str = Graph_Str + "  "

        'Check for transit and visibility
        For Counter = 0 To (CNT + N) - 1
            ' Checked first so the transit column shows T even in daylight. REC_Active then stops
            ' a second T, and it is preset when the transit is absent or before PS.
            If Counter * (DE - PS) / (CNT + N - 1) >= TR - PS And REC_Active = False Then
                Graph_Str = Graph_Str + "T" 'This is the transit point
                REC_Active = True
            ElseIf (Counter - 0.5) * (DE - PS) / (CNT + N - 1) > UN - PS Then
                Graph_Str = Graph_Str + " " 'Less than astronomically night
            ElseIf (Counter + 0.5) * (DE - PS) / (CNT + N - 1) >= FR - PS Then
                ' A negative TG means no target, so every dark column is drawn as "_".
                If TG >= 0 Then
                    ' PS through DE are added to JD, so they are offsets in the same units as JD.
                    TempAzEl = Az_El(JD + PS + Counter * (DE - PS) / (CNT + N - 1), Catalog_RA(TG), Catalog_DC(TG))
                    NewAz = TempAzEl(0)
                    NewEl = TempAzEl(1)
                    ' Site_Horizon is indexed by azimuth. "_" means the target is above the
                    ' horizon and "X" means it is below.
                    If NewEl >= Site_Horizon(NewAz) Then Graph_Str = Graph_Str + "_" Else Graph_Str = Graph_Str + "X"
                Else
                    Graph_Str = Graph_Str + "_"
                End If
            Else
                Graph_Str = Graph_Str + " " 'Greater than astronomically night
            End If
        Next Counter

        'Add 2-spaces as a HH margin
        Graph_Str = Graph_Str + "  "

        'Right Edge
        If TR > DE Then Graph_Str = Graph_Str + "T" Else Graph_Str = Graph_Str + " " 'Transit Starts to the Right

        'Done
        Graph_N = Graph_Str

    End Function

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DSS_Event.Click

        'Launch DSS interface for the selected object.

        'Retain the last position of the DSS_GUI box
        DSS_Loc = DSS_GUI.Location

        'Show the DSS Interface.
        DSS_GUI.Dispose()
        DSS_GUI.Location() = DSS_Loc
        ' Target_List maps the selected row to a catalog index. The Catalog arrays share that
        ' index.
        DSS_GUI.TARGET_NAME = Catalog_ID(Target_List(Target))
        DSS_GUI.RA = Catalog_RA(Target_List(Target))
        DSS_GUI.DC = Catalog_DC(Target_List(Target))
        DSS_GUI.ANGLE = Catalog_Angle(Target_List(Target))
        DSS_GUI.X_FOV = Camera.X_FOV
        DSS_GUI.Y_FOV = Camera.Y_FOV
        DSS_GUI.Show()

    End Sub


    Private Sub SIMBAD_Event_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIMBAD_Event.Click

        'Launch SIMBAD viewer for the selected object.

        'Show the SIMBAD Viewer GUI interface.
        Simbad_View.Dispose()
        ' Placed at the DSS window's position.
        Simbad_View.Location = DSS_GUI.Location
        Simbad_View.TARGET_NAME = Catalog_ID(Target_List(Target))
        Simbad_View.Show()

    End Sub

    Private Sub OnApplicationExit(ByVal sender As Object, ByVal e As EventArgs)

        'Check program settings to see if session needs to be saved automatically.
        If Plan_Saved = False AndAlso (Site_Acquisition = "CCDAP" Or Site_Acquisition = "ACP") Then
            If MsgBox("Save Session Plan?", MsgBoxStyle.YesNo, "Closing CCDNavigator") = MsgBoxResult.Yes Then
                Dim Date_TAG As Object = CStr(Year(Session_Date)) & "-"
                ' The month and day are zero-padded, so the tag is always year-MM-DD. For example,
                ' month 3 becomes 03.
                If Month(Session_Date) < 10 Then Date_TAG = Date_TAG & "0"
                Date_TAG = Date_TAG & CStr(Month(Session_Date)) & "-"
                If Day(Session_Date) < 10 Then Date_TAG = Date_TAG & "0"
                Date_TAG = Date_TAG & CStr(Day(Session_Date))
                Save_Session(Date_TAG)
            End If
        End If

    End Sub

    Private Sub Clear_Plan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Clear_Plan.Click

        'Clear Plan...
        Dim Zi As Object
        If MsgBox("Clear Session Plan?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Only targets in Target_List are unchecked, and nothing happens when Target_Count is
            ' 0.
            For Zi = 0 To Target_Count - 1
                Catalog_Checked(Target_List(Zi)) = CheckState.Unchecked
            Next Zi
            ' The plan is rebuilt after the checks change so the output shows the cleared state.
            Change_Camera()
            Create_Plan() 'Refresh the output plan.
            Refresh_GUI()
        End If

    End Sub

End Class
End Namespace
