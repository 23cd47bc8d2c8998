' A dialog that sets PickTarget and closes with OK, either on a grid-cell double-click or when
' typed text matches a row's fourth column.
Namespace WindowsApplication1
Public Class Targ_List
    Public PickTarget As Integer
    Public Sub Dialog3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        PickTarget = 0
    End Sub

    Private Sub DataGridView1_CellContentChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        ' Uses the first selected cell, so which column was clicked decides what PickTarget holds.
        PickTarget = DataGridView1.SelectedCells.Item(0).Value
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Find.Click
        If Find_Item.Text = "" Then Exit Sub
        ' The row count comes from Form1.Target_Count, not from the grid's data source.
        For x = 0 To Form1.Target_Count - 1
            ' Input is upper-cased first, so only upper-case column values can match; the first
            ' match wins.
            If DataGridView1.DataSource.Rows(x).Item(3) = Find_Item.Text.ToUpper Then
                PickTarget = DataGridView1.DataSource.Rows(x).Item(0)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            End If
        Next
        MsgBox(Find_Item.Text.ToUpper & " not found")
    End Sub
End Class
End Namespace
