' Shows catalog rows in a grid and lets the user choose a target by typing an ID or
' double-clicking a row. Both paths look up the row's ID (column 1) among Form1's Target_List
' entries through Form1.Catalog_ID. On a match, Form1.Target is set to that list position and the
' dialog closes with OK.
Imports SyD.Shareware.Registration
Namespace WindowsApplication1
Public Class View_Catalog_GUI

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Find_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Find.Click
        Dim i As Object
        Dim j As Object

        If Find_Item.Text = "" Then Exit Sub

        ' The loop bound comes from Form1.Catalog_N_Objs, so the grid must hold at least that many
        ' rows.
        For i = 0 To Form1.Catalog_N_Objs - 1
            If DataGridView1.DataSource.Rows(i).Item(1) = Find_Item.Text.ToUpper() Then
                For j = 0 To Form1.Target_Count - 1
                    If Form1.Catalog_ID(Form1.Target_List(j)) = Find_Item.Text.ToUpper() Then
                        ' Target is the position within Target_List, not the catalog index.
                        Form1.Target = j
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        Me.Close()
                        Exit Sub
                    End If
                Next j
                ' The ID is in the catalog but is not a target, so the row's column 0 number is
                ' shown with no decimals.
                MsgBox(Find_Item.Text.ToUpper() & " is item " & FormatNumber(DataGridView1.DataSource.Rows(i).Item(0), 0))
                Exit Sub
            End If
        Next i
        MsgBox(Find_Item.Text.ToUpper() & " not found")

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick

        Dim i As Object
        Dim j As Object
        Dim Catalog_i As Object

        ' Assumes the first selected cell holds a 1-based item number, so a value of 5 reads row
        ' 4.
        i = DataGridView1.SelectedCells(0).Value - 1
        For j = 0 To Form1.Target_Count - 1
            Catalog_i = Form1.Catalog_ID(Form1.Target_List(j))
            ' If no target matches, the dialog stays open without a message.
            If Catalog_i = DataGridView1.DataSource.Rows(i).Item(1) Then
                'I rely on the fact that selecting a catalog item takeds you to the appropriate catalog. 
                'so I dont need to double check that they are the same once found
                Form1.Target = j
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            End If
        Next
    End Sub
End Class
End Namespace
