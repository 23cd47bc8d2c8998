' Stand-in for the SyD.Shareware licensing library. It is NOT the real component and it never
' registers: no key is accepted, IsRegistered is always False and RegisteredUser is empty. It counts
' the evaluation days honestly from the first Check(), in a small per-user file named after the
' product passed to the constructor.
Imports System.IO

Namespace SyD.Shareware

Public Enum EvaluationMode
    Days
End Enum

Public Class Registration
    Public EvaluationType As EvaluationMode
    Public EvalDays As Integer
    Public AllowUseBeyondEvaluation As Boolean
    Dim Product As String
    Dim Expired As Boolean

    Public Sub New(ByVal Key1 As String, ByVal Key2 As String, ByVal Key3 As String, ByVal ProductName As String)
        Product = ProductName
    End Sub

    ' The first call writes today's date; later calls count the days from it.
    Public Sub Check()
        Dim Folder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim F As String = Path.Combine(Folder, Product & ".evaluation")
        If Not File.Exists(F) Then
            Directory.CreateDirectory(Folder)
            File.WriteAllText(F, Date.Now.Ticks.ToString)
        End If
        Expired = Date.Now.Subtract(New Date(CLng(File.ReadAllText(F)))).TotalDays >= EvalDays And Not AllowUseBeyondEvaluation
    End Sub

    Public ReadOnly Property IsRegistered() As Boolean
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property IsExpired() As Boolean
        Get
            Return Expired
        End Get
    End Property

    Public ReadOnly Property RegisteredUser() As String
        Get
            Return ""
        End Get
    End Property
End Class

End Namespace
