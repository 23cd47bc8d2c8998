' Keeps its own copy of the camera's exposure plan (sequence type, cycle count, initial series,
' and each filter's binning, seconds and frame count), works out how long that plan takes, and
' fills a given time with it. Init copies every setting from the shared Camera object and must run
' before TimeUsed or SetLRGB, because the Filter entries start as Nothing. TimeUsed turns frame
' counts, exposure seconds, download times and the Camera overhead percentage into days, and
' ExposeUntil adds that to ExposeFrom. SetLRGB keeps adding frames or cycles until TimeUsed passes
' Duration, then takes one step back.
Option Strict Off
Option Explicit On

Namespace CCDNavigator
Public Class CamObj
    Public Class Filter_Class
        ''' <summary>
        ''' TimeUsed only counts filters whose Bin is 1, 2 or 3, and picks the download time that
        ''' matches the binning.
        ''' </summary>
        Public Bin As Integer = 1 'BinX
        Public Secs As Double = 600
        Public Count As Integer = 0
    End Class
    Public SeqType As String = "Staircase" 'Staircase or Shuffle
    Public SeqCycles As Integer = 1
    Public InitialSeries As String = "LRGB"
    ''' <summary>
    ''' The array has indexes 0 to 10, but Init fills only 0 to 9 from Camera.Filter.
    ''' </summary>
    Public Filter(10) As Filter_Class
    Public DelayStartTime As Boolean = False
    ''' <summary>
    ''' Has the same unit as TimeUsed's result, which is days, because ExposeUntil adds the two
    ''' together.
    ''' </summary>
    Public ExposeFrom As Double = Session.SessStart
    ''' <summary>
    ''' Recomputed on each call, so it follows any later change to counts, cycles or ExposeFrom.
    ''' </summary>
    Public Function ExposeUntil() As Double
        Return ExposeFrom + TimeUsed()
    End Function
    ''' <summary>
    ''' Creates new Filter_Class objects and copies the values into them, so later count changes
    ''' here leave Camera.Filter unchanged.
    ''' </summary>
    Sub Init()
        SeqType = Camera.SeqType
        SeqCycles = Camera.SeqCycles
        InitialSeries = Camera.InitialSeries
        For I As Integer = 0 To 9
            Dim N As New Filter_Class
            Filter(I) = N
            Filter(I).Bin = Camera.Filter(I).Bin
            Filter(I).Secs = Camera.Filter(I).Secs
            Filter(I).Count = Camera.Filter(I).Count
        Next I
        DelayStartTime = False
        ' Every Init puts the start back at the session start and clears the delay flag.
        ExposeFrom = Session.SessStart
    End Sub
    Function TimeUsed() As Double
        Dim T As Double = 0
        For I As Integer = 0 To Camera.FilterCount - 1
            ' Each frame costs its exposure plus the download time for its binning, e.g. Count 10,
            ' Secs 300 and Download1x1 20 give 3200 seconds.
            If Filter(I).Bin = 1 Then T += Filter(I).Count * (Filter(I).Secs + IIf(Filter(I).Count > 0, Camera.Download1x1, 0))
            If Filter(I).Bin = 2 Then T += Filter(I).Count * (Filter(I).Secs + IIf(Filter(I).Count > 0, Camera.Download2x2, 0))
            If Filter(I).Bin = 3 Then T += Filter(I).Count * (Filter(I).Secs + IIf(Filter(I).Count > 0, Camera.Download3x3, 0))
        Next I
        ' Scales by cycles and overhead percent, then converts seconds to days, e.g. T 3200,
        ' SeqCycles 2 and Overhead 10 give 2*3200*1.1/86400 ≈ 0.0815 days.
        TimeUsed = SeqCycles * T * (1 + Camera.Overhead / 100) / 86400
    End Function
    ''' <summary>
    ''' Duration is in days because it is compared with TimeUsed; every count is cleared first, so
    ''' the result depends only on Duration and the current settings.
    ''' </summary>
    Sub SetLRGB(ByVal Duration As Double)
        For I As Integer = 0 To Camera.FilterCount - 1
            Filter(I).Count = 0
        Next I
        SeqCycles = 1
        ' "ZERO" leaves every count at zero with a single cycle.
        If InitialSeries = "ZERO" Then Exit Sub
        ' A DSLR plan uses only filter 0: the count grows until the time is exceeded, then drops
        ' by one.
        If Camera.CamType = "DSLR" Then
            SeqCycles = 1
            While TimeUsed() <= Duration
                Filter(0).Count += 1
            End While
            Filter(0).Count -= 1
            If Filter(0).Count < 0 Then Filter(0).Count = 0
        End If
        If Camera.CamType = "CCD" Then
            ' A value of -1 means no filter has that priority; if several filters share a
            ' priority, the last index wins.
            Dim FilterL As Integer = -1
            Dim FilterR As Integer = -1
            Dim FilterG As Integer = -1
            Dim FilterB As Integer = -1
            Dim FilterS As Integer = -1
            Dim FilterO As Integer = -1
            Dim FilterH As Integer = -1
            For I As Integer = 0 To Camera.FilterCount - 1
                If Camera.Filter(I).Priority = 9 Then FilterL = I
                If Camera.Filter(I).Priority = 8 Then FilterR = I
                If Camera.Filter(I).Priority = 7 Then FilterG = I
                If Camera.Filter(I).Priority = 6 Then FilterB = I
                If Camera.Filter(I).Priority = 5 Then FilterS = I
                If Camera.Filter(I).Priority = 4 Then FilterO = I
                If Camera.Filter(I).Priority = 3 Then FilterH = I
            Next I
            ' Staircase keeps one cycle and grows the frame count; Shuffle fixes the counts per
            ' cycle and grows the number of cycles instead.
            If InitialSeries = "L" Then
                If FilterL = -1 Then Exit Sub
                If SeqType = "Staircase" Then
                    SeqCycles = 1
                    Filter(FilterL).Count = 0
                    While TimeUsed() <= Duration
                        Filter(FilterL).Count += 1
                    End While
                    Filter(FilterL).Count -= 1
                    If Filter(FilterL).Count < 0 Then Filter(FilterL).Count = 0
                End If
                If SeqType = "Shuffle" Then
                    ' Starting at zero cycles, if one cycle fits but two do not, the loop stops at
                    ' 2 and steps back to 1; if none fits, it stops at 1 and steps back to 0.
                    SeqCycles = 0
                    Filter(FilterL).Count = 1
                    While TimeUsed() <= Duration
                        SeqCycles += 1
                    End While
                    SeqCycles -= 1
                    If SeqCycles < 0 Then SeqCycles = 0
                End If
            End If
            If InitialSeries = "RGB" Then
                ' If any of the three colour filters is missing, the method exits with every count
                ' still zero.
                If FilterG = -1 Or FilterR = -1 Or FilterB = -1 Then Exit Sub
                If SeqType = "Staircase" Then
                    SeqCycles = 1
                    While TimeUsed() <= Duration
                        Filter(FilterG).Count += 1
                        Filter(FilterR).Count += 1
                        Filter(FilterB).Count += 1
                    End While
                    Filter(FilterG).Count -= 1
                    Filter(FilterR).Count -= 1
                    Filter(FilterB).Count -= 1
                    If Filter(FilterG).Count < 0 Then Filter(FilterG).Count = 0
                    If Filter(FilterR).Count < 0 Then Filter(FilterR).Count = 0
                    If Filter(FilterB).Count < 0 Then Filter(FilterB).Count = 0
                End If
                If SeqType = "Shuffle" Then
                    SeqCycles = 0
                    Filter(FilterG).Count = 1
                    Filter(FilterR).Count = 1
                    Filter(FilterB).Count = 1
                    While TimeUsed() <= Duration
                        SeqCycles += 1
                    End While
                    SeqCycles -= 1
                    If SeqCycles < 0 Then SeqCycles = 0
                End If
            End If
            If InitialSeries = "LRGB" Then
                If FilterL = -1 Or FilterG = -1 Or FilterR = -1 Or FilterB = -1 Then Exit Sub
                If SeqType = "Staircase" Then
                    SeqCycles = 1
                    ' Luminance grows three frames for each colour step, which sets the colour
                    ' counts; the loop exits once the plan is over time.
                    While TimeUsed() <= Duration
                        Filter(FilterL).Count += 3
                        Filter(FilterG).Count += 1
                        Filter(FilterR).Count += 1
                        Filter(FilterB).Count += 1
                    End While
                    ' Luminance is then rebuilt from zero to fill whatever the colour frames
                    ' leave; if the colour frames alone already exceed Duration, it ends at zero.
                    Filter(FilterL).Count = 0
                    While TimeUsed() <= Duration
                        Filter(FilterL).Count += 1
                    End While
                    Filter(FilterL).Count -= 1
                    If Filter(FilterL).Count < 0 Then Filter(FilterL).Count = 0
                    ' Trims each colour by one when luminance falls more than three short of their
                    ' total or is zero, e.g. colours at 5 each with luminance 8 (8 < 12) drop to
                    ' 4.
                    If Filter(FilterL).Count < Filter(FilterG).Count + Filter(FilterR).Count + Filter(FilterB).Count - 3 Or Filter(FilterL).Count = 0 Then
                        Filter(FilterG).Count -= 1
                        Filter(FilterR).Count -= 1
                        Filter(FilterB).Count -= 1
                    End If
                    If Filter(FilterG).Count < 0 Then Filter(FilterG).Count = 0
                    If Filter(FilterR).Count < 0 Then Filter(FilterR).Count = 0
                    If Filter(FilterB).Count < 0 Then Filter(FilterB).Count = 0
                    ' Luminance is refilled after the colour trim, so the time the trim freed goes
                    ' to luminance.
                    Filter(FilterL).Count = 0
                    While TimeUsed() <= Duration
                        Filter(FilterL).Count += 1
                    End While
                    Filter(FilterL).Count -= 1
                    If Filter(FilterL).Count < 0 Then Filter(FilterL).Count = 0
                End If
                If SeqType = "Shuffle" Then
                    SeqCycles = 0
                    Filter(FilterL).Count = 3
                    Filter(FilterG).Count = 1
                    Filter(FilterR).Count = 1
                    Filter(FilterB).Count = 1
                    While TimeUsed() <= Duration
                        SeqCycles += 1
                    End While
                    SeqCycles -= 1
                    If SeqCycles < 0 Then SeqCycles = 0
                End If
            End If
            If InitialSeries = "NB" Then
                ' Narrowband uses the filters with priorities 5, 4 and 3, and exits if any of them
                ' is missing.
                If FilterS = -1 Or FilterO = -1 Or FilterH = -1 Then Exit Sub
                If SeqType = "Staircase" Then
                    SeqCycles = 1
                    While TimeUsed() <= Duration
                        Filter(FilterS).Count += 1
                        Filter(FilterO).Count += 1
                        Filter(FilterH).Count += 1
                    End While
                    Filter(FilterS).Count -= 1
                    Filter(FilterO).Count -= 1
                    Filter(FilterH).Count -= 1
                    If Filter(FilterS).Count < 0 Then Filter(FilterS).Count = 0
                    If Filter(FilterO).Count < 0 Then Filter(FilterO).Count = 0
                    If Filter(FilterH).Count < 0 Then Filter(FilterH).Count = 0
                End If
                If SeqType = "Shuffle" Then
                    SeqCycles = 0
                    Filter(FilterS).Count = 1
                    Filter(FilterO).Count = 1
                    Filter(FilterH).Count = 1
                    While TimeUsed() <= Duration
                        SeqCycles += 1
                    End While
                    SeqCycles -= 1
                    If SeqCycles < 0 Then SeqCycles = 0
                End If
            End If
            ' Uses only the priority-3 filter, with the same Staircase and Shuffle fitting as the
            ' "L" series.
            If InitialSeries = "H" Then
                If FilterH = -1 Then Exit Sub
                If SeqType = "Staircase" Then
                    SeqCycles = 1
                    Filter(FilterH).Count = 0
                    While TimeUsed() <= Duration
                        Filter(FilterH).Count += 1
                    End While
                    Filter(FilterH).Count -= 1
                    If Filter(FilterH).Count < 0 Then Filter(FilterH).Count = 0
                End If
                If SeqType = "Shuffle" Then
                    SeqCycles = 0
                    Filter(FilterH).Count = 1
                    While TimeUsed() <= Duration
                        SeqCycles += 1
                    End While
                    SeqCycles -= 1
                    If SeqCycles < 0 Then SeqCycles = 0
                End If
            End If
        End If
    End Sub
End Class
End Namespace
