' Builds query URLs for the NASA SkyView image service from an object's right ascension,
' declination and position angle. Init shows a JPEG preview sized to the camera field in the
' form's WebBrowser. Get_Thumbnail downloads three TIFF survey plates (-L, -R, -B) into a folder
' through DownloadImage, and MakeColor later loads those plates into COM imaging documents,
' derives a -G plate and writes a color image. DRO, URLstring and the image sizes are shared
' fields that each entry point overwrites, so MakeColor relies on an earlier Get_Thumbnail for the
' same object and folder.
Imports System.IO
Imports System.Net
Imports System.Threading

Namespace CCDNavigator
Public Class DSS
    ''' <summary>
    ''' Base pixel sizes, reset by each entry point: 150 x 100 for the preview and 600 x 400 for the
    ''' downloaded plates.
    ''' </summary>
    Dim IMAGE_SIZE_X, IMAGE_SIZE_Y As Integer
    ''' <summary>
    ''' Scales the preview's long side: 2.7 * 150 gives 405 pixels.
    ''' </summary>
    Dim IMAGE_SCALE As Double = 2.7
    Public URLstring As String
    ''' <summary>
    ''' The object currently shown or processed; Init, Get_Thumbnail and MakeColor each replace it.
    ''' </summary>
    Public DRO As DSO
    Public Sub Init(DSO As DSO)
        ' Puts the window to the right of Main and moves it 28 pixels down and right per
        ' Main.NextPane, so successive panes cascade.
        Me.DesktopBounds = New Rectangle(Main.Location.X + Main.Size.Width + 28 * Main.NextPane, Main.Location.Y + 28 * Main.NextPane, Me.Size.Width, Me.Size.Height)
        DRO = DSO
        ' The culture name is saved here and restored once the URL is built, so FormatNumber
        ' writes decimals with a period while the query is assembled.
        Dim KeepLocale As String = System.Globalization.CultureInfo.CurrentCulture.ToString
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        URLstring = "http://skyview.gsfc.nasa.gov/cgi-bin/images"
        ' The factor 15 turns hours of right ascension into degrees, e.g. RA 5.5 becomes
        ' 82.500000.
        URLstring = URLstring & "?VCOORD=" & FormatNumber((15.0 * DRO.RA), 6) & "," & FormatNumber(DRO.DC, 6)
        ' The rotation sent is the negated position angle, passed through Utils.Range and given
        ' one decimal.
        URLstring = URLstring & "&ROTATION=" & FormatNumber(Utils.Range(-DRO.PA), 1)
        URLstring = URLstring & "&SURVEY=Digitized%20sky%20Survey"
        URLstring = URLstring & "&RETURN=JPEG"
        URLstring = URLstring & "&COLTAB=B-W%20Linear"
        URLstring = URLstring & "&RESAMP=Interpolation"
        IMAGE_SIZE_X = 150
        IMAGE_SIZE_Y = 100
        ' SFACTR is the same in both branches, the field in degrees (arcminutes / 60); only PIXELS
        ' differs. The longer side gets 405 pixels and the other is scaled by the aspect ratio: a
        ' 30' x 20' field gives 405,270 and 20' x 30' gives 270,405. Equal sides take the Else
        ' branch and give 405,405.
        If Camera.FOV.X > Camera.FOV.Y Then
            URLstring = URLstring & "&SFACTR=" & FormatNumber(Camera.FOV.X / 60, 4) & "," & FormatNumber(Camera.FOV.Y / 60, 4)
            URLstring = URLstring & "&PIXELS=" & FormatNumber(IMAGE_SCALE * IMAGE_SIZE_X, 0) & "," & FormatNumber(IMAGE_SCALE * IMAGE_SIZE_X * Camera.FOV.Y / Camera.FOV.X, 0)
        Else
            URLstring = URLstring & "&SFACTR=" & FormatNumber(Camera.FOV.X / 60, 4) & "," & FormatNumber(Camera.FOV.Y / 60, 4)
            URLstring = URLstring & "&PIXELS=" & FormatNumber(IMAGE_SCALE * IMAGE_SIZE_X * Camera.FOV.X / Camera.FOV.Y, 0) & "," & FormatNumber(IMAGE_SCALE * IMAGE_SIZE_X, 0)
        End If
        Me.Text = "Retrieving " & DRO.Id & " from NASA SkyView"
        Me.Cursor = Cursors.WaitCursor
        ' Navigate returns before the page loads; Wb_Navigated resets the title and cursor later,
        ' so the culture can be restored straight after this call.
        WB.Navigate(URLstring)

        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(KeepLocale)

        Me.Show()
    End Sub
  
    ''' <summary>
    ''' Replaces the "Retrieving" title with the object, camera name and field size in arcminutes,
    ''' and ends the wait cursor.
    ''' </summary>
    Private Sub Wb_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WB.Navigated
        Me.Text = DRO.Id & " in " & Camera.CamName & " (" & FormatNumber(Camera.FOV.X, 1) & "' x " & FormatNumber(Camera.FOV.Y, 1) & "')"
        Me.Cursor = Cursors.Arrow
    End Sub
    Public Sub Get_Thumbnail(DSX As DSO, DestinationFolder As String)
        Dim FOV_X, FOV_Y As Double
        Dim KeepLocale As String

        IMAGE_SIZE_X = 600  'pixels
        IMAGE_SIZE_Y = 400

        Dim FSO = CreateObject("Scripting.FileSystemObject")
        DRO = DSX

        ' Later tests override earlier ones, so the largest band that matches wins: Size 0 gives
        ' 10, 2 gives 6, 10 gives 20, 100 gives 110 and 400 is capped at 300.
        If DRO.Size = 0.0 Then FOV_Y = 10.0
        If DRO.Size > 0.0 Then FOV_Y = 3 * DRO.Size
        If DRO.Size >= 5.0 Then FOV_Y = 2 * DRO.Size
        If DRO.Size >= 60.0 Then FOV_Y = 1.1 * DRO.Size
        If DRO.Size >= 300.0 Then FOV_Y = 300.0
        ' Keeps the 600:400 pixel aspect, so FOV_Y 20 gives FOV_X 30.
        FOV_X = IMAGE_SIZE_X * FOV_Y / IMAGE_SIZE_Y
        KeepLocale = System.Globalization.CultureInfo.CurrentCulture.ToString
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        ' A plate already on disk is skipped, so repeated runs fetch only the missing ones.
        ' Download errors are swallowed; DownloadImage removes a failed file, so a later run tries
        ' again.
        If Not FSO.fileexists(DestinationFolder + DRO.Id + "-L.tif") Then
            URLstring = "http://skyview.gsfc.nasa.gov/cgi-bin/images"
            URLstring = URLstring & "?VCOORD=" & FormatNumber((15.0 * DRO.RA), 6) & "," & FormatNumber(DRO.DC, 6)
            URLstring = URLstring & "&ROTATION=" & FormatNumber(Utils.Range(-DRO.PA), 1)
            URLstring = URLstring & "&SURVEY=Digitized%20sky%20Survey"
            URLstring = URLstring & "&RETURN=TIFF"
            URLstring = URLstring & "&COLTAB=B-W%20Linear"
            URLstring = URLstring & "&RESAMP=Interpolation"

            ' With a fixed 600 x 400 output, FOV_X 30 and FOV_Y 20 give SFACTR 0.5000,0.3333.
            URLstring = URLstring & "&SFACTR=" & FormatNumber(FOV_X / 60, 4) & "," & FormatNumber(FOV_Y / 60, 4)
            URLstring = URLstring & "&PIXELS=" & FormatNumber(IMAGE_SIZE_X, 0) & "," & FormatNumber(IMAGE_SIZE_Y, 0)

            Try
                DownloadImage(URLstring, DestinationFolder + DRO.Id + "-L.tif")
            Catch ex As Exception
            End Try

            ' Waits about one second before the next request while pumping window messages so the
            ' form keeps repainting.
            Dim t1 As Object = Environment.TickCount
            While Environment.TickCount < (t1 + 1000)
                Application.DoEvents()
                Me.Refresh()
            End While
        End If

        ' Same request as the -L plate but from the DSS1R survey.
        If Not FSO.fileexists(DestinationFolder + DRO.Id + "-R.tif") Then
            URLstring = "http://skyview.gsfc.nasa.gov/cgi-bin/images"
            URLstring = URLstring & "?VCOORD=" & FormatNumber((15.0 * DRO.RA), 6) & "," & FormatNumber(DRO.DC, 6)
            URLstring = URLstring & "&ROTATION=" & FormatNumber(Utils.Range(-DRO.PA), 1)
            URLstring = URLstring & "&SURVEY=DSS1R"
            URLstring = URLstring & "&RETURN=TIFF"
            URLstring = URLstring & "&COLTAB=B-W%20Linear"
            URLstring = URLstring & "&RESAMP=Interpolation"

            URLstring = URLstring & "&SFACTR=" & FormatNumber(FOV_X / 60, 4) & "," & FormatNumber(FOV_Y / 60, 4)
            URLstring = URLstring & "&PIXELS=" & FormatNumber(IMAGE_SIZE_X, 0) & "," & FormatNumber(IMAGE_SIZE_Y, 0)

            Try
                DownloadImage(URLstring, DestinationFolder + DRO.Id + "-R.tif")
            Catch ex As Exception
            End Try

            Dim t1 As Object = Environment.TickCount
            While Environment.TickCount < (t1 + 1000)
                Application.DoEvents()
                Me.Refresh()
            End While
        End If

        ' Same request again from the DSS1B survey, saved as the -B plate.
        If Not FSO.fileexists(DestinationFolder + DRO.Id + "-B.tif") Then
            URLstring = "http://skyview.gsfc.nasa.gov/cgi-bin/images"
            URLstring = URLstring & "?VCOORD=" & FormatNumber((15.0 * DRO.RA), 6) & "," & FormatNumber(DRO.DC, 6)
            URLstring = URLstring & "&ROTATION=" & FormatNumber(Utils.Range(-DRO.PA), 1)
            URLstring = URLstring & "&SURVEY=DSS1B"
            URLstring = URLstring & "&RETURN=TIFF"
            URLstring = URLstring & "&COLTAB=B-W%20Linear"
            URLstring = URLstring & "&RESAMP=Interpolation"

            URLstring = URLstring & "&SFACTR=" & FormatNumber(FOV_X / 60, 4) & "," & FormatNumber(FOV_Y / 60, 4)
            URLstring = URLstring & "&PIXELS=" & FormatNumber(IMAGE_SIZE_X, 0) & "," & FormatNumber(IMAGE_SIZE_Y, 0)

            Try
                DownloadImage(URLstring, DestinationFolder + DRO.Id + "-B.tif")
            Catch ex As Exception
            End Try

            Dim t1 As Object = Environment.TickCount
            While Environment.TickCount < (t1 + 1000)
                Application.DoEvents()
                Me.Refresh()
            End While
        End If

        ' Puts the thread's original culture back after all three plates.
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(KeepLocale)
    End Sub
    ''' <summary>
    ''' Returns True only when at least one byte was written. The target file is created before the
    ''' first read and is deleted again when the transfer fails.
    ''' </summary>
    Protected Function DownloadImage(ByVal url As String, ByVal destinationFile As String) As Boolean
        Dim response As HttpWebResponse = Nothing
        Dim fileStream As FileStream = Nothing
        Dim downloaded As Boolean = False
        Try
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
            response = DirectCast(request.GetResponse(), HttpWebResponse)
            Dim responseStream As Stream = response.GetResponseStream()
            fileStream = System.IO.File.Open(destinationFile, FileMode.Create, FileAccess.Write)
            Dim totalRead As Integer = 0
            Dim readBytes As Integer = 0
            ' The array has 1025 elements, but each read asks for at most 1024 bytes.
            Dim readBuffer As Byte() = New Byte(1024) {}
            ' Each chunk is written before the test, so the final zero-byte read writes nothing
            ' and ends the loop.
            Do
                readBytes = responseStream.Read(readBuffer, 0, 1024)
                fileStream.Write(readBuffer, 0, readBytes)
                totalRead = totalRead + readBytes
            Loop While readBytes > 0
            responseStream.Close()
            fileStream.Close()
            ' An empty response counts as failure; downloaded stays False, so Finally deletes the
            ' empty file.
            If totalRead = 0 Then
                Return False
            Else
                downloaded = True
                Return True
            End If
        Catch ex As Exception
            Return False
        Finally
            ' Finally also runs after each Return; a second Close on the stream that was already
            ' closed in the Try block has no further effect.
            If fileStream IsNot Nothing Then fileStream.Close()
            If response IsNot Nothing Then response.Close()
            ' The file is deleted only if it was opened, so a request that fails before File.Open
            ' leaves the disk untouched.
            If Not downloaded AndAlso fileStream IsNot Nothing Then System.IO.File.Delete(destinationFile)
        End Try
    End Function
    ''' <summary>
    ''' Needs the -L, -R and -B plates in DestinationFolder and a Color subfolder for the result.
    ''' </summary>
    Public Sub MakeColor(DSX As DSO, DestinationFolder As String)

        DRO = DSX

        IMAGE_SIZE_X = 600  'pixels
        IMAGE_SIZE_Y = 400

        ' Each plate gets its own document; MaximApp4 (green) and MaximApp0 (final color) start
        ' empty.
        Dim MaximApp = CreateObject("MaxIm.Document")
        With MaximApp
            .XSIZE = IMAGE_SIZE_X
            .YSIZE = IMAGE_SIZE_Y
            .Openfile((DestinationFolder + DRO.Id + "-L.tif"))  'L
        End With
        Dim MaximApp2 = CreateObject("MaxIm.Document")
        With MaximApp2
            .XSIZE = IMAGE_SIZE_X
            .YSIZE = IMAGE_SIZE_Y
            .Openfile((DestinationFolder + DRO.Id + "-R.tif"))  'R
        End With
        Dim MaximApp4 = CreateObject("MaxIm.Document")
        With MaximApp4
            .XSIZE = IMAGE_SIZE_X
            .YSIZE = IMAGE_SIZE_Y
        End With
        Dim MaximApp3 = CreateObject("MaxIm.Document")
        With MaximApp3
            .XSIZE = IMAGE_SIZE_X
            .YSIZE = IMAGE_SIZE_Y
            .Openfile((DestinationFolder + DRO.Id + "-B.tif"))  'B
        End With
        Dim MaximApp0 = CreateObject("MaxIm.Document")
        With MaximApp0
            .XSIZE = IMAGE_SIZE_X
            .YSIZE = IMAGE_SIZE_Y
        End With
        MaximApp.AlignImages(0, 1)   'ReferenceIndex, MethodIndex
        MaximApp2.AlignImages(0, 1)   'ReferenceIndex, MethodIndex
        MaximApp3.AlignImages(0, 1)   'ReferenceIndex, MethodIndex
        ' Fills the empty green document, saves it as -G.tif and reopens it from disk so it is
        ' aligned with the other three below.
        MaximApp4.CombineImages(2, True, 1, False)
        MaximApp4.SaveFile((DestinationFolder + DRO.Id + "-G.tif"), 5, 0, 0) 'G
        MaximApp4.close()
        MaximApp4.Openfile((DestinationFolder + DRO.Id + "-G.tif"))
        MaximApp.AlignImages(0, 1)   'ReferenceIndex, MethodIndex
        MaximApp2.AlignImages(0, 1)   'ReferenceIndex, MethodIndex
        MaximApp4.AlignImages(0, 1)   'ReferenceIndex, MethodIndex
        MaximApp3.AlignImages(0, 1)   'ReferenceIndex, MethodIndex
        ' Statistics over the whole 600 x 400 frame; element 0 of each result is the level
        ' compared between channels.
        Dim fR = MaximApp2.CalcAreaInfo(0, 0, IMAGE_SIZE_X - 1, IMAGE_SIZE_Y - 1)
        Dim fG = MaximApp4.CalcAreaInfo(0, 0, IMAGE_SIZE_X - 1, IMAGE_SIZE_Y - 1)
        Dim fB = MaximApp3.CalcAreaInfo(0, 0, IMAGE_SIZE_X - 1, IMAGE_SIZE_Y - 1)
        Dim fMax As Double = Math.Max(fR(0), Math.Max(fG(0), fB(0)))
        ' All three levels must be nonzero because each one divides fMax in ColorBalance.
        If fR(0) <> 0 And fG(0) <> 0 And fB(0) <> 0 Then
            MaximApp0.CombineColor(1, True, DRO.Id + "-R.tif", DRO.Id + "-G.tif", DRO.Id + "-B.tif", DRO.Id + "-L.tif")
            ' Each channel is scaled by fMax over its own level, green at 90 instead of 100. With
            ' fR 50, fG 100 and fB 80, fMax is 100 and the factors are 200, 90 and 125.
            MaximApp0.ColorBalance((100 * fMax / fR(0)), (90 * fMax / fG(0)), (100 * fMax / fB(0)))
            MaximApp0.ColorSmooth(2, 50, 0)
            MaximApp0.SaveFile(DestinationFolder + "Color\" + DRO.Id + ".tif", 5, 0, 0)
        End If

        ' A plate whose level is 0 is deleted, so the next Get_Thumbnail downloads it again
        ' instead of skipping it.
        If fR(0) = 0 Then My.Computer.FileSystem.DeleteFile(DestinationFolder + DRO.Id + "-R.tif")
        If fG(0) = 0 Then My.Computer.FileSystem.DeleteFile(DestinationFolder + DRO.Id + "-G.tif")
        If fB(0) = 0 Then My.Computer.FileSystem.DeleteFile(DestinationFolder + DRO.Id + "-B.tif")

        ' Each COM document is closed and its reference released explicitly rather than waiting
        ' for garbage collection.
        MaximApp.close()
        System.Runtime.InteropServices.Marshal.ReleaseComObject(MaximApp)
        MaximApp = Nothing
        MaximApp2.close()
        System.Runtime.InteropServices.Marshal.ReleaseComObject(MaximApp2)
        MaximApp2 = Nothing

        MaximApp4.close()
        System.Runtime.InteropServices.Marshal.ReleaseComObject(MaximApp4)
        MaximApp4 = Nothing

        MaximApp3.close()
        System.Runtime.InteropServices.Marshal.ReleaseComObject(MaximApp3)
        MaximApp3 = Nothing

        MaximApp0.close()
        System.Runtime.InteropServices.Marshal.ReleaseComObject(MaximApp0)
        MaximApp0 = Nothing

    End Sub
End Class
End Namespace
