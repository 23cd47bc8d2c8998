Imports System.Windows.Forms

Namespace WindowsApplication1
Public Class Catalog_Chooser

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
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

        ' Sub-catalog boxes apply only to the Deep Sky Explorer catalog. With neither button
        ' checked, as on first display, they stay enabled.
        If RB_AIC.Checked Then
            GroupBox2.Enabled = False
        Else
            GroupBox2.Enabled = True
        End If

    End Sub

    Private Sub RB_DSE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_DSE.CheckedChanged

        ' Tests RB_AIC, not RB_DSE, so both handlers agree. The buttons share Panel1, so checking
        ' one unchecks the other.
        If RB_AIC.Checked Then
            GroupBox2.Enabled = False
        Else
            GroupBox2.Enabled = True
        End If

    End Sub

End Class
End Namespace
