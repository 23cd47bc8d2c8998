' Stand-in for the Windows COM object Scripting.FileSystemObject. It is NOT the real component: a
' small working replacement over System.IO with only the members this program calls. CreateObject
' finds it through its ProgId; the lookup ignores case, so "Scripting.FilesystemObject" finds it too.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting

<ProgId("Scripting.FileSystemObject")> Public Class FileSystemObject

    Public Function FileExists(ByVal Path As String) As Boolean
        Return File.Exists(Path)
    End Function

    Public Function FolderExists(ByVal Path As String) As Boolean
        Return Directory.Exists(Path)
    End Function

    Public Sub DeleteFile(ByVal Path As String)
        File.Delete(Path)
    End Sub

    Public Function GetFolder(ByVal Path As String) As Folder
        Return New Folder(Path)
    End Function

    ' Mode 1 reads, 2 writes (the file is created or emptied), 8 appends.
    Public Function OpenTextFile(ByVal Path As String, Optional ByVal Mode As Integer = 1, Optional ByVal Create As Boolean = False) As TextStream
        Return New TextStream(Path, Mode)
    End Function
End Class

Public Class Folder
    Public ReadOnly Files As New List(Of FileItem)

    Public Sub New(ByVal Path As String)
        For Each F As FileInfo In New DirectoryInfo(Path).GetFiles()
            Files.Add(New FileItem With {.Name = F.Name, .DateLastModified = F.LastWriteTime})
        Next
    End Sub
End Class

Public Class FileItem
    Public Name As String
    Public DateLastModified As Date
End Class

Public Class TextStream
    Dim Reader As StreamReader
    Dim Writer As StreamWriter

    Public Sub New(ByVal Path As String, ByVal Mode As Integer)
        If Mode = 1 Then Reader = New StreamReader(Path) Else Writer = New StreamWriter(Path, Mode = 8)
    End Sub

    Public ReadOnly Property AtEndOfStream() As Boolean
        Get
            Return Reader.EndOfStream
        End Get
    End Property

    Public Function ReadLine() As String
        Return Reader.ReadLine()
    End Function

    Public Sub Write(ByVal Text As String)
        Writer.Write(Text)
    End Sub

    Public Sub WriteLine(Optional ByVal Text As String = "")
        Writer.Write(Text & vbCrLf)
    End Sub

    Public Sub Close()
        If Reader IsNot Nothing Then Reader.Close()
        If Writer IsNot Nothing Then Writer.Close()
    End Sub
End Class

End Namespace
