' Handles the main form's Find command, its five sort buttons and the jumps to the first and last
' row. Find strips the entry and tries three passes in turn: exact ID, exact alias, then partial
' alias. The first hit either brings an already open viewer forward or opens a new viewer in the
' ring slot NextPane. Every path that changes the view sets TargetRow and PagePosn.Value to the
' same row before LoadPictures redraws. The sort handlers reorder Objects by the clicked button's
' caption, return to row 0 and highlight only that button.
Imports SyD.Shareware
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.CompilerServices

Namespace CCDNavigator
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub FindToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        ' FindString keeps the last entry, so the dialog opens prefilled with it next time, and
        ' Trim removes outer spaces.
        FindString = Trim(InputBox("Enter Target ID: ", "Find Target", FindString))
        Dim i
        ' Builds an uppercase key with every space removed, so "m 31" becomes "M31". For a space
        ' at 0-based index i, Mid(s, 1, i) keeps the text before it and Mid(s, i + 2) keeps the
        ' text after it: with "M 31", i = 1, so the parts are "M" and "31".
        Dim s = UCase(FindString)
        i = s.IndexOf(" ")
        Do While i >= 0
            s = Mid(s, 1, i) + Mid(s, i + 2)
            i = s.IndexOf(" ")
        Loop
        Dim q As Integer
        Dim k As Integer
        ' An empty key, from a blank entry or a cancelled dialog, skips every search and shows no
        ' message.
        If Not (s = "") Then
            'SEARCH FOR FULL ID MATCH.
            For q = 0 To Objects.N_Obj - 1
                ' Only the target's ID is uppercased, not stripped of spaces, so an ID that
                ' contains a space can never equal the key here.
                If UCase(Objects.DSOO(q).Id) = s Then
                    ' Cascade holds Objects and is late-bound. A slot that is empty or whose
                    ' DRO.ID call throws is skipped by the Catch, and a closed one by IsDisposed.
                    For k = 0 To NCascade - 1
                        Try
                            If Cascade(k).DRO.ID = Objects.DSOO(q).Id AndAlso Not Cascade(k).IsDisposed Then
                                Cascade(k).Show()
                                ' Setting TopMost on and then off raises a window to the front
                                ' without pinning it there. The viewer is raised first and the
                                ' main form last, so the main form ends up above it.
                                Cascade(k).TopMost = True
                                Cascade(k).TopMost = False
                                Me.TopMost = True
                                Me.TopMost = False
                                ' The row index q becomes both the target row and the scroll
                                ' position, so the page redraws around the found object.
                                TargetRow = q
                                PagePosn.Value = q
                                LoadPictures()
                                Exit Sub
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    ' Errors from closing are ignored, such as when the slot holds nothing yet, so
                    ' the new viewer still replaces whatever was there.
                    Try
                        Cascade(NextPane).Close()
                    Catch ex As Exception
                    End Try
                    Cascade(NextPane) = New Viewer()
                    Cascade(NextPane).Launch(Objects.DSOO(q))
                    ' NextPane cycles through 0 to LastPane, so each new viewer replaces the
                    ' oldest one. With LastPane = 3, the slot after 3 is 0.
                    NextPane = IIf(NextPane = LastPane, 0, NextPane + 1)
                    Me.TopMost = True
                    Me.TopMost = False
                    TargetRow = q
                    PagePosn.Value = q
                    LoadPictures()
                    Exit Sub
                End If
            Next
            'SEARCH FOR ALIAS MATCH.
            For q = 0 To Objects.N_Obj - 1
                ' An exact alias match needs the key followed by ";" somewhere in the alias list.
                ' A ";" is put before the list so the key must also start an alias.
                If InStr(";" + UCase(Objects.DSOO(q).Aliases), ";" + s + ";") > 0 Then
                    For k = 0 To NCascade - 1
                        Try
                            If Cascade(k).DRO.ID = Objects.DSOO(q).Id AndAlso Not Cascade(k).IsDisposed Then
                                Cascade(k).Show()
                                Cascade(k).TopMost = True
                                Cascade(k).TopMost = False
                                Me.TopMost = True
                                Me.TopMost = False
                                TargetRow = q
                                PagePosn.Value = q
                                LoadPictures()
                                Exit Sub
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    Try
                        Cascade(NextPane).Close()
                    Catch ex As Exception
                    End Try
                    Cascade(NextPane) = New Viewer()
                    Cascade(NextPane).Launch(Objects.DSOO(q))
                    NextPane = IIf(NextPane = LastPane, 0, NextPane + 1)
                    Me.TopMost = True
                    Me.TopMost = False
                    TargetRow = q
                    PagePosn.Value = q
                    LoadPictures()
                    Exit Sub
                End If
            Next
            'SEARCH FOR PARTIAL ALIAS MATCH.
            For q = 0 To Objects.N_Obj - 1
                ' This pass uses the original entry, uppercased but with its spaces kept, and
                ' accepts a match anywhere in the alias text, even across the ";" separators. An
                ' entry of "M 3" matches any alias list that contains "M 3".
                If InStr(UCase(Objects.DSOO(q).Aliases), UCase(FindString)) > 0 Then
                    For k = 0 To NCascade - 1
                        Try
                            If Cascade(k).DRO.ID = Objects.DSOO(q).Id AndAlso Not Cascade(k).IsDisposed Then
                                Cascade(k).Show()
                                Cascade(k).TopMost = True
                                Cascade(k).TopMost = False
                                Me.TopMost = True
                                Me.TopMost = False
                                TargetRow = q
                                PagePosn.Value = q
                                LoadPictures()
                                Exit Sub
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    Try
                        Cascade(NextPane).Close()
                    Catch ex As Exception
                    End Try
                    Cascade(NextPane) = New Viewer()
                    Cascade(NextPane).Launch(Objects.DSOO(q))
                    NextPane = IIf(NextPane = LastPane, 0, NextPane + 1)
                    Me.TopMost = True
                    Me.TopMost = False
                    TargetRow = q
                    PagePosn.Value = q
                    LoadPictures()
                    Exit Sub
                End If
            Next
            ' Reached only when all three passes fail. The popup is centred on the main form: with
            ' the form at X = 100, width 800 and popup width 200, X = 100 + 400 − 100 = 400.
            PopUp.Launch(FindString & " not found", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
        End If
    End Sub

    ''' <summary>
    ''' Wired to SortByPrecedence despite its name. Objects.Sort is given the button's caption, so
    ''' the caption text selects the sort order. The view resets to row 0 because row indexes from
    ''' before the sort no longer point at the same objects.
    ''' </summary>
    Private Sub SortByAvail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SortByPrecedence.Click
        Objects.Sort(SortByPrecedence.Text)
        TargetRow = 0
        PagePosn.Value = 0
        LoadPictures()
        SortByPrecedence.BackColor = ButtonHiLite
        SortByID.BackColor = ButtonColor
        SortByAvailability.BackColor = ButtonColor
        SortBySize.BackColor = ButtonColor
        SortByTransit.BackColor = ButtonColor
    End Sub

    ''' <summary>
    ''' Wired to SortByID; it sorts and resets in the same way as the other sort handlers.
    ''' </summary>
    Private Sub SortByName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SortByID.Click
        Objects.Sort(SortByID.Text)
        TargetRow = 0
        PagePosn.Value = 0
        LoadPictures()
        SortByPrecedence.BackColor = ButtonColor
        SortByID.BackColor = ButtonHiLite
        SortByAvailability.BackColor = ButtonColor
        SortBySize.BackColor = ButtonColor
        SortByTransit.BackColor = ButtonColor
    End Sub

    ''' <summary>
    ''' Wired to SortByAvailability; only this button is highlighted afterwards.
    ''' </summary>
    Private Sub SortByDuration_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SortByAvailability.Click
        Objects.Sort(SortByAvailability.Text)
        TargetRow = 0
        PagePosn.Value = 0
        LoadPictures()
        SortByPrecedence.BackColor = ButtonColor
        SortByID.BackColor = ButtonColor
        SortByAvailability.BackColor = ButtonHiLite
        SortBySize.BackColor = ButtonColor
        SortByTransit.BackColor = ButtonColor
    End Sub

    Private Sub SortBySize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SortBySize.Click
        Objects.Sort(SortBySize.Text)
        TargetRow = 0
        PagePosn.Value = 0
        LoadPictures()
        SortByPrecedence.BackColor = ButtonColor
        SortByID.BackColor = ButtonColor
        SortByAvailability.BackColor = ButtonColor
        SortBySize.BackColor = ButtonHiLite
        SortByTransit.BackColor = ButtonColor
    End Sub

    Private Sub SortByTransit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SortByTransit.Click
        Objects.Sort(SortByTransit.Text)
        TargetRow = 0
        PagePosn.Value = 0
        LoadPictures()
        SortByPrecedence.BackColor = ButtonColor
        SortByID.BackColor = ButtonColor
        SortByAvailability.BackColor = ButtonColor
        SortBySize.BackColor = ButtonColor
        SortByTransit.BackColor = ButtonHiLite
    End Sub

    Private Sub RowFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RowFirst.Click
        TargetRow = 0
        PagePosn.Value = 0
        LoadPictures()
    End Sub

    ''' <summary>
    ''' N_Obj − 1 is the index of the final object, so the view jumps to the end of the current sort
    ''' order.
    ''' </summary>
    Private Sub RowLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RowLast.Click
        TargetRow = Objects.N_Obj - 1
        PagePosn.Value = Objects.N_Obj - 1
        LoadPictures()
    End Sub
End Class
End Namespace
