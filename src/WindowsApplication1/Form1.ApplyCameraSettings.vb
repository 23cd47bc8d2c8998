Imports SyD.Shareware.Registration
Imports VB = Microsoft.VisualBasic

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Public Catalog_Angle As Object()
    Public Catalog_From As Object()        'object's may contain a string
    Public Catalog_Until As Object()
    Public Catalog_LRGBH As Object(,)
    Public Catalog_Sequence_Type As Object()
    Public Catalog_Zero_Alloc As Object()
    Public Catalog_L_Fltr As Object()
    Public Catalog_R_Fltr As Object()
    Public Catalog_G_Fltr As Object()
    Public Catalog_B_Fltr As Object()
    Public Catalog_H_Fltr As Object()
    Public Catalog_L_Bin As Object()
    Public Catalog_RGB_Bin As Object()
    Public Catalog_H_Bin As Object()
    Public Catalog_L_Secs As Object()
    Public Catalog_R_Secs As Object()
    Public Catalog_G_Secs As Object()
    Public Catalog_B_Secs As Object()
    Public Catalog_H_Secs As Object()
    Public Catalog_Dnld As Object(,)
    Public Catalog_Overhead As Object()
    Public Catalog_N_Cycles As Object()
    Public Catalog_Checked As Object()
    ''' <summary>
    ''' Applies the current camera settings to every target whose Catalog_Checked entry is not
    ''' Checked; checked targets keep their own settings.
    ''' </summary>
    Public Sub Change_Camera()
        Dim temp, J, temp_L

        For J = 0 To Catalog_N_Objs - 1
            If Not (Catalog_Checked(J) = System.Windows.Forms.CheckState.Checked) Then
                Catalog_Zero_Alloc(J) = Camera.Zero_Alloc
                Catalog_Sequence_Type(J) = Camera.Sequence_Type
                Catalog_Angle(J) = Camera.Def_Ang
                If Catalog_Sequence_Type(J) = "Shuffle" Then
                    Catalog_LRGBH(J, 0) = 1
                    Catalog_LRGBH(J, 1) = 1
                    Catalog_LRGBH(J, 2) = 1
                    Catalog_LRGBH(J, 3) = 1
                    Catalog_LRGBH(J, 4) = 0
                    ' From and Until are in days, so exposure seconds are divided by 86400, and
                    ' Dnld is indexed by binning minus one. A 0.1-day window at 10% overhead
                    ' leaves 7776 s. An L frame of 300+10 s plus three RGB frames of 200+10 s make
                    ' a 940 s cycle, giving floor(7776/940) = 8 cycles.
                    Catalog_N_Cycles(J) = System.Math.Floor((Catalog_Until(J) - Catalog_From(J)) * (1 - (Camera.Overhead / 100)) / ((Camera.L_Secs + Camera.Dnld(Camera.L_Bin - 1) + Camera.R_Secs + Camera.G_Secs + Camera.B_Secs + 3 * Camera.Dnld(Camera.RGB_Bin - 1)) / 86400))
                Else
                    ' Half the usable time goes to RGB sets, rounded. With 7776 s usable and a 630
                    ' s set, 3888/630 rounds to 6.
                    temp = System.Math.Round(((Catalog_Until(J) - Catalog_From(J)) * (1 - (Camera.Overhead / 100))) / 2 / ((Camera.R_Secs + Camera.G_Secs + Camera.B_Secs + 3 * Camera.Dnld(Camera.RGB_Bin - 1)) / 86400))
                    ' L frames fill whatever the RGB sets leave. Using the numbers above, 7776 -
                    ' 6*630 = 3996 s, and floor(3996/310) = 12.
                    temp_L = System.Math.Floor((((Catalog_Until(J) - Catalog_From(J)) * (1 - (Camera.Overhead / 100))) - (temp * (Camera.R_Secs + Camera.G_Secs + Camera.B_Secs + 3 * Camera.Dnld(Camera.RGB_Bin - 1)) / 86400)) / ((Camera.L_Secs + Camera.Dnld(Camera.L_Bin - 1)) / 86400))
                    Catalog_LRGBH(J, 0) = temp_L
                    Catalog_LRGBH(J, 1) = temp
                    Catalog_LRGBH(J, 2) = temp
                    Catalog_LRGBH(J, 3) = temp
                    Catalog_LRGBH(J, 4) = 0
                    Catalog_N_Cycles(J) = 1
                End If
                Catalog_L_Fltr(J) = Camera.L_Fltr
                Catalog_R_Fltr(J) = Camera.R_Fltr
                Catalog_G_Fltr(J) = Camera.G_Fltr
                Catalog_B_Fltr(J) = Camera.B_Fltr
                Catalog_H_Fltr(J) = Camera.H_Fltr
                ' The colours are read from the Camera_Props name boxes. The checked branch uses
                ' them as the key to find the filter names again.
                Catalog_L_Fltr_Color(J) = Camera_Props.L_Name.BackColor
                Catalog_R_Fltr_Color(J) = Camera_Props.R_Name.BackColor
                Catalog_G_Fltr_Color(J) = Camera_Props.G_Name.BackColor
                Catalog_B_Fltr_Color(J) = Camera_Props.B_Name.BackColor
                Catalog_H_Fltr_Color(J) = Camera_Props.H_Name.BackColor
                Catalog_L_Bin(J) = Camera.L_Bin
                Catalog_RGB_Bin(J) = Camera.RGB_Bin
                Catalog_H_Bin(J) = Camera.H_Bin
                Catalog_L_Secs(J) = Camera.L_Secs
                Catalog_R_Secs(J) = Camera.R_Secs
                Catalog_G_Secs(J) = Camera.G_Secs
                Catalog_B_Secs(J) = Camera.B_Secs
                Catalog_H_Secs(J) = Camera.H_Secs
                Catalog_Dnld(J, 0) = Camera.Dnld(0)
                Catalog_Dnld(J, 1) = Camera.Dnld(1)
                Catalog_Dnld(J, 2) = Camera.Dnld(2)
                Catalog_Overhead(J) = Camera.Overhead
            Else
                ' Only the names are refreshed here, looked up through each target's stored filter
                ' colour.
                Catalog_L_Fltr(J) = Find_Filter_Name(Catalog_L_Fltr_Color(J))
                Catalog_R_Fltr(J) = Find_Filter_Name(Catalog_R_Fltr_Color(J))
                Catalog_G_Fltr(J) = Find_Filter_Name(Catalog_G_Fltr_Color(J))
                Catalog_B_Fltr(J) = Find_Filter_Name(Catalog_B_Fltr_Color(J))
                Catalog_H_Fltr(J) = Find_Filter_Name(Catalog_H_Fltr_Color(J))
            End If
        Next J
    End Sub

End Class
End Namespace
