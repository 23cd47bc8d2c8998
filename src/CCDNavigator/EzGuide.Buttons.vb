' Holds the button handlers and shared state of the EzGuide form. Each button sets a numeric
' RetCode and then closes the form, and most of them first close the pane in
' Main.Cascade(Main.NextPane). Preview works out the target position from the chart centre and the
' FOVI offsets, then opens a DSS pane in that same slot. ReleaseSky6 frees the TheSky6 COM objects
' that the form holds.
Imports System.Runtime.InteropServices

Namespace CCDNavigator
Partial Public Class EzGuide
    Inherits System.Windows.Forms.Form

#Region "Class Variables"
    ''' <summary>
    ''' Result read after the form closes: 2 from Cancel, 4 from either Restart, 5 from Refresh, 6
    ''' from Done, 7 from Next or Continue.
    ''' </summary>
    Dim RetCode As String
    Dim DSX As DSO
    Dim FOV_Name
    ' TheSky6 FOVI property slots and values, and the chart's display mode slot and pole-up value.
    Dim FOV_Angle = 1
    Dim FOV_EW_Offset = 3
    Dim FOV_NS_Offset = 4
    Dim FOV_Active = 0
    Dim FOV_Reference = 2
    Dim FOV_Off = 0
    Dim FOV_On = 1
    Dim FOV_Screen = 0
    Dim Chart_Display_Mode = 10
    Dim Chart_Pole_Up = 1
    Dim Sky6Chart
    Dim Sky6FOVI
    Dim Sky6Scope
    Dim Sky6DataWizard
    Dim Sky6Utils
    Dim StarList
    Dim PoleUpMode
    Dim FieldSize, LastAngle As Double
    ' A query of 1000 stars is run again one magnitude brighter, so 999 stars at most are kept.
    Dim GuideStar(999), RangeStar(999) As GStar_Class
    Dim GuideStarCount, RangeStarCount As Integer

#End Region

#Region "Class Methods"

    ''' <summary>
    ''' Each step has its own Try, so a wait screen that is already closed or a COM field still
    ''' Nothing (ReleaseComObject throws on Nothing) does not stop the remaining releases.
    ''' </summary>
    Sub ReleaseSky6()
        Try
            WaitScreen.Close()
        Catch ex As Exception

        End Try
        Try
            Marshal.ReleaseComObject(Sky6Chart)
        Catch ex As Exception

        End Try
        Try
            Marshal.ReleaseComObject(Sky6FOVI)
        Catch ex As Exception

        End Try
        Try
            Marshal.ReleaseComObject(Sky6Scope)
        Catch ex As Exception

        End Try
        Try
            Marshal.ReleaseComObject(Sky6DataWizard)
        Catch ex As Exception

        End Try
        Try
            Marshal.ReleaseComObject(Sky6Utils)
        Catch ex As Exception

        End Try
        Try
            Marshal.ReleaseComObject(StarList)
        Catch ex As Exception

        End Try
        Sky6Chart = Nothing
        Sky6FOVI = Nothing
        Sky6DataWizard = Nothing
        StarList = Nothing
    End Sub

    Private Sub RefreshButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshButton.Click

        ' Nomatch 
        RetCode = 5
        Me.Close()

    End Sub


    Private Sub EzGuide_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With Main
            ' Centres this form over Main, for example Main at X=100 with width 800 and this form
            ' 400 wide gives a left edge of 100+400-200 = 300.
            Me.DesktopBounds = New Rectangle((.Location.X + .Size.Width / 2) - (Me.Size.Width / 2), (.Location.Y + .Size.Height / 2) - (Me.Size.Height / 2), Me.Size.Width, Me.Size.Height)

        End With

    End Sub

    Private Sub DoneButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoneButton.Click

        ' Centre At requested
        RetCode = 6
        Me.Close()

    End Sub

    Private Sub NextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextButton.Click

        Try
            ' The slot may be empty or already closed, so a failure is ignored and the result code
            ' is still set.
            Main.Cascade(Main.NextPane).Close()
        Catch Ex As Exception
        End Try
        RetCode = 7
        Me.Close()

    End Sub

    Private Sub RestartButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestartButton.Click

        Try
            Main.Cascade(Main.NextPane).Close()
        Catch Ex As Exception
        End Try
        RetCode = 4
        Me.Close()

    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyCancelButton.Click
        Try
            Main.Cascade(Main.NextPane).Close()
        Catch Ex As Exception
        End Try
        RetCode = 2
        Me.Close()

    End Sub

    Private Sub PreviewButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewButton.Click

        Dim D_S_O As New DSO
        D_S_O.Init()
        D_S_O.Id = DSX.Id

        ' Shifts the chart's right ascension by the east-west offset divided by 15, then by 60,
        ' then by the cosine of the declination, so the shift grows toward the pole, for example
        ' offset 30 at declination 60 gives 30/15/60/0.5 = 0.0667.
        D_S_O.RA = Sky6Chart.RightAscension - (((Sky6FOVI.Property(FOV_Name, 0, FOV_EW_Offset) / 15) / 60) / Math.Cos((Sky6Chart.Declination * Math.PI) / 180))
        ' The north-south offset is only divided by 60 before it is subtracted from the
        ' declination.
        D_S_O.DC = Sky6Chart.Declination - (Sky6FOVI.Property(FOV_Name, 0, FOV_NS_Offset) / 60)

        D_S_O.PA = Utils.Range(Sky6FOVI.Property(FOV_Name, 0, FOV_Angle))

        Try
            Main.Cascade(Main.NextPane).Close()
        Catch Ex As Exception
        End Try

        Dim DSS As New DSS
        Main.Cascade(Main.NextPane) = DSS
        Main.Cascade(Main.NextPane).Init(D_S_O)
        ' Setting TopMost on and then off brings the new pane to the front without keeping it
        ' above other windows.
        Main.Cascade(Main.NextPane).TopMost = True
        Main.Cascade(Main.NextPane).TopMost = False

    End Sub

    ''' <summary>
    ''' Element type of the GuideStar and RangeStar arrays, one catalogue star per entry.
    ''' </summary>
    Public Class GStar_Class

        Public SAO As String
        Public Mag As Double


        Public RA As Double
        Public DC As Double
        Public DX As Double
        Public AG As Double

    End Class

    ''' <summary>
    ''' Gives the same result as Next.
    ''' </summary>
    Private Sub ContinueButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContinueButton.Click
        Try
            Main.Cascade(Main.NextPane).Close()
        Catch Ex As Exception
        End Try
        RetCode = 7
        Me.Close()

    End Sub

    ''' <summary>
    ''' Gives the same result as RestartButton.
    ''' </summary>
    Private Sub RestartButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestartButton2.Click
        Try
            Main.Cascade(Main.NextPane).Close()
        Catch Ex As Exception
        End Try
        RetCode = 4
        Me.Close()

    End Sub

#End Region

End Class
End Namespace
