Option Explicit On
Imports System.Data.SqlClient
Imports ChartFX.WinForms
Imports RestoreState
Imports System.Math
Imports SyD.Shareware.Registration

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Dark_Start As Object
    Public Dark_End As Object
    Private DSE_N_Objs As Object

    Public oFS As Object


#Region "    0.2 * MyTargets integration"

    '0.2 ------------------------------------------------------------- MyTargets integration ---

    Public Sub Check_MyTargets()
        'following code part imports data from any available MyTargets.txt file
        If oFS.FileExists(MyTargets_File) Then
            Dim vSource As Object
            Dim Display_Eph As Object
            Dim MyTargets_LinesOut As Object
            Dim k As Object
            Dim h As Object

            vSource = My.Computer.FileSystem.ReadAllText(MyTargets_File)
            Display_Eph = ""
            k = 0
            ' to preserve only target numbers [xxxx] with [] around
            MyTargets_LinesOut = ""
            ' Wraps each line in brackets, so "12" CRLF "34" CRLF becomes "[12][34]". LF-only
            ' endings and a last line with no line break after it are closed too. An empty file
            ' matches nothing.
            For k = 1 To Len(vSource)
                If k = 1 Then
                    MyTargets_LinesOut = MyTargets_LinesOut + "["
                End If
                If Mid(vSource, k, 1) = vbCr Then
                    MyTargets_LinesOut = MyTargets_LinesOut + "]"
                ElseIf Mid(vSource, k, 1) = vbLf Then
                    If k = 1 OrElse Mid(vSource, k - 1, 1) <> vbCr Then
                        MyTargets_LinesOut = MyTargets_LinesOut + "]"
                    End If
                    If k < Len(vSource) Then
                        MyTargets_LinesOut = MyTargets_LinesOut + "["
                    End If
                Else
                    MyTargets_LinesOut = MyTargets_LinesOut + Mid(vSource, k, 1)
                End If
            Next
            If Len(vSource) > 0 Then
                If Mid(vSource, Len(vSource), 1) <> vbCr And Mid(vSource, Len(vSource), 1) <> vbLf Then
                    MyTargets_LinesOut = MyTargets_LinesOut + "]"
                End If
            End If
            vSource = MyTargets_LinesOut
            ' to select only targets currently visible
            For k = 0 To DSE_N_Objs - 1
                ' The brackets make the match exact, so ID 12 does not match a line "123".
                If InStr(vSource, "[" + DSE_ID(k) + "]") > 0 Then
                    ' to compute time to go above the elevation limit
                    h = Transit(DSE_RA(k), DSE_DC(k), Filter_Elevation, 0)
                    ' If the rise time falls before dusk, it is moved forward by 0.9972222, just
                    ' under one day, to test the next crossing instead.
                    If h < Dark_Start Then
                        h = h + 0.9972222
                    End If
                    ' Both dark-period bounds are inclusive.
                    If h >= Dark_Start And h <= Dark_End Then
                        Display_Eph = Display_Eph + (DSE_ID(k) + ControlChars.CrLf)
                    End If
                End If
            Next k
            ' The message appears only when at least one target qualifies.
            If Not Display_Eph = "" Then
                MsgBox("MyTargets available:" + ControlChars.CrLf + ControlChars.CrLf + Display_Eph)
            End If
        End If
    End Sub

    '''' 0.2 --------------------------------------------------- MyTargets integration -----------

#End Region

End Class
End Namespace
