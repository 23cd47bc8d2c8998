Namespace CCDNavigator
Partial Public Class Constellation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sentinel values for the shared state: "*" means every constellation, an empty string means
    ''' none.
    ''' </summary>
    Public Shared ALL As String = "*"
    Public Shared NONE As String = ""
    Public Shared CnstlnState As String = ALL

    '=================================================================
    '   Form Constellation_Load
    '   Procedure de Gestion de la feuille Constellation
    '================================================================
    Private Sub Constellation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places this window against the right edge of the Criteria window, top edges aligned,
        ' keeping its own size so the two sit side by side without overlap.
        Me.DesktopBounds = New Rectangle(Criteria.Location.X + Criteria.Width, Criteria.Location.Y, Me.Size.Width, Me.Size.Height)
        ' The boxes are set before GetChecks is hooked, as SetChecks reads CnstlnState box by box.
        SetChecks()
        For Each C As Object In Controls
            If TypeOf C Is CheckBox Then AddHandler CType(C, CheckBox).CheckedChanged, AddressOf GetChecks
        Next
    End Sub

    ''' <summary>
    ''' Writes the ticked Tags back into CnstlnState as "#And#Ori#", or ALL when every box is ticked,
    ''' so Catalog.Filter sees each change at once.
    ''' </summary>
    Private Sub GetChecks(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Unticked As Integer = 0
        CnstlnState = "#"
        For Each C As Object In Controls
            If TypeOf C Is CheckBox Then
                If C.Checked Then CnstlnState &= Mid(C.Tag, 2) Else Unticked += 1
            End If
        Next
        If Unticked = 0 Then CnstlnState = ALL
    End Sub

    Private Sub SelectlAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectlAll.Click
        For Each C As Object In Controls
            If TypeOf C Is CheckBox Then C.Checked = True
        Next
    End Sub

    Private Sub SelectNone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectNone.Click
        For Each C As Object In Controls
            If TypeOf C Is CheckBox Then C.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Ticks the constellations whose centre transits in darkness at or above the lowest elevation,
    ''' tested as Catalog.Filter tests a target.
    ''' </summary>
    Private Sub Tonight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tonight.Click
        Dim Centre As New DSO, Tags As String = "#"
        For I As Integer = 0 To N_Constellations - 1
            Centre.RA = Constellations(I).RA
            Centre.DC = Constellations(I).DC
            Centre.Init()
            If Centre.Transit >= Session.DarkStart And Centre.Transit <= Session.DarkEnd And _
                IIf(Observatory.Latitude >= 0.0, Centre.DC + (90.0 - Observatory.Latitude), -Centre.DC + (90.0 + Observatory.Latitude)) >= Criteria.MinElev Then
                Tags &= Constellations(I).Tag & "#"
            End If
        Next
        For Each C As Object In Controls
            If TypeOf C Is CheckBox Then C.Checked = (Tags.IndexOf(C.Tag) >= 0)
        Next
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
