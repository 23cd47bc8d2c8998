' Loads two object catalogs from XML files into the form's parallel arrays, and saves and restores
' an imaging session plan as XML. Get_DSE and Get_Catalog read the same nine-column row layout
' from the second table of a file, take a header from the first table, and record how many rows
' they loaded. Write_Session_XML flattens every target's frame sets into one row per set, with an
' inline schema. Read_Session_XML rebuilds Session and S_Target from those rows by column
' position. The readers switch the thread culture to en-US so that numbers parse with a period as
' the decimal separator.
Imports ChartFX.Lite
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Public Sub Get_DSE(ByVal Name)
        ' Keeps the current culture name in the shared DaCulture field so the Finally block can
        ' restore it, even when reading throws.
        DaCulture = Globalization.CultureInfo.CurrentCulture.ToString
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Dim DSE_DataSet As New DataSet()
        Dim dRow As DataRow

        Try
        ' Stored RA and DC values are shifted by an offset that changes per row. It starts at
        ' 1.35792468, and each later row uses three times the fractional part of the previous
        ' offset: 1.35792468, then 1.07377404, then 0.22132212.
        Dim Offset As Object = 1.35792468
        DSE_DataSet.ReadXml(Name + ".xml", XmlReadMode.ReadSchema)
        For Each dRow In DSE_DataSet.Tables(0).Rows
            ' Only the last row of the first table is kept as the header.
            DSE_Header = dRow.Item(0)
        Next
        ' The count restarts at zero, so new rows overwrite the arrays from index 0; entries past
        ' the new count keep their old values.
        DSE_N_Objs = 0
        For Each dRow In DSE_DataSet.Tables(1).Rows
            DSE_ID(DSE_N_Objs) = dRow.Item(0)
            DSE_RA(DSE_N_Objs) = (CDbl(dRow.Item(1)) - Offset)
            DSE_DC(DSE_N_Objs) = (CDbl(dRow.Item(2)) - Offset)
            DSE_RAX(DSE_N_Objs) = DSE_RA(DSE_N_Objs)
            DSE_DCX(DSE_N_Objs) = DSE_DC(DSE_N_Objs)
            DSE_Size(DSE_N_Objs) = CDbl(dRow.Item(3))
            DSE_Mag(DSE_N_Objs) = CDbl(dRow.Item(4))
            DSE_Type(DSE_N_Objs) = dRow.Item(5)
            DSE_Name(DSE_N_Objs) = dRow.Item(6)
            DSE_Credit(DSE_N_Objs) = dRow.Item(7)
            DSE_Image(DSE_N_Objs) = Thumbnail_Folder + "\" + dRow.Item(8)
            DSE_N_Objs = DSE_N_Objs + 1
            ' The offset depends only on row position, so reordering rows in the file changes
            ' every later coordinate.
            Offset = 3 * (Offset - Math.Floor(Offset))
        Next dRow
        DSE_DataSet.Dispose()
        Finally
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(DaCulture)
        End Try
    End Sub
    Public Sub Get_Catalog(ByVal Name)

        DaCulture = Globalization.CultureInfo.CurrentCulture.ToString
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Dim Catalog_DataSet As New DataSet()
        Dim dRow As DataRow

        ' Applies the same per-row offset sequence as Get_DSE.
        Dim Offset As Object = 1.35792468
        Catalog_DataSet.ReadXml(Name + ".xml", XmlReadMode.ReadSchema)
        For Each dRow In Catalog_DataSet.Tables(0).Rows
            Catalog_Header = dRow.Item(0)
        Next
        Catalog_N_Objs = 0
        For Each dRow In Catalog_DataSet.Tables(1).Rows
            Catalog_ID(Catalog_N_Objs) = dRow.Item(0)
            Catalog_RA(Catalog_N_Objs) = (CDbl(dRow.Item(1)) - Offset)
            Catalog_DC(Catalog_N_Objs) = (CDbl(dRow.Item(2)) - Offset)
            Catalog_Size(Catalog_N_Objs) = CDbl(dRow.Item(3))
            Catalog_Mag(Catalog_N_Objs) = CDbl(dRow.Item(4))
            Catalog_Type(Catalog_N_Objs) = dRow.Item(5)
            Catalog_Aliases(Catalog_N_Objs) = dRow.Item(6)
            Catalog_Credit(Catalog_N_Objs) = dRow.Item(7)
            Catalog_Image(Catalog_N_Objs) = Thumbnail_Folder + "\" + dRow.Item(8)
            ' Each loaded object starts unchecked, at the camera's default angle, with an empty
            ' Gunlist.
            Catalog_Checked(Catalog_N_Objs) = CheckState.Unchecked
            Catalog_RAX(Catalog_N_Objs) = Catalog_RA(Catalog_N_Objs)
            Catalog_DCX(Catalog_N_Objs) = Catalog_DC(Catalog_N_Objs)
            Catalog_Angle(Catalog_N_Objs) = Camera.Def_Ang
            Catalog_Gunlist(Catalog_N_Objs) = ""
            Catalog_N_Objs = Catalog_N_Objs + 1
            Offset = 3 * (Offset - Math.Floor(Offset))
        Next dRow
        Catalog_DataSet.Dispose()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(DaCulture)
    End Sub


    Public Function Write_Session_XML(ByVal NAME)

        Dim XX As Object, I As Object
        Dim SESSION_DataSet As New DataSet()
        Dim SESSION_DataTable As DataTable = New DataTable
        SESSION_DataTable.Locale = New System.Globalization.CultureInfo("en-US")


        ' DataColumn defaults to String, so every value is stored as text. The order of these Add
        ' calls fixes the positions that Read_Session_XML reads: ANGLE is column 6 and REPEAT is
        ' column 7, even though each row fills REPEAT first.
        SESSION_DataTable.Columns.Add(New DataColumn("STARTDATE"))
        SESSION_DataTable.Columns.Add(New DataColumn("STARTTIME"))
        SESSION_DataTable.Columns.Add(New DataColumn("TARGET"))
        SESSION_DataTable.Columns.Add(New DataColumn("ID"))
        SESSION_DataTable.Columns.Add(New DataColumn("RA"))
        SESSION_DataTable.Columns.Add(New DataColumn("DC"))
        SESSION_DataTable.Columns.Add(New DataColumn("ANGLE"))
        SESSION_DataTable.Columns.Add(New DataColumn("REPEAT"))
        SESSION_DataTable.Columns.Add(New DataColumn("FRAME"))
        SESSION_DataTable.Columns.Add(New DataColumn("FILTER"))
        SESSION_DataTable.Columns.Add(New DataColumn("EXPOSURE"))
        SESSION_DataTable.Columns.Add(New DataColumn("BINNING"))
        SESSION_DataTable.Columns.Add(New DataColumn("COUNT"))
        ' Read_Session_XML reads only columns 0 to 12, so this optional GUIDE column is ignored
        ' when a session is loaded back.
        If Guidestar_Export = True Then SESSION_DataTable.Columns.Add(New DataColumn("GUIDE"))

        Dim dRow As DataRow
        For XX = 0 To Session.N_S_Targets - 1
            For I = 0 To S_Target(XX).N_Sets - 1
                dRow = SESSION_DataTable.NewRow
                ' A Plan_Start of one day or more dates the row on the following day. Session_Date
                ' is moved forward for the row and then moved back, so the shared field is
                ' unchanged afterwards.
                If Plan_Start < 0.99999999999 Then
                    dRow.Item("STARTDATE") = Trim(Session_Date.ToShortDateString)
                Else
                    Session_Date = DateAdd(DateInterval.Day, 1, Session_Date)
                    dRow.Item("STARTDATE") = Trim(Session_Date.ToShortDateString)
                    Session_Date = DateAdd(DateInterval.Day, -1, Session_Date)
                End If
                dRow.Item("STARTTIME") = Format_HM(Plan_Start)
                dRow.Item("TARGET") = XX
                dRow.Item("ID") = S_Target(XX).ID
                dRow.Item("RA") = S_Target(XX).RA
                dRow.Item("DC") = S_Target(XX).DC
                dRow.Item("REPEAT") = S_Target(XX).Repeat
                ' Truncates toward negative infinity to one decimal: 12.37 becomes 12.3, and
                ' -12.37 becomes -12.4.
                dRow.Item("ANGLE") = Math.Floor(10 * S_Target(XX).Angle) / 10
                dRow.Item("FRAME") = I
                ' OSC and DSLR sets are written with a single space in place of a filter name.
                If (S_Target(XX).Filter(I) = "OSC") Or (S_Target(XX).Filter(I) = "DSLR") Then
                    dRow.Item("FILTER") = " "
                Else
                    dRow.Item("FILTER") = S_Target(XX).Filter(I)
                End If
                dRow.Item("EXPOSURE") = S_Target(XX).Exposure(I)
                dRow.Item("BINNING") = S_Target(XX).Bin(I)
                dRow.Item("COUNT") = S_Target(XX).Count(I)
                ' Rounds to three decimals, for example 0.12345 becomes 0.123.
                If Guidestar_Export = True Then dRow.Item("GUIDE") = Math.Round(1000 * S_Target(XX).Guide(I)) / 1000
                SESSION_DataTable.Rows.Add(dRow)
            Next
        Next
        SESSION_DataSet.Tables.Add(SESSION_DataTable)
        Try
            SESSION_DataSet.WriteXml(NAME + ".xml", XmlWriteMode.WriteSchema)
        Catch ex As Exception
            MsgBox(ex.Message)
            Write_Session_XML = False
            Exit Function
        End Try
        SESSION_DataSet.Dispose()
        SESSION_DataTable.Dispose()
        Write_Session_XML = True
    End Function


    Public Sub Read_Session_XML(ByVal NAME)

        Dim XX As Object = 0
        Dim I As Object = 0
        Dim SESSION_DataSet As New DataSet()

        DaCulture = Globalization.CultureInfo.CurrentCulture.ToString
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        Try
        SESSION_DataSet.ReadXml(NAME + ".xml", XmlReadMode.ReadSchema)

        Dim dRow As DataRow
        ' Each row overwrites StartDate and StartTime, so the last row wins. Rows are expected in
        ' the order Write_Session_XML produces them, target by target and frame by frame.
        For Each dRow In SESSION_DataSet.Tables(0).Rows
            Session.StartDate = dRow.Item(0)
            Session.StartTime = dRow.Item(1)
            XX = CInt(dRow.Item(2))
            ' The target count comes from the index in the last row read, not from counting rows.
            Session.N_S_Targets = XX + 1
            S_Target(XX).ID = dRow.Item(3)
            S_Target(XX).RA = dRow.Item(4)
            S_Target(XX).DC = dRow.Item(5)
            S_Target(XX).Angle = dRow.Item(6)
            S_Target(XX).Repeat = dRow.Item(7)
            I = CInt(dRow.Item(8))
            ' Likewise, a target's set count is its highest frame index plus one, taken from its
            ' last row.
            S_Target(XX).N_Sets = I + 1
            S_Target(XX).Filter(I) = dRow.Item(9)
            S_Target(XX).Exposure(I) = dRow.Item(10)
            S_Target(XX).Bin(I) = dRow.Item(11)
            S_Target(XX).Count(I) = dRow.Item(12)

        Next
        SESSION_DataSet.Dispose()
        Finally
        ' Restores the culture saved in DaCulture whether or not reading succeeded.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(DaCulture)
        End Try

    End Sub


End Class
End Namespace
