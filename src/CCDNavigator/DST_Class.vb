' Keeps an ID and integer start and end week, day and month values as public fields.
Namespace CCDNavigator

Public Class DST_Class
    Public ID As String
    Public StartWeek As Integer
    Public StartDay As Integer
    Public StartMonth As Integer
    Public EndWeek As Integer
    Public EndDay As Integer
    Public EndMonth As Integer

    ''' <summary>
    ''' Clears all seven fields, leaving ID empty and every integer at zero.
    ''' </summary>
    Sub Init()
        ID = ""
        StartWeek = 0
        StartDay = 0
        StartMonth = 0
        EndWeek = 0
        EndDay = 0
        EndMonth = 0

    End Sub

End Class
End Namespace
