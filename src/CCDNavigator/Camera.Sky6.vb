' Releases the three Sky6 automation COM objects held by the Camera form, discarding any exception
' raised while doing so.
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports FO = Microsoft.VisualBasic.FileIO

Namespace CCDNavigator
Partial Public Class Camera
    Inherits System.Windows.Forms.Form
#Const SkyMap = True

    ' Release Sky6 Automation Task
    Private Sub ReleaseSky6()
        ' Each release has its own Try, so a failure on one object, such as a Nothing reference,
        ' does not stop the remaining objects from being released.
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(SkyChart)
        Catch ex As Exception

        End Try
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(SkyScope)
        Catch ex As Exception

        End Try
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(SkyFOVI)
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
