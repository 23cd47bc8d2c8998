' Stand-ins for the camera programs' COM objects (MaxIm.Document and CCDSoft.Camera). They are NOT
' the real programs and do no image work: they keep what is set so that the code can run.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices

Namespace MaxIm

' A document remembers its size and file. Measurements read as zero, and SaveFile writes the opened
' file (an empty file when none was opened).
<ProgId("MaxIm.Document")> Public Class Document
    Public XSIZE, YSIZE As Integer
    Dim FileName As String

    Public Sub Openfile(ByVal Path As String)
        FileName = Path
    End Sub

    Public Sub AlignImages(ByVal Reference As Integer, ByVal Method As Integer)
    End Sub

    Public Sub CombineImages(ByVal A As Object, ByVal B As Object, ByVal C As Object, ByVal D As Object)
    End Sub

    Public Function CalcAreaInfo(ByVal Left As Integer, ByVal Top As Integer, ByVal Right As Integer, ByVal Bottom As Integer) As Double()
        Return New Double(9) {}
    End Function

    Public Sub CombineColor(ByVal A As Object, ByVal B As Object, ByVal R As String, ByVal G As String, ByVal Bl As String, ByVal L As String)
    End Sub

    Public Sub ColorBalance(ByVal R As Double, ByVal G As Double, ByVal B As Double)
    End Sub

    Public Sub ColorSmooth(ByVal A As Object, ByVal B As Object, ByVal C As Object)
    End Sub

    Public Sub SaveFile(ByVal Path As String, ByVal A As Object, ByVal B As Object, ByVal C As Object)
        If FileName = "" Then File.WriteAllBytes(Path, New Byte() {}) Else File.Copy(FileName, Path, True)
    End Sub

    Public Sub Close()
        FileName = Nothing
    End Sub
End Class

End Namespace

Namespace CCDSoft

' The camera's LRGB settings and filter names, kept as set (Shared: there is one camera program).
' An unset LRGB row reads as 8 zeros, an unset filter name as "".
<ProgId("CCDSoft.Camera")> Public Class Camera
    Public Shared ColorSeries As Integer
    Shared Rows As New Dictionary(Of Integer, Object)
    Shared Names As New Dictionary(Of Integer, String)

    Public Property LRGBArray(ByVal I As Integer) As Object
        Get
            If Not Rows.ContainsKey(I) Then Rows(I) = New Double(7) {}
            Return Rows(I)
        End Get
        Set(ByVal Value As Object)
            Rows(I) = Value
        End Set
    End Property

    Public Property szFilterName(ByVal I As Integer) As String
        Get
            Dim V As String = ""
            Names.TryGetValue(I, V)
            Return V
        End Get
        Set(ByVal Value As String)
            Names(I) = Value
        End Set
    End Property
End Class

End Namespace
