' Runs the form's startup and its session recalculation. Form1_Load switches the thread culture to
' en-US around a shareware registration check, then restores the saved culture. It then shows a
' splash screen while it builds the version text, allocates the target slots and loads the
' settings, catalog and DSE files. Calculate_All derives the session's dark window for
' Session_Date, then searches for targets, lowering Filter_Min_Duration until at least one is
' found unless Plan_Override is checked. It then reselects the previously chosen target by catalog
' ID, saves the settings and refreshes the GUI.
Imports System
Imports System.Math
Imports System.String
Imports System.Runtime.InteropServices
Imports System.Globalization
Imports System.Threading

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Control Definitions"
    Private WithEvents In_FOV_Event As System.Windows.Forms.Button

#End Region

#Region "Startup"
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DaCulture = System.Globalization.CultureInfo.CurrentCulture.ToString 'Retrieves current Regional settings to string DaCulture
        ' The registration check runs under en-US formatting, and the culture saved in DaCulture
        ' is put back once the check is done.
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        ' ********** REGISTRATION CODE START - Control ID's required for this to work ********** 
        Dim idx
        Dim MyRegistration = New SyD.Shareware.Registration("{YOUR-REGISTRATION-KEY}", _
                         "ShareIt", _
                         "{YOUR-PRODUCT-ID}", _
                         "CCDNavigator")

        MyRegistration.EvaluationType = SyD.Shareware.EvaluationMode.Days
        MyRegistration.EvalDays = 60
        MyRegistration.AllowUseBeyondEvaluation = False

        ' A failing check only shows a message, and startup goes on to the expiry test.
        Try
            MyRegistration.Check()
        Catch ex As Exception
            MsgBox("Registration Error")
        End Try

        ' Check to see if the evaluation period has expired.  If so, close.

        If MyRegistration.IsExpired Then
            End
        End If

        If MyRegistration.IsRegistered Then 'Check the registered status
            RegisteredStatus = "Licensed to: "
            RegisteredTo = MyRegistration.RegisteredUser
        Else
            RegisteredStatus = "Unlicensed "
            RegisteredTo = "* For Evaluation Only *"
        End If

        ' ********** REGISTRATION CODE END ********** 
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(DaCulture)

        AddHandler Application.ApplicationExit, AddressOf OnApplicationExit

        ' Pads the minor number to two digits, so version 2.5.300 shows as "2.05.300" and 2.12.300
        ' stays "2.12.300".
        If My.Application.Info.Version.Minor < 10 Then
            ApVersion = My.Application.Info.Version.Major.ToString + ".0" + My.Application.Info.Version.Minor.ToString + "." + My.Application.Info.Version.Build.ToString
        Else
            ApVersion = My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString + "." + My.Application.Info.Version.Build.ToString
        End If

        Splash.GUI_VERSION.Text = "Version " + ApVersion

        Splash.Registration.Text = RegisteredStatus + " " + RegisteredTo

        Splash.Show()
        ' Lets the splash screen paint before the long loading steps below.
        My.Application.DoEvents()

        ' Fills slots 0 to Max_Targets-1 of S_Target.
        For idx = 1 To Max_Targets
            S_Target(idx - 1) = New S_Target_Class
        Next

        oFS = CreateObject("Scripting.FileSystemObject")

        Session_Date = Today
        Set_Defaults()
        Load_Parameters_File(Settings_File)
        ' Writes the settings file back with the values in memory after defaults and loading.
        Save_Parameters_File(Settings_File)
        Get_Catalog(AIC_File)

        Get_DSE(DSE_File)

        Set_Catalog_Options()

        Splash.Dispose()

    End Sub
#End Region

#Region "Session Catalog Calculation"
    Public Sub Calculate_All()
        Dim idx
        ' Saves the catalog ID of the current selection before the target list is rebuilt, so the
        ' loop at the end can reselect it.
        Dim DaTarget = Catalog_ID(Target_List(Target))

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        JD = Julian_Date(Session_Date)
        DST = Daylight_Savings(Session_Date)

        ' The dark cycle and target checks are redone only when Recalc_All is set, and the flag is
        ' then cleared.
        If (Recalc_All = True) Then
            Dark_Cycle(Session_Date)
            Check_MyTargets()
            Recalc_All = False
        End If

        Get_Lunar_Session(JD)

        Plan_Start = Dark_Start
        Session_Duration = Dark_End - Plan_Start
        Plan_End = Plan_Start        'reset for reduced duration subroutine

        ' Caps the minimum at the session length rounded down to a 1/96 step, e.g. 0.3 gives
        ' Floor(28.8)/96 = 28/96.
        If Filter_Min_Duration > Session_Duration Then Filter_Min_Duration = Floor((96 * Session_Duration)) / 96

        ' Rounds to the nearest 1/96 step.
        Filter_Min_Duration = Floor(96 * Filter_Min_Duration + 0.5) / 96

        If Session_Duration > 0 Then
            Find_Targets()
            If Plan_Override = CheckState.Unchecked Then 'reduced duration option/condition
                ' e.g. Start: 0.250 increment: -(2.5/60) = - 0.042 == USING 2.5 MIN INCREMENT
                Do While Target_Count < 1 And Filter_Min_Duration > 0
                    ' The coarse step 2.5/60 equals 4/96.
                    Filter_Min_Duration = Filter_Min_Duration - (2.5 / 60)
                    If Filter_Min_Duration < 0 Then Filter_Min_Duration = 0
                    Find_Targets()
                    If Target_Count > 0 Then
                        ' Once a coarse step finds targets, the minimum steps back up one coarse
                        ' step and then comes down in fine steps of 0.625/60 = 1/96. This finds
                        ' the largest minimum on that finer grid that yields a target.
                        ' Target_Count is reset so the inner loop runs.
                        Filter_Min_Duration = Filter_Min_Duration + (2.5 / 60)
                        Target_Count = 0
                        Do While Target_Count < 1 And Filter_Min_Duration > 0
                            Filter_Min_Duration = Filter_Min_Duration - (0.625 / 60)
                            If Filter_Min_Duration < 0 Then Filter_Min_Duration = 0
                            Find_Targets()
                        Loop
                    End If
                Loop
            End If
        Else
            ' With no dark time, no targets are listed.
            Target_Count = 0
        End If '''end reduced duration option

        Restore_Targets()

        ' If the saved ID is no longer in the list, Target keeps its old index.
        For idx = 0 To Target_Count - 1
            If (Catalog_ID(Target_List(idx)) = DaTarget) Then
                Target = idx
            End If
        Next idx

        Save_Parameters_File(Settings_File)
        Me.Cursor = Cursors.Default
        Me.Enabled = True
        Refresh_GUI()
    End Sub

#End Region

End Class
End Namespace
