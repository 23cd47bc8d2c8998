' Copies saved per-target settings back into the catalog arrays. Each saved entry, from 0 to
' N_Saved_Targets minus 1, is matched against the catalog entries that the first Target_Count
' items of Target_List point to. A match on ID, or on the ID followed by ";" inside the alias
' text, copies every saved field into that catalog entry and marks it checked. A saved entry that
' matches nothing only shows a message.
#Region "Imports"

Imports System
Imports Microsoft.Win32

#End Region

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Number of leading Target_List items searched for each saved entry.
    ''' </summary>
    Public Target_Count As Object

    ''' <summary>
    ''' Count of saved entries to restore; zero or less skips the outer loop entirely.
    ''' </summary>
    Public N_Saved_Targets As Object

    Sub Restore_Targets()

        Dim Index, i, j, RestoreFlag As Object

        For Index = 0 To (N_Saved_Targets - 1) Step 1

            RestoreFlag = False
            i = 0
            ' The search ends at the first match, so if items 0 and 3 both match, only item 0 is
            ' updated.
            Do While i < Target_Count And RestoreFlag = False
                ' The alias test is a substring search, so saved ID "31" also finds alias text
                ' "M31;".
                If Catalog_ID(CInt(Target_List(i))) = Save_ID(Index) Or InStr(CStr(Catalog_Aliases(CInt(Target_List(i)))), Save_ID(Index) + ";") > 0 Then
                    Catalog_RA(CInt(Target_List(i))) = Save_RA(Index)
                    Catalog_DC(CInt(Target_List(i))) = Save_DC(Index)
                    Catalog_GuideStar_Name(CInt(Target_List(i))) = Save_Guidestar_Name(Index)
                    Catalog_Guidestar_Mag(CInt(Target_List(i))) = Save_Guidestar_Mag(Index)
                    Catalog_Guidestar_Class(CInt(Target_List(i))) = Save_Guidestar_Class(Index)
                    Catalog_Angle(CInt(Target_List(i))) = Save_Angle(Index)

                    ' Copies the five columns, 0 to 4, of the saved LRGBH row.
                    For j = 0 To 4 Step 1
                        Catalog_LRGBH(CInt(Target_List(i)), CInt(j)) = Save_LRGBH(Index, j)
                    Next j

                    Catalog_Sequence_Type(CInt(Target_List(i))) = Save_Sequence_Type(Index)

                    Catalog_L_Fltr(CInt(Target_List(i))) = Save_L_Fltr(Index)
                    Catalog_R_Fltr(CInt(Target_List(i))) = Save_R_Fltr(Index)
                    Catalog_G_Fltr(CInt(Target_List(i))) = Save_G_Fltr(Index)
                    Catalog_B_Fltr(CInt(Target_List(i))) = Save_B_Fltr(Index)
                    Catalog_H_Fltr(CInt(Target_List(i))) = Save_H_Fltr(Index)
                    Catalog_L_Bin(CInt(Target_List(i))) = Save_L_Bin(Index)
                    Catalog_RGB_Bin(CInt(Target_List(i))) = Save_RGB_Bin(Index)
                    Catalog_H_Bin(CInt(Target_List(i))) = Save_H_Bin(Index)
                    Catalog_L_Secs(CInt(Target_List(i))) = Save_L_Secs(Index)
                    Catalog_R_Secs(CInt(Target_List(i))) = Save_R_Secs(Index)
                    Catalog_G_Secs(CInt(Target_List(i))) = Save_G_Secs(Index)
                    Catalog_B_Secs(CInt(Target_List(i))) = Save_B_Secs(Index)
                    Catalog_H_Secs(CInt(Target_List(i))) = Save_H_Secs(Index)

                    Catalog_Dnld(CInt(Target_List(i)), 0) = Save_Dnld(Index, 0)
                    Catalog_Dnld(CInt(Target_List(i)), 1) = Save_Dnld(Index, 1)
                    Catalog_Dnld(CInt(Target_List(i)), 2) = Save_Dnld(Index, 2)

                    Catalog_Overhead(CInt(Target_List(i))) = Save_Overhead(Index)
                    Catalog_N_Cycles(CInt(Target_List(i))) = Save_N_Cycles(Index)
                    ' The restored target is always left checked, whatever its earlier check
                    ' state.
                    Catalog_Checked(CInt(Target_List(i))) = System.Windows.Forms.CheckState.Checked

                    RestoreFlag = True
                End If

                i = i + 1
            Loop

            ' Nothing else in this method changes when a saved entry goes unmatched.
            If RestoreFlag = False Then MsgBox(Save_ID(Index) + " not in catalog(s) - removed from Session Plan")

        Next Index

    End Sub

#End Region

End Class
End Namespace
