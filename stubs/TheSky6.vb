' Stand-ins for the planetarium program's COM objects (TheSky6.StarChart, MyFOVs, RASCOMTele,
' DataWizard, Utils). They are NOT the real program and they are not rebuilt: each keeps what is set
' and answers from it, so that the code can run. The state is Shared because every CreateObject
' reaches the one running program.
Imports System.Collections.Generic
Imports System.Runtime.InteropServices

Namespace TheSky6

<ProgId("TheSky6.StarChart")> Public Class StarChart
    Public Shared RightAscension, Declination, FieldOfView, Rotation As Double
    Public Shared WidthInPixels, HeightInPixels As Integer
    Shared Doc As New Dictionary(Of Integer, Object)

    ' Unset document properties read as Nothing. Property 1 is the site longitude (west positive).
    Public Property DocumentProperty(ByVal N As Integer) As Object
        Get
            Dim V As Object = Nothing
            Doc.TryGetValue(N, V)
            Return V
        End Get
        Set(ByVal Value As Object)
            Doc(N) = Value
        End Set
    End Property

    Public Sub Refresh()
    End Sub

    ' Finds a name among the stars held by the DataWizard; an unknown name throws. The chart does
    ' not move.
    Public Sub Find(ByVal Name As String)
        If DataWizard.Stars.Find(Function(S) S.Name = Name) Is Nothing Then Throw New ArgumentException("Object not found: " & Name)
    End Sub

    ' Answers with the point at the chart centre.
    Public Function ClickFind(ByVal X As Integer, ByVal Y As Integer) As ObjectList
        Dim L As New ObjectList
        L.Items.Add(New SkyObject With {.Name = "", .RA = RightAscension, .Dec = Declination})
        Return L
    End Function
End Class

' One FOV indicator to start with, switched on (property 0 = 1), so that it can be chosen.
<ProgId("TheSky6.MyFOVs")> Public Class MyFOVs
    Public Shared Names As New List(Of String)(New String() {"FOVI 1"})
    Shared Props As New Dictionary(Of String, Object) From {{"FOVI 1|0", 1}}

    Public ReadOnly Property Count() As Integer
        Get
            Return Names.Count
        End Get
    End Property

    Public ReadOnly Property Name(ByVal I As Integer) As String
        Get
            Return Names(I)
        End Get
    End Property

    ' Unset properties read as 0.
    Public Property [Property](ByVal FOV As String, ByVal Item As Integer, ByVal N As Integer) As Object
        Get
            Dim V As Object = 0
            Props.TryGetValue(FOV & "|" & N, V)
            Return V
        End Get
        Set(ByVal Value As Object)
            Props(FOV & "|" & N) = Value
        End Set
    End Property
End Class

' The telescope never moves by itself: a slew completes at once (IsSlewComplete answers SlewComplete,
' 1 unless set), and GetAzAlt leaves dAz and dAlt as they were set.
<ProgId("TheSky6.RASCOMTele")> Public Class RASCOMTele
    Public Shared IsConnected As Integer
    Public Shared dAz, dAlt, dRa, dDec As Double
    Public Shared SlewComplete As Integer = 1

    Public Sub Connect()
        IsConnected = 1
    End Sub

    Public Sub Disconnect()
        IsConnected = 0
    End Sub

    Public Sub GetAzAlt()
    End Sub

    Public Function IsSlewComplete() As Integer
        Return SlewComplete
    End Function

    Public Sub SlewToRaDec(ByVal Ra As Double, ByVal Dec As Double, ByVal Name As String)
        dRa = Ra
        dDec = Dec
    End Sub

    Public Sub Sync(ByVal Ra As Double, ByVal Dec As Double, ByVal Name As String)
        dRa = Ra
        dDec = Dec
    End Sub
End Class

Public Class SkyObject
    Public Name As String
    Public RA, Dec, Mag As Double
End Class

' What a query or a click returns: Property(n) of the entry at Index (0 name, 56 RA, 57 Dec, 65 Mag).
Public Class ObjectList
    Public Items As New List(Of SkyObject)
    Public Index As Integer

    Public ReadOnly Property Count() As Integer
        Get
            Return Items.Count
        End Get
    End Property

    Public ReadOnly Property [Property](ByVal N As Integer) As Object
        Get
            Select Case N
                Case 0 : Return Items(Index).Name
                Case 56 : Return Items(Index).RA
                Case 57 : Return Items(Index).Dec
                Case 65 : Return Items(Index).Mag
            End Select
            Return Nothing
        End Get
    End Property
End Class

' The star list starts empty; whatever is put in Stars is what every query returns.
<ProgId("TheSky6.DataWizard")> Public Class DataWizard
    Public Shared Stars As New List(Of SkyObject)
    Public Path As String

    Public Sub Open()
    End Sub

    Public Function RunQuery() As ObjectList
        Dim L As New ObjectList
        L.Items.AddRange(Stars)
        Return L
    End Function
End Class

<ProgId("TheSky6.Utils")> Public Class Utils
    ' Hour angle in hours (-12 to 12, negative east) = local sidereal time - RA. The longitude is
    ' the chart's document property 1 (west positive), 0 when unset.
    Public Function ComputeHourAngle(ByVal RA As Double) As Double
        Dim GMST As Double = 18.697374558 + 24.06570982441908 * Date.UtcNow.Subtract(New Date(2000, 1, 1, 12, 0, 0)).TotalDays
        Dim H As Double = (GMST - CDbl(New StarChart().DocumentProperty(1)) / 15 - RA) Mod 24
        If H < -12 Then H += 24
        If H >= 12 Then H -= 24
        Return H
    End Function
End Class

End Namespace
