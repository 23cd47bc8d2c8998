Namespace CCDNavigator
Partial Public Class Constellation
    Inherits System.Windows.Forms.Form

    Public Shared CnstlnState As String = ALL
    ''' <summary>
    ''' Sentinel values for the shared state: "*" means every constellation, an empty string means
    ''' none.
    ''' </summary>
    Public Shared ALL As String = "*"
    Public Shared NONE As String = ""

    '=================================================================
    '   Form Constellation_Load
    '   Procedure de Gestion de la feuille Constellation
    '================================================================
    Private Sub Constellation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places this window against the right edge of the Criteria window, top edges aligned,
        ' keeping its own size so the two sit side by side without overlap.
        Me.DesktopBounds = New Rectangle(Criteria.Location.X + Criteria.Width, Criteria.Location.Y, Me.Size.Width, Me.Size.Height)
    End Sub

    '=================================================================
    '   Init
    '   Procedure d'initialisation de la feuille 
    '=================================================================
    Public Sub Init()
        ' Resets the shared state to ALL, so every opening starts with all constellations
        ' selected, whatever the previous session chose.
        CnstlnState = ALL
    End Sub

End Class
End Namespace
