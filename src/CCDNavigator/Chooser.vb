Imports System.Windows.Forms

Namespace CCDNavigator
Public Class Chooser

    ' Base names of the catalogue files in Catalogs\. Shared, like the states, so Catalog reads them
    ' unqualified and the profile keeps them without a form.
    Public Const NameAIC As String = "The Advanced Imager Catalog"
    Public Const NameDSE As String = "The Deep Sky Explorer Catalog"
    Public Const NameFAV As String = "Favorites"
    Public Const ALL As String = "*"
    Public Shared CatalogChoice As String = NameAIC
    ' ALL or "#NGC#IC#...", the ticked sub-catalogs; used only with NameDSE.
    Public Shared CatalogState As String = ALL
    ' ALL or "#Galaxy#...", the object TYPEs kept; each class box shows its TYPE as its Text.
    Public Shared ClassState As String = ALL

    Private Sub Chooser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RB_AIC.Checked = (CatalogChoice = NameAIC)
        RB_DSE.Checked = (CatalogChoice = NameDSE)
        RB_FAV.Checked = (CatalogChoice = NameFAV)
        ' Each sub-catalog box is named after its CATNME.
        For Each C As Object In GroupBox2.Controls
            If TypeOf C Is CheckBox Then C.Checked = (CatalogState = ALL Or CatalogState.IndexOf("#" & C.Name & "#") >= 0)
        Next
        For Each C As Object In GroupBox3.Controls
            C.Checked = (ClassState = ALL Or ClassState.IndexOf("#" & C.Text & "#") >= 0)
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim Unticked As Integer = 0
        CatalogChoice = IIf(RB_DSE.Checked, NameDSE, IIf(RB_FAV.Checked, NameFAV, NameAIC))
        CatalogState = "#"
        For Each C As Object In GroupBox2.Controls
            If TypeOf C Is CheckBox Then
                If C.Checked Then CatalogState &= C.Name & "#" Else Unticked += 1
            End If
        Next
        If Unticked = 0 Then CatalogState = ALL
        Unticked = 0
        ClassState = "#"
        For Each C As Object In GroupBox3.Controls
            If C.Checked Then ClassState &= C.Text & "#" Else Unticked += 1
        Next
        If Unticked = 0 Then ClassState = ALL
        ' ShowDialog returns this result to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' 1 converts to CheckState.Checked. Each box that changes raises its own CheckedChanged.
        ABELL.CheckState = 1
        ARP.CheckState = 1
        A.CheckState = 1
        B.CheckState = 1
        CED.CheckState = 1
        GUM.CheckState = 1
        HCG.CheckState = 1
        IC.CheckState = 1
        LBN.CheckState = 1
        LDN.CheckState = 1
        M.CheckState = 1
        SNR.CheckState = 1
        NGC.CheckState = 1
        PAL.CheckState = 1
        PK.CheckState = 1
        PNG.CheckState = 1
        SH2.CheckState = 1
        VDB.CheckState = 1

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' 0 converts to CheckState.Unchecked.
        ABELL.CheckState = 0
        ARP.CheckState = 0
        A.CheckState = 0
        B.CheckState = 0
        CED.CheckState = 0
        GUM.CheckState = 0
        HCG.CheckState = 0
        IC.CheckState = 0
        LBN.CheckState = 0
        LDN.CheckState = 0
        M.CheckState = 0
        SNR.CheckState = 0
        NGC.CheckState = 0
        PAL.CheckState = 0
        PK.CheckState = 0
        PNG.CheckState = 0
        SH2.CheckState = 0
        VDB.CheckState = 0

    End Sub

    Private Sub RB_AIC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_AIC.CheckedChanged

        ' Sub-catalog boxes apply only to the Deep Sky Explorer catalog. Every change of button
        ' checks or unchecks RB_AIC or RB_DSE, so these two handlers cover Favorites too.
        If Not RB_DSE.Checked Then
            GroupBox2.Enabled = False
        Else
            GroupBox2.Enabled = True
        End If

    End Sub

    Private Sub RB_DSE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_DSE.CheckedChanged

        ' Tests the same button as the handler above, so both agree. The buttons share Panel1, so
        ' checking one unchecks the others.
        If Not RB_DSE.Checked Then
            GroupBox2.Enabled = False
        Else
            GroupBox2.Enabled = True
        End If

    End Sub

End Class
End Namespace
