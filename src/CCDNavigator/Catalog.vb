' Keeps a fixed-size array of deep sky objects plus a live count, loaded from and saved to an XML
' DataSet in the catalogs folder. Import clears the array through Init and then fills it row by
' row. Export writes the first N_Obj entries back in the same column order, so a saved file
' reloads with the same values. Add, Remove, Filter and Sort work in place on that array, and only
' indices below N_Obj count as members. Import and Export switch the thread culture to en-US while
' converting numbers and restore the previous culture afterwards.
Option Explicit On
Imports Ionic.Zip
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Security.Cryptography
Imports CCDNavigator.Criteria
Imports CCDNavigator.Chooser



Namespace CCDNavigator
''' <summary>
''' Slots at index N_Obj and above hold leftovers. Add, Remove, Filter, Sort and Export bound their
''' loops by N_Obj, and Remove and Filter shrink the count without clearing the slots they vacate.
''' </summary>
Public Class Catalog

    'This is the definitive list of Deep Sky Objects with properties from various catalogs
    '(See modules CatalogSAC and CatalogOTH)

    Public Version As String

    'Number of member objects
    Public N_Obj As Integer

    'The member objects
    Public DSOO(30000) As DSO 'TOO MUCH ?


    ''' <summary>
    ''' Resets the count and fills slots 0 to 29999 with fresh DSO instances flagged NotValid.
    ''' Import calls this first, so it can assign fields straight into DSOO(N_Obj) without creating
    ''' objects.
    ''' </summary>
    Public Sub Init()
        Dim I As Object
        Dim DSX As DSO

        Version = ""

        'Number of member objects
        N_Obj = 0

        'Clear the member objects
        For I = 0 To 29999

            DSX = New DSO
            DSX.Id = ""
            DSX.RA = 0.0
            DSX.DC = 0.0
            DSX.PA = 0.0
            DSX.NotValid = True

            DSOO(I) = DSX

        Next I

    End Sub

    Public Sub Import(ByVal XMLName) 'Load SAC Catalog and select objects

        ' Clearing first means a failed read leaves an empty catalog rather than the previous
        ' contents.
        Init()

        Dim DS As DataSet
        Dim DTR As DataRow
        Dim L_Culture As String
        Dim Zti As Object

        ' The culture name is saved so it can be restored on both the error exit and the normal
        ' exit. Forcing en-US makes the CType conversions below read RA, DC, size and magnitude
        ' with '.' as the decimal separator, matching what Export writes.
        L_Culture = Globalization.CultureInfo.CurrentCulture.ToString
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")


        DS = New DataSet

        Try

            ' ReadSchema takes table and column definitions from the schema that Export embeds in
            ' the file.
            DS.ReadXml(Main.Folder_Catalogs & XMLName, XmlReadMode.ReadSchema)

        Catch ex As Exception

            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(L_Culture)

            ' A missing favorites file fails without a popup. Any other missing or unreadable file
            ' shows a popup centred on the main window. Either way the catalog stays empty after
            ' Init.
            If Not (XMLName = NameFAV & ".xml") Then
                PopUp.Launch(XMLName & " not found", Main.Location.X + (Main.Width / 2) - PopUp.Size.Width / 2, Main.Location.Y + (Main.Height / 2) - PopUp.Size.Height / 2)
            End If

            Exit Sub

        End Try

        ' Version ends up as column 0 of the last row of the first table. Export writes a single
        ' row whose first column is the file name, so Version is the name the file was exported
        ' under.
        For Each DTR In DS.Tables(0).Rows

            Version = CType(DTR(0), String)

        Next DTR

        'Import SAC catalog data

        'List of member objects
        Zti = 1.35792468

        ' Columns are read by position, in the order Export writes them. Each row's RA and DC are
        ' stored minus a per-row offset. The offset starts at 1.35792468, and after each row it
        ' becomes three times its fractional part: 1.35792468, then 1.07377404, then 0.22132212.
        ' Export adds the same sequence back in the same row order, so the offsets only cancel if
        ' the rows keep their order.
        For Each DTR In DS.Tables(1).Rows

            DSOO(N_Obj).Id = CType(DTR(0), String)
            DSOO(N_Obj).CatName = CType(DTR(1), String)
            DSOO(N_Obj).CatNum = CType(DTR(2), Long)
            DSOO(N_Obj).Aliases = CType(DTR(3), String)
            DSOO(N_Obj).Type = CType(DTR(4), String)
            DSOO(N_Obj).Descr = CType(DTR(5), String)
            DSOO(N_Obj).RA = CType(DTR(6), Double) - Zti
            DSOO(N_Obj).DC = CType(DTR(7), Double) - Zti
            ' The file has no columns for position angle or guide star, so these are reset on
            ' every import.
            DSOO(N_Obj).PA = 0.0
            DSOO(N_Obj).Size = CType(DTR(8), Double)
            DSOO(N_Obj).Mag = CType(DTR(9), Double)
            DSOO(N_Obj).GuideStar = ""
            DSOO(N_Obj).GuideMag = 0
            DSOO(N_Obj).Cnstln = CType(DTR(10), String)
            DSOO(N_Obj).Credit = CType(DTR(11), String)

            DSOO(N_Obj).Photo = CType(DTR(12), String)

            'Precession RA=0 & DC=0 and other properties
            DSOO(N_Obj).X_RA = DSOO(N_Obj).RA
            DSOO(N_Obj).X_DC = DSOO(N_Obj).DC


            'Flag to signal the need to update properties
            DSOO(N_Obj).NotValid = True

            ' The offset is advanced once per row after it is used, exactly as Export does, which
            ' keeps the two sequences aligned.
            Zti = 3 * ((Zti) - Math.Floor(Zti))
            N_Obj += 1

        Next DTR


        DS.Dispose()

        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(L_Culture)

    End Sub

    ''' <summary>
    ''' Builds two tables, a one-row header and one row per member, and writes them with their
    ''' schema to the catalogs folder, overwriting any file of that name.
    ''' </summary>
    Public Sub Export(ByVal XMLName) 'Save SAC/OTHER Catalog

        Dim DS As New DataSet

        Dim DT1 As New DataTable
        Dim DT2 As New DataTable
        Dim DCC As Object
        Dim DTX As DataRow
        Dim Zti As Object
        Dim L_Culture As String

        L_Culture = Globalization.CultureInfo.CurrentCulture.ToString
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")


        ' Columns added without a type hold strings, so every numeric value below is converted
        ' with CStr under en-US.
        DT1.Columns.Add(New DataColumn("TITLE"))
        DT1.Columns.Add(New DataColumn("AUTHOR"))
        DT1.Columns.Add(New DataColumn("COPYRIGHT"))

        DTX = DT1.NewRow

        'Save SAC Catalog
        DTX("TITLE") = XMLName
        DTX("AUTHOR") = "CCDNavigator"
        DTX("COPYRIGHT") = "Copyright © 2006 Jane Q. Sample. All Rights Reserved."

        DT1.Rows.Add(DTX)
        DS.Tables.Add(DT1)

        'Save SAC Catalog data

        'Must dimension all columns before creating the rows
        DT2.Columns.Add(New DataColumn("ID"))
        DT2.Columns.Add(New DataColumn("CATNME"))
        DT2.Columns.Add(New DataColumn("CATNUM"))
        DT2.Columns.Add(New DataColumn("NAMES"))
        DT2.Columns.Add(New DataColumn("TYPE"))
        DT2.Columns.Add(New DataColumn("DESCR"))
        DT2.Columns.Add(New DataColumn("RA"))
        DT2.Columns.Add(New DataColumn("DC"))
        DT2.Columns.Add(New DataColumn("SIZE"))
        DT2.Columns.Add(New DataColumn("MAG"))
        DT2.Columns.Add(New DataColumn("CONSTELLATION"))
        DT2.Columns.Add(New DataColumn("CREDIT"))
        DT2.Columns.Add(New DataColumn("JPEG"))

        Zti = 1.35792468
        ' Only live members 0 to N_Obj-1 are written; leftover slots beyond the count are ignored.
        For DCC = 0 To N_Obj - 1

            DTX = DT2.NewRow
            DTX("ID") = DSOO(DCC).Id
            DTX("CATNME") = DSOO(DCC).CatName
            DTX("CATNUM") = DSOO(DCC).CatNum
            DTX("NAMES") = DSOO(DCC).Aliases
            DTX("TYPE") = DSOO(DCC).Type
            DTX("DESCR") = DSOO(DCC).Descr
            ' Adding the offset undoes the subtraction made in Import for the row at the same
            ' position.
            DTX("RA") = CStr(DSOO(DCC).RA + Zti)
            DTX("DC") = CStr(DSOO(DCC).DC + Zti)
            DTX("SIZE") = CStr(DSOO(DCC).Size)
            DTX("MAG") = CStr(DSOO(DCC).Mag)
            DTX("CONSTELLATION") = DSOO(DCC).Cnstln
            DTX("CREDIT") = DSOO(DCC).Credit

            DTX("JPEG") = DSOO(DCC).Photo

            DT2.Rows.Add(DTX)

            ' Same recurrence as in Import, advanced after each row.
            Zti = 3 * ((Zti) - Math.Floor(Zti))

        Next DCC

        DS.Tables.Add(DT2)
        ' WriteSchema stores the column names in the file so that Import with ReadSchema can
        ' reopen it.
        DS.WriteXml(Main.Folder_Catalogs & XMLName, XmlWriteMode.WriteSchema)

        DS.Dispose()
        DT2.Dispose()

        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(L_Culture)

    End Sub

    ''' <summary>
    ''' Loads a separate Catalog from XmlFile on every call and scans it linearly for a matching Id;
    ''' this instance is not touched. If the file cannot be read, the temporary catalog is empty and
    ''' the result is False. A popup still appears unless the file is the favorites file.
    ''' </summary>
    Public Function IsIn(ByVal DTX, ByVal XmlFile)

        Dim K As Integer
        Dim SACx As Catalog

        SACx = New Catalog

        SACx.Import(XmlFile)

        IsIn = False

        'Look for the Key value ... This can be slow!
        For K = 0 To SACx.N_Obj - 1
            If SACx.DSOO(K).Id = DTX.ID Then
                IsIn = True
                Exit For
            End If
        Next K

    End Function

    ''' <summary>
    ''' Matches on Id. A match is overwritten in place with the passed object itself, keeping its
    ''' position. Otherwise the object is appended at N_Obj, so Add never creates a second entry
    ''' with the same Id.
    ''' </summary>
    Public Sub Add(ByVal DTX)

        Dim N As Integer

        For N = 0 To N_Obj - 1

            If DSOO(N).Id = DTX.ID Then

                'Already in list => replace it
                DSOO(N) = DTX
                ' The popup appears only on replacement; appending is silent.
                PopUp.Launch(DTX.ID + " has been updated", Main.Location.X + (Main.Width / 2) - PopUp.Size.Width / 2, Main.Location.Y + (Main.Height / 2) - PopUp.Size.Height / 2)

                Exit Sub

            End If

        Next N

        DSOO(N_Obj) = DTX

        N_Obj += 1

    End Sub

    ''' <summary>
    ''' Removes the first entry whose Id matches by shifting every later entry down one slot. For
    ''' example, with N_Obj 3, removing index 0 moves entries 1 and 2 to 0 and 1, and N_Obj becomes
    ''' 2. If no entry matches, a popup reports it and nothing changes.
    ''' </summary>
    Public Sub Remove(ByVal DTX)

        Dim N As Integer
        Dim K As Integer

        For N = 0 To N_Obj - 1

            If DSOO(N).Id = DTX.ID Then

                For K = N To N_Obj - 1

                    DSOO(K) = CType(DSOO(K + 1), DSO)

                Next K

                N_Obj -= 1

                Exit Sub

            End If

        Next N

        PopUp.Launch(DTX.ID + " is not a member", Main.Location.X + (Main.Width / 2) - PopUp.Size.Width / 2, Main.Location.Y + (Main.Height / 2) - PopUp.Size.Height / 2)

    End Sub

    'Extracts from the Current Catalog all the objects satisfying the criteria
    Public Sub Filter(ByVal CatName)

        'DeepSky is reused with only the qualifying objects
        Dim K As Integer
        ' Nk is the write index and never passes K, so copying DSOO(K) into DSOO(Nk) only
        ' overwrites entries already examined. Survivors keep their relative order.
        Dim Nk As Integer

        'Get the catalogue name(s) selected
        Dim MyCatName As Object = IIf(CatName = NameDSE + ".xml", CatalogState, ALL)
        ' The state strings are lists of '#'-wrapped tokens. An entry matches if '#name#' occurs
        ' in the list or the list is '*'. CatalogState is applied only when filtering the NameDSE
        ' file; any other file is checked against ALL.
        Dim MyClassState As Object = ClassState

        Nk = 0
        For K = 0 To Me.N_Obj - 1
            ' Catalog and constellation must both match before any other test is tried.
            If (MyCatName.IndexOf("#" + Me.DSOO(K).CatName + "#") >= 0 Or MyCatName = "*") AndAlso (Constellation.CnstlnState.IndexOf("#" + Me.DSOO(K).Cnstln + "#") >= 0 Or Constellation.CnstlnState = "*") Then
                ' An entry with an empty Type passes the class test whatever ClassState holds.
                If (MyClassState.IndexOf("#" + Me.DSOO(K).Type + "#") >= 0 Or MyClassState = "*" Or Me.DSOO(K).Type = "") Then
                    ' When UseAllCriteria is off, only the catalog, constellation, class and
                    ' dark-transit tests apply.
                    If UseAllCriteria Then
                        ' A size of 0 skips both the minimum and the maximum size limits.
                        If Me.DSOO(K).Size >= MinSize Or Me.DSOO(K).Size = 0.0 Then
                            If Me.DSOO(K).Size <= MaxSize Or Me.DSOO(K).Size = 0.0 Then
                                ' The value compared with MinElev is DC + 90 - latitude in the
                                ' north and -DC + 90 + latitude in the south. For latitude 45 and
                                ' DC 20 it is 65; for latitude -30 and DC -10 it is 70.
                                If (IIf(Observatory.Latitude >= 0.0, Me.DSOO(K).DC + (90.0 - Observatory.Latitude), -Me.DSOO(K).DC + (90.0 + Observatory.Latitude)) >= MinElev) Then
                                    ' Magnitudes of 99 or 0 pass regardless of MinMag; any other
                                    ' magnitude must not exceed MinMag.
                                    If (Me.DSOO(K).Mag <= MinMag Or Me.DSOO(K).Mag = 99 Or Me.DSOO(K).Mag = 0) Then
                                        If Me.DSOO(K).Duration >= MinAvail Then
                                            If UseDarkTransit Then
                                                ' The transit must fall between DarkStart and
                                                ' DarkEnd, inclusive at both ends.
                                                If Me.DSOO(K).Transit >= Session.DarkStart And Me.DSOO(K).Transit <= Session.DarkEnd Then
                                                    Me.DSOO(Nk) = Me.DSOO(K)
                                                    Nk += 1
                                                End If
                                            Else
                                                Me.DSOO(Nk) = Me.DSOO(K)
                                                Nk += 1
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If UseDarkTransit Then
                            If Me.DSOO(K).Transit >= Session.DarkStart And Me.DSOO(K).Transit <= Session.DarkEnd Then
                                Me.DSOO(Nk) = Me.DSOO(K)
                                Nk += 1
                            End If
                        Else
                            Me.DSOO(Nk) = Me.DSOO(K)
                            Nk += 1
                        End If
                    End If
                End If
            End If
        Next K
        'N_Obj (member objects, new dimension)

        Me.N_Obj = Nk

    End Sub

    ''' <summary>
    ''' Selection sort: each pass finds the entry that belongs at Smin and swaps it into place,
    ''' which takes quadratic time. An unrecognised mode leaves the order unchanged.
    ''' </summary>
    Public Sub Sort(ByVal SortMode)

        'DeepSky is sorted on 'sort mode'
        Dim Smin As Integer
        Dim Scan As Integer
        Dim Max As Integer
        Dim DTX As DSO
        Dim I As Long
        Dim II As Long

        DTX = New DSO

        ' II is only used to scale the progress bar. For N_Obj 3000 it is 4,501,500, so the bar
        ' updates every 225,075 inner steps, roughly every 5 percent.
        II = N_Obj * (N_Obj + 1) / 2

        ' The wait screen appears only for more than 2000 entries, and its abort button is hidden,
        ' so the sort cannot be cancelled.
        If N_Obj > 2000 Then
            WaitScreen.Text = "Working..."
            WaitScreen.Show()
            WaitScreen.PercentDone.Value = 0
            WaitScreen.AbortButton.Visible = False
            WaitScreen.Refresh()
        End If

        I = 0
        ' Orders by ascending From, then Until, then Transit. Max actually holds the index of the
        ' entry that should come first.
        If SortMode = "Precedence" Then
            For Smin = 0 To N_Obj - 2
                Max = Smin
                For Scan = Smin + 1 To N_Obj - 1
                    If DSOO(Max).From > DSOO(Scan).From Then
                        Max = Scan
                    ElseIf DSOO(Max).From = DSOO(Scan).From Then
                        If DSOO(Max).Until > DSOO(Scan).Until Then
                            Max = Scan
                        ElseIf DSOO(Max).Until = DSOO(Scan).Until Then
                            If DSOO(Max).Transit > DSOO(Scan).Transit Then
                                Max = Scan
                            End If
                        End If
                    End If
                    If N_Obj > 2000 Then
                        I += 1
                        If (I Mod CLng(II / 20)) = 0 Then
                            WaitScreen.PercentDone.Value = 100 * I / II
                            WaitScreen.Refresh()
                            ' Lets the window repaint during the long loop.
                            Application.DoEvents()
                        End If
                    End If
                Next Scan
                ' The swap is skipped when the entry at Smin is already the chosen one.
                If Max <> Smin Then
                    DTX = DSOO(Smin)
                    DSOO(Smin) = DSOO(Max)
                    DSOO(Max) = DTX
                End If
            Next Smin
        End If


        ' Orders by longest Duration first, and among equal durations by earlier Transit.
        If SortMode = "Availability" Then
            For Smin = 0 To N_Obj - 2
                Max = Smin
                For Scan = Smin + 1 To N_Obj - 1
                    If DSOO(Max).Duration < DSOO(Scan).Duration Then
                        Max = Scan
                    ElseIf DSOO(Max).Duration = DSOO(Scan).Duration Then
                        If DSOO(Max).Transit > DSOO(Scan).Transit Then
                            Max = Scan
                        End If
                    End If
                    If N_Obj > 2000 Then
                        I += 1
                        If (I Mod CLng(II / 20)) = 0 Then
                            WaitScreen.PercentDone.Value = 100 * I / II
                            WaitScreen.Refresh()
                            Application.DoEvents()
                        End If
                    End If
                Next Scan
                If Max <> Smin Then
                    DTX = DSOO(Smin)
                    DSOO(Smin) = DSOO(Max)
                    DSOO(Max) = DTX
                End If
            Next Smin
        End If

        ' Orders by ascending Transit only; the relative order of equal transits is not preserved.
        If SortMode = "Transit" Then
            For Smin = 0 To N_Obj - 2
                Max = Smin
                For Scan = Smin + 1 To N_Obj - 1
                    If DSOO(Max).Transit > DSOO(Scan).Transit Then
                        Max = Scan
                    End If
                    If N_Obj > 2000 Then
                        I += 1
                        If (I Mod CLng(II / 20)) = 0 Then
                            WaitScreen.PercentDone.Value = 100 * I / II
                            WaitScreen.Refresh()
                            Application.DoEvents()
                        End If
                    End If
                Next Scan
                If Max <> Smin Then
                    DTX = DSOO(Smin)
                    DSOO(Smin) = DSOO(Max)
                    DSOO(Max) = DTX
                End If
            Next Smin
        End If

        ' Orders by largest Size first, and among equal sizes by earlier Transit.
        If SortMode = "Size" Then
            For Smin = 0 To N_Obj - 2
                Max = Smin
                For Scan = Smin + 1 To N_Obj - 1
                    If DSOO(Max).Size < DSOO(Scan).Size Then
                        Max = Scan
                    ElseIf DSOO(Max).Size = DSOO(Scan).Size Then
                        If DSOO(Max).Transit > DSOO(Scan).Transit Then
                            Max = Scan
                        End If
                    End If
                    If N_Obj > 2000 Then
                        I += 1
                        If (I Mod CLng(II / 20)) = 0 Then
                            WaitScreen.PercentDone.Value = 100 * I / II
                            WaitScreen.Refresh()
                            Application.DoEvents()
                        End If
                    End If
                Next Scan
                If Max <> Smin Then
                    DTX = DSOO(Smin)
                    DSOO(Smin) = DSOO(Max)
                    DSOO(Max) = DTX
                End If
            Next Smin
        End If

        ' Compares CatName as strings and then CatNum as a number, so within one catalog number 2
        ' comes before 10.
        If SortMode = "ID" Then
            For Smin = 0 To N_Obj - 2
                Max = Smin
                For Scan = Smin + 1 To N_Obj - 1
                    If DSOO(Max).CatName > DSOO(Scan).CatName Then
                        Max = Scan
                    ElseIf DSOO(Max).CatName = DSOO(Scan).CatName Then
                        If DSOO(Max).CatNum > DSOO(Scan).CatNum Then
                            Max = Scan
                        End If
                    End If
                    If N_Obj > 2000 Then
                        I += 1
                        If (I Mod CLng(II / 20)) = 0 Then
                            WaitScreen.PercentDone.Value = 100 * I / II
                            WaitScreen.Refresh()
                            Application.DoEvents()
                        End If
                    End If
                Next Scan
                If Max <> Smin Then
                    DTX = DSOO(Smin)
                    DSOO(Smin) = DSOO(Max)
                    DSOO(Max) = DTX
                End If
            Next Smin
        End If

        ' Close is called in every mode, even when the wait screen was never shown.
        WaitScreen.Close()

    End Sub

End Class
End Namespace
