' Stand-in for the RestoreState.RealPosition component. It is NOT the real component: a small
' replacement that remembers where each registered form or control was when its window closed, in a
' per-user file, and puts it back there the next time its window is created.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.IO
Imports System.Linq

Namespace RestoreState

Public Class RealPosition
    Inherits Component

    Public Parent As ContainerControl
    Shared ReadOnly Store As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "RealPosition.txt")

    Public Sub New(ByVal Container As IContainer)
        Container.Add(Me)
    End Sub

    Public Sub SetRestoreLocation(ByVal C As Control, ByVal Restore As Boolean)
        Dim K As String = ""
        AddHandler C.HandleCreated, Sub()
                                        Dim P As String = Nothing
                                        K = If(C.FindForm() Is C, C.Name, C.FindForm().Name & "." & C.Name)
                                        If Restore AndAlso Load().TryGetValue(K, P) Then
                                            If TypeOf C Is Form Then CType(C, Form).StartPosition = FormStartPosition.Manual
                                            C.Location = New Point(Split(P, ",")(0), Split(P, ",")(1))
                                        End If
                                    End Sub
        Dim Save As EventHandler = Sub()
                                       Dim D As Dictionary(Of String, String) = Load()
                                       D(K) = C.Location.X & "," & C.Location.Y
                                       Directory.CreateDirectory(Path.GetDirectoryName(Store))
                                       File.WriteAllLines(Store, From N In D.Keys Select N & "=" & D(N))
                                   End Sub
        AddHandler C.HandleDestroyed, Save
        If TypeOf C Is Form Then AddHandler CType(C, Form).FormClosed, Sub() Save(Nothing, Nothing)
    End Sub

    Private Shared Function Load() As Dictionary(Of String, String)
        Dim D As New Dictionary(Of String, String)
        If File.Exists(Store) Then
            For Each L As String In File.ReadAllLines(Store)
                D(Split(L, "=")(0)) = Split(L, "=")(1)
            Next
        End If
        Return D
    End Function
End Class

End Namespace
