' Saves the current observing session as plan files and, depending on Site_Acquisition, exports it
' to an acquisition program. Save_Session always writes the Display_Session text to
' CCDN-<Name>.txt in Session_Plan_Folder first. For CCDSoft it fills the camera's four LRGB
' channel arrays over COM. For MaxImDL it writes one .seq file per target, for ACP it writes a
' directive script to the same .txt path, and for CCDAP it hands off to Write_Session_XML. It
' relies on the form's shared Session, S_Target, Camera, oFS and Sequence fields and on
' Find_Filter_Slot.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Math
Imports Microsoft.Win32
Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Write current session to plan file"
    ''' <summary>
    ''' Name is built into every output file name. The function shows a message box and returns
    ''' False on the first open or write failure, and returns True otherwise.
    ''' </summary>
    Public Function Save_Session(ByVal Name) ' Write the current session to a new plan in the session folder by Camera
        Dim MyFile
        Try
            MyFile = oFS.OpenTextFile(Session_Plan_Folder + "\CCDN-" + Name + ".txt", 2, 1)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

        ' The text from Display_Session is written as it is, so whatever Display_Session formats
        ' becomes the generic plan file for every acquisition choice.
        Dim Mytext As Object = Display_Session()

        Try
            MyFile.Write(Mytext)
        Catch ex As Exception
            MsgBox(ex.Message)
            ' The file is closed before the early return so the handle is not left open after a
            ' failed write.
            MyFile.Close()
            Return False
        End Try
        MyFile.Close()
        'Call CCD Automation
        If Site_Acquisition = "CCDSoft" Then
            Dim MyCamera, FilterWheelL, FilterWheelR, FilterWheelG, FilterWheelB
            Dim LRGBArrayL, LRGBArrayR, LRGBArrayG, LRGBArrayB, Mydouble
            Dim LRGBIndex, LRGBFloor, LRGBExposureSecDouble, LRGBBin, LRGBRepeatCount, LRGBWait, LRGBIndexCount, LRGBCount
            Dim a, b

            ' These are the LRGBArray indexes used to read and write the L, R, G and B channels.
            FilterWheelL = 1 : FilterWheelR = 2 : FilterWheelG = 3 : FilterWheelB = 4

            LRGBIndex = 0
            ' These names are used only as positions 0 to 7 in each channel array. Slot 0 holds
            ' whole minutes, 1 the leftover seconds, 2 Mydouble, 3 and 4 the bin, 5 the filter
            ' slot, 6 a 0/1 used flag and 7 the frame count.
            LRGBFloor = 1 : LRGBExposureSecDouble = 2 : LRGBBin = 3 : LRGBRepeatCount = 4
            LRGBWait = 5 : LRGBIndexCount = 6 : LRGBCount = 7
            ' This value goes into slot 2 of every channel whether or not the channel is used.
            Mydouble = 3.0


            For a = 0 To Session.N_S_Targets - 1
                ' The user is asked once per target. The Return True below ends the function after
                ' the first target accepted, so only that target reaches CCDSoft, and declined
                ' targets are skipped.
                If MsgBox("Export " + S_Target(a).ID + " to CCDSoft?", vbYesNo) = vbYes Then
                    Try
                        ' The camera is created late-bound, so if creation fails the whole save
                        ' returns False, even though the .txt plan was already written.
                        MyCamera = CreateObject("CCDSoft.Camera")
                    Catch ex As Exception
                        MsgBox("CCDSoft not installed")
                        Return False
                    End Try
                    ' The current channel arrays are read so they can be edited locally and then
                    ' assigned back once all four channels are filled.
                    LRGBArrayL = MyCamera.LRGBArray(FilterWheelL)
                    LRGBArrayR = MyCamera.LRGBArray(FilterWheelR)
                    LRGBArrayG = MyCamera.LRGBArray(FilterWheelG)
                    LRGBArrayB = MyCamera.LRGBArray(FilterWheelB)

                    ' The target's Repeat count becomes the camera's color series count.
                    MyCamera.ColorSeries = S_Target(a).Repeat
                    ' Each channel starts unused: zero time, bin 1, flag 0, count 0, and the wheel
                    ' slot of the camera's own L filter.
                    LRGBArrayL(LRGBIndex) = CDbl(0)
                    LRGBArrayL(LRGBFloor) = CDbl(0)
                    LRGBArrayL(LRGBExposureSecDouble) = CDbl(Mydouble)
                    LRGBArrayL(LRGBBin) = 1
                    LRGBArrayL(LRGBRepeatCount) = 1
                    LRGBArrayL(LRGBWait) = Find_Filter_Slot(Camera.L_Fltr)
                    LRGBArrayL(LRGBIndexCount) = 0
                    LRGBArrayL(LRGBCount) = 0
                    For b = 0 To S_Target(a).N_Sets - 1
                        If S_Target(a).Filter(b) = Camera.L_Fltr Then
                            ' A matching set splits its exposure into minutes and seconds, so
                            ' Exposure 150 gives slot 0 = 2 and slot 1 = 30. If several sets use
                            ' this filter, the last one wins.
                            LRGBArrayL(LRGBIndex) = CDbl(Math.Floor(S_Target(a).Exposure(b) / 60))
                            LRGBArrayL(LRGBFloor) = CDbl(S_Target(a).Exposure(b) - (60 * Math.Floor(S_Target(a).Exposure(b) / 60)))
                            LRGBArrayL(LRGBBin) = S_Target(a).Bin(b)
                            LRGBArrayL(LRGBRepeatCount) = S_Target(a).Bin(b)
                            LRGBArrayL(LRGBWait) = Find_Filter_Slot(S_Target(a).Filter(b))
                            LRGBArrayL(LRGBIndexCount) = 1
                            LRGBArrayL(LRGBCount) = S_Target(a).Count(b)
                        End If
                    Next b
                    ' The R channel follows the same defaults and overwrite rule as L, keyed on
                    ' Camera.R_Fltr.
                    LRGBArrayR(LRGBIndex) = CDbl(0)
                    LRGBArrayR(LRGBFloor) = CDbl(0)
                    LRGBArrayR(LRGBExposureSecDouble) = CDbl(Mydouble)
                    LRGBArrayR(LRGBBin) = 1
                    LRGBArrayR(LRGBRepeatCount) = 1
                    LRGBArrayR(LRGBWait) = Find_Filter_Slot(Camera.R_Fltr)
                    LRGBArrayR(LRGBIndexCount) = 0
                    LRGBArrayR(LRGBCount) = 0
                    For b = 0 To S_Target(a).N_Sets - 1
                        If S_Target(a).Filter(b) = Camera.R_Fltr Then
                            LRGBArrayR(LRGBIndex) = CDbl(Math.Floor(S_Target(a).Exposure(b) / 60))
                            LRGBArrayR(LRGBFloor) = CDbl(S_Target(a).Exposure(b) - (60 * Math.Floor(S_Target(a).Exposure(b) / 60)))
                            LRGBArrayR(LRGBBin) = S_Target(a).Bin(b)
                            LRGBArrayR(LRGBRepeatCount) = S_Target(a).Bin(b)
                            LRGBArrayR(LRGBWait) = Find_Filter_Slot(S_Target(a).Filter(b))
                            LRGBArrayR(LRGBIndexCount) = 1
                            LRGBArrayR(LRGBCount) = S_Target(a).Count(b)
                        End If
                    Next b

                    ' The G channel follows the same pattern, keyed on Camera.G_Fltr.
                    LRGBArrayG(LRGBIndex) = CDbl(0)
                    LRGBArrayG(LRGBFloor) = CDbl(0)
                    LRGBArrayG(LRGBExposureSecDouble) = CDbl(Mydouble)
                    LRGBArrayG(LRGBBin) = 1
                    LRGBArrayG(LRGBRepeatCount) = 1
                    LRGBArrayG(LRGBWait) = Find_Filter_Slot(Camera.G_Fltr)
                    LRGBArrayG(LRGBIndexCount) = 0
                    LRGBArrayG(LRGBCount) = 0
                    For b = 0 To S_Target(a).N_Sets - 1
                        If S_Target(a).Filter(b) = Camera.G_Fltr Then
                            LRGBArrayG(LRGBIndex) = CDbl(Math.Floor(S_Target(a).Exposure(b) / 60))
                            LRGBArrayG(LRGBFloor) = CDbl(S_Target(a).Exposure(b) - (60 * Math.Floor(S_Target(a).Exposure(b) / 60)))
                            LRGBArrayG(LRGBBin) = S_Target(a).Bin(b)
                            LRGBArrayG(LRGBRepeatCount) = S_Target(a).Bin(b)
                            LRGBArrayG(LRGBWait) = Find_Filter_Slot(S_Target(a).Filter(b))
                            LRGBArrayG(LRGBIndexCount) = 1
                            LRGBArrayG(LRGBCount) = S_Target(a).Count(b)
                        End If
                    Next b

                    ' The B channel follows the same pattern, keyed on Camera.B_Fltr.
                    LRGBArrayB(LRGBIndex) = CDbl(0)
                    LRGBArrayB(LRGBFloor) = CDbl(0)
                    LRGBArrayB(LRGBExposureSecDouble) = CDbl(Mydouble)
                    LRGBArrayB(LRGBBin) = 1
                    LRGBArrayB(LRGBRepeatCount) = 1
                    LRGBArrayB(LRGBWait) = Find_Filter_Slot(Camera.B_Fltr)
                    LRGBArrayB(LRGBIndexCount) = 0
                    LRGBArrayB(LRGBCount) = 0
                    For b = 0 To S_Target(a).N_Sets - 1
                        If S_Target(a).Filter(b) = Camera.B_Fltr Then
                            LRGBArrayB(LRGBIndex) = CDbl(Math.Floor(S_Target(a).Exposure(b) / 60))
                            LRGBArrayB(LRGBFloor) = CDbl(S_Target(a).Exposure(b) - (60 * Math.Floor(S_Target(a).Exposure(b) / 60)))
                            LRGBArrayB(LRGBBin) = S_Target(a).Bin(b)
                            LRGBArrayB(LRGBRepeatCount) = S_Target(a).Bin(b)
                            LRGBArrayB(LRGBWait) = Find_Filter_Slot(S_Target(a).Filter(b))
                            LRGBArrayB(LRGBIndexCount) = 1
                            LRGBArrayB(LRGBCount) = S_Target(a).Count(b)
                        End If
                    Next b

                    ' The edited local arrays are handed back to the camera through the same
                    ' indexed property they were read from.
                    MyCamera.LRGBArray(FilterWheelL) = LRGBArrayL
                    MyCamera.LRGBArray(FilterWheelR) = LRGBArrayR
                    MyCamera.LRGBArray(FilterWheelG) = LRGBArrayG
                    MyCamera.LRGBArray(FilterWheelB) = LRGBArrayB
                    Return True
                End If
            Next a
        End If
        ' MaxImDL gets a separate CCDN-<Name>-<ID>.seq file for each target, and no user prompt is
        ' shown.
        If Site_Acquisition = "MaxImDL" Then
            Dim b, c
            For c = 0 To Session.N_S_Targets - 1
                Try
                    MyFile = oFS.OpenTextFile(Session_Plan_Folder + "\CCDN-" + Name + "-" + S_Target(c).ID + ".seq", 2, 1)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return False
                End Try
                ' Sequence is a shared field, reset per target, that numbers the slot lines
                ' starting at 1.
                Sequence = 1
                For b = 0 To S_Target(c).N_Sets - 1

                    ' Each slot line has these fields: slot number, X, filter wheel slot, 0, slot
                    ' number again, exposure, bin, and Count × Repeat. For example, Count 5 with
                    ' Repeat 3 writes 15 frames.
                    Mytext = FormatNumber(Sequence, 0) + ","
                    Mytext = Mytext + "X,"
                    Mytext = Mytext + FormatNumber(Find_Filter_Slot(S_Target(c).Filter(b)), 0) + ","
                    Mytext = Mytext + "0,"
                    Mytext = Mytext + FormatNumber(Sequence, 0) + ","
                    Mytext = Mytext + CStr(S_Target(c).Exposure(b)) + ","
                    Mytext = Mytext + FormatNumber(S_Target(c).Bin(b), 0) + ","
                    Mytext = Mytext + FormatNumber(S_Target(c).Count(b) * S_Target(c).Repeat, 0) + vbCrLf
                    ' Only the first 16 sets are written. Sequence still advances so the
                    ' truncation check after the loop can tell that sets were dropped.
                    If Sequence <= 16 Then
                        MyFile.write(Mytext)
                    End If
                    Sequence = Sequence + 1
                Next b
                ' Order is 0 when the target repeats more than once and 1 otherwise.
                If S_Target(c).Repeat > 1 Then
                    Mytext = "Order,0" + vbCrLf
                Else
                    Mytext = "Order,1" + vbCrLf
                End If
                Mytext = Mytext + "Delay,5" + vbCrLf
                Mytext = Mytext + "StartDelay,0" + vbCrLf
                Mytext = Mytext + "LockRepeat,0" + vbCrLf
                Mytext = Mytext + "LockScript,0" + vbCrLf
                Mytext = Mytext + "RepeatAll,0" + vbCrLf
                ' The doubled quotes produce ScriptAll,"" in the file, which is an empty quoted
                ' value.
                Mytext = Mytext + "ScriptAll,""""" + vbCrLf

                Try
                    MyFile.write(Mytext)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    MyFile.Close()
                    Return False
                End Try
                MyFile.Close()
                ' After the loop Sequence equals N_Sets + 1, so a value above 17 means more than
                ' 16 sets existed. Exactly 16 sets gives no warning.
                If Sequence > 17 Then
                    MsgBox("Warning: Sequence was truncated to 16 slots")
                End If
            Next c
        End If
        ' Following works for ACP and CCDAutopilot

        If Site_Acquisition = "ACP" Then
            ' ACP writes its script to the same CCDN-<Name>.txt path that was opened at the start.
            Dim a, b, c

            Try
                MyFile = oFS.OpenTextFile(Session_Plan_Folder + "\CCDN-" + Name + ".txt", 2, 1)
            Catch ex As Exception
                MsgBox(ex.Message)
                Return False
            End Try
            ' The script begins with a wait directive built from the session start date and time.
            ' The date and time are inserted as stored, with no conversion.
            Mytext = "#waituntil 1, " + Session.StartDate + " " + Session.StartTime + "  ; date and time in UTC" + vbCrLf
            MyFile.write(Mytext)
            For a = 0 To Session.N_S_Targets - 1
                ' Lines starting with a semicolon are script comments that record the repeat
                ' count.
                Mytext = ";" + vbCrLf + "; Entire sequence repeated " + FormatNumber(S_Target(a).Repeat, 0) + " times" + vbCrLf + ";" + vbCrLf
                Try
                    MyFile.write(Mytext)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    MyFile.Close()
                    Return False
                End Try
                ' Repeat is unrolled rather than expressed as a directive. Repeat 2 with 3 sets
                ' emits 6 blocks, cycling through all the sets once per repeat.
                For b = 0 To S_Target(a).Repeat - 1
                    For c = 0 To S_Target(a).N_Sets - 1
                        Mytext = ""
                        Mytext = Mytext + "#interval " + FormatNumber(S_Target(a).Exposure(c), 0) + vbCrLf
                        Mytext = Mytext + "#binning " + FormatNumber(S_Target(a).Bin(c), 0) + vbCrLf
                        Mytext = Mytext + "#repeat " + FormatNumber(S_Target(a).Count(c), 0) + vbCrLf
                        ' The position angle is formatted to one decimal place and repeated in
                        ' every block.
                        Mytext = Mytext + "#posang " + FormatNumber(S_Target(a).Angle, 1) + vbCrLf
                        Mytext = Mytext + "#filter " + S_Target(a).Filter(c) + vbCrLf
                        ' Each block ends with the target line: the ID, the RA text from Export_RA
                        ' and the DEC text from Export_DEC, separated by tabs.
                        Mytext = Mytext + S_Target(a).ID + vbTab + Export_RA(S_Target(a).RA) + vbTab + Export_DEC(S_Target(a).DC) + vbCrLf
                        Try
                            MyFile.write(Mytext)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            MyFile.Close()
                            Return False
                        End Try
                    Next c
                Next b
            Next a
            MyFile.Close()
        End If
        If Site_Acquisition = "CCDAP" Then
            ' CCDAP output comes entirely from Write_Session_XML, and its success or failure
            ' becomes this function's result.
            If Write_Session_XML(Session_Plan_Folder + "\CCDN-" + Name) = False Then
                Return False
            Else
                Return True
            End If
        End If
        ' This line is reached for MaxImDL, for ACP, for unrecognized Site_Acquisition values, and
        ' for CCDSoft when every target was declined.
        Return True
    End Function
#End Region

End Class
End Namespace
