' Shows a Digitized Sky Survey image of one target in an embedded web browser, and can save a
' smaller copy of it as a GIF in a local cache folder. The caller fills RA, DC, ANGLE, X_FOV,
' Y_FOV and TARGET_NAME before the form loads. Loading builds a SkyView query and points the
' browser at it, and the Navigated handler then offers the cache button only if no cached file
' exists. Clicking that button rebuilds the same query at the thumbnail size, downloads it through
' DownloadImage and shows it in Form1's picture box. Both query builders switch the thread to
' en-US while formatting numbers, then restore the previous culture.
Imports System.Threading
Imports System.Globalization.CultureInfo
Imports System.Net

Namespace WindowsApplication1
Public Class DSS_GUI
    'http://skyview.gsfc.nasa.gov/cgi-bin/images?Position=05%2031%2026.40%20-05%2016%2027.0&Survey=Digitized%20sky%20Survey&Return=GIF&Coordinates=equatorial(J2000)&projection=Tangent&Scaling=Linear&Sampling=Nearest%20Neighbor&Pixels=300&size=0.53999997,0.53999997
    'http://skyview.gsfc.nasa.gov/cgi-bin/images?VCOORD=82.410000,-05.269200
    'REVERSED:  http://skyview.gsfc.nasa.gov/cgi-bin/images?VCOORD=12.615465,24.335605
    'MODERN:   http://skyview.gsfc.nasa.gov/cgi-bin/images?VCOORD=12.615465,24.335605&ROTATION=0&SURVEY=Digitized%20sky%20Survey&RETURN=GIF&SFACTR=1.0,1.0&COLTAB=B-W%20Linear&RESAMP=Flux%20Conserving&PIXELS=224,224
    'ANGLES: ROTATION=0, 45, 90, ...
    'MW:http://skyview.gsfc.nasa.gov/cgi-bin/images?VCOORD=180.00,00.00&ROTATION=0&SURVEY=Digitized%20sky%20Survey&RETURN=HTML&SFACTR=150,150&COLTAB=B-W%20Linear&RESAMP=Flux%20Conserving&PIXELS=300,300
    Public URLstring As String, TARGET_NAME As String
    ''' <summary>
    ''' RA is in hours and is multiplied by 15 for the query, so 5.5 hours becomes 82.500000
    ''' degrees, while DC goes in unchanged. X_FOV and Y_FOV are in arcminutes, as the window title
    ''' shows, and ANGLE is in degrees.
    ''' </summary>
    Public RA As Double, DC As Double, ANGLE As Double, X_FOV As Double, Y_FOV As Double
    ''' <summary>
    ''' Pixel length of the longer side for the displayed image and for the cached thumbnail; the
    ''' shorter side is scaled to keep the field's aspect ratio.
    ''' </summary>
    Public IMAGE_SIZE = 400, CACHE_SIZE = 150

    ''' <summary>
    ''' The cache button stays hidden until navigation finishes, so it cannot be clicked before the
    ''' Navigated handler decides whether a cached file already exists.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Add_Cache.Visible = False
        Get_Image()

    End Sub

    Sub Get_Image()

        ' The current culture name is kept so it can be restored at the end; en-US is forced so
        ' FormatNumber writes periods, not commas, as decimal points in the query.
        Dim Region As String = CurrentCulture.ToString
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        URLstring = "http://skyview.gsfc.nasa.gov/cgi-bin/images"
        URLstring = URLstring & "?VCOORD=" & FormatNumber(15 * RA, 6, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "," & _
        FormatNumber(DC, 6, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        ' The angle is negated before being passed through Form1.Range and is written with one
        ' decimal.
        URLstring = URLstring & "&ROTATION=" & FormatNumber(Form1.Range(-ANGLE), 1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        URLstring = URLstring & "&SURVEY=Digitized%20sky%20Survey"
        URLstring = URLstring & "&RETURN=GIF"
        URLstring = URLstring & "&COLTAB=B-W%20Linear"
        URLstring = URLstring & "&RESAMP=Interpolation"

        ' The longer side gets IMAGE_SIZE pixels and the other side is scaled by the FOV ratio.
        ' With X_FOV 60 and Y_FOV 40 this gives SFACTR=1.0000,0.6667 and PIXELS=400,267. When both
        ' fields are equal the Else branch runs and gives 400,400.
        If (X_FOV > Y_FOV) Then
            URLstring = URLstring & "&SFACTR=" & _
            FormatNumber(X_FOV / 60, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "," & _
            FormatNumber(Y_FOV / 60, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            URLstring = URLstring & "&PIXELS=" & FormatNumber(IMAGE_SIZE, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "," & FormatNumber(IMAGE_SIZE * Y_FOV / X_FOV, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        Else
            URLstring = URLstring & "&SFACTR=" & _
            FormatNumber(X_FOV / 60, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "," & _
            FormatNumber(Y_FOV / 60, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            URLstring = URLstring & "&PIXELS=" & FormatNumber(IMAGE_SIZE * X_FOV / Y_FOV, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "," & FormatNumber(IMAGE_SIZE, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        End If

        Text = "Retrieving " & TARGET_NAME & " from NASA SkyView"
        Cursor = Cursors.WaitCursor
        ' Navigate returns before the page loads; the wait cursor is reset in Wb_Navigated.
        WB.Navigate(URLstring)
        ' The culture is restored right after navigation starts, so later formatting in the
        ' program uses the user's settings again.
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(Region)

    End Sub


    Private Sub Wb_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WB.Navigated
        Text = TARGET_NAME & "   FOV = " & FormatNumber(X_FOV, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "' x " & Format(Y_FOV, 0) & _
        "'   Angle = " & FormatNumber(ANGLE, 1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " degs"
        Cursor = Cursors.Arrow
        ' The cache file is TARGET_NAME plus .gif inside Form1.DSS_Folder, and the button appears
        ' only when that file is absent.
        If System.IO.File.Exists(Form1.DSS_Folder + "\" + TARGET_NAME + ".gif") Then
            Add_Cache.Visible = False
        Else : Add_Cache.Visible = True
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_Cache.Click
        Get_Thumbnail()
    End Sub

    '######################################   Put THUMBNAIL into cache  ##########################################
    '######################################  #################################  ##########################################
    Sub Get_Thumbnail()
        ' Builds the same query as Get_Image but with CACHE_SIZE as the long side, so a field of
        ' 60 by 40 arcminutes gives PIXELS=150,100.
        Dim Region As String = CurrentCulture.ToString
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        URLstring = "http://skyview.gsfc.nasa.gov/cgi-bin/images"
        URLstring = URLstring & "?VCOORD=" & FormatNumber(15 * RA, 6, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "," & _
        FormatNumber(DC, 6, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        URLstring = URLstring & "&ROTATION=" & FormatNumber(Form1.Range(-ANGLE), 1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        URLstring = URLstring & "&SURVEY=Digitized%20sky%20Survey"
        URLstring = URLstring & "&RETURN=GIF"
        URLstring = URLstring & "&COLTAB=B-W%20Linear"
        URLstring = URLstring & "&RESAMP=Interpolation"

        If (X_FOV > Y_FOV) Then
            URLstring = URLstring & "&SFACTR=" & _
            FormatNumber(X_FOV / 60, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "," & _
            FormatNumber(Y_FOV / 60, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            URLstring = URLstring & "&PIXELS=" & FormatNumber(CACHE_SIZE, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "," & FormatNumber(CACHE_SIZE * Y_FOV / X_FOV, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        Else
            URLstring = URLstring & "&SFACTR=" & _
            FormatNumber(X_FOV / 60, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "," & _
            FormatNumber(Y_FOV / 60, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            URLstring = URLstring & "&PIXELS=" & FormatNumber(CACHE_SIZE * X_FOV / Y_FOV, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "," & FormatNumber(CACHE_SIZE, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        End If
        ' An existing cache file is never overwritten; in that case nothing is downloaded, but the
        ' button is still hidden at the end.
        If Not (System.IO.File.Exists(Form1.DSS_Folder + "\" + TARGET_NAME + ".gif")) Then
            Form1.GUI_Credit.Text = "Retrieving from NASA SkyView"
            ' Refresh repaints Form1 so the status text shows before the download blocks this
            ' thread.
            Form1.Refresh()
            ' The download writes straight to the cache path. The picture and credit change only
            ' when DownloadImage reports success; on failure Form1 keeps the retrieving text.
            If DownloadImage(URLstring, Form1.DSS_Folder + "\" + TARGET_NAME + ".gif") Then
                Form1.GUI_Picture.Image = System.Drawing.Image.FromFile(Form1.DSS_Folder + "\" + TARGET_NAME + ".gif")
                Form1.GUI_Credit.Text = "Your SkyView DSS image"
            End If
        End If
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(Region)
        Add_Cache.Visible = False

    End Sub

    '--------------------- Download the GIF image from the URL ------------------------------
    '--------------------- Download the GIF image from the URL ------------------------------
    Protected Function DownloadImage(ByVal url As String, ByVal destinationFile As String) As Boolean
        ' These are declared outside the Try so Finally can close the response and the file, and
        ' downloaded tells Finally whether to keep the file.
        Dim myWebResponse As HttpWebResponse = Nothing
        Dim localFileStream As IO.FileStream = Nothing
        Dim downloaded As Boolean = False
        Try
            Dim myWebRequest As HttpWebRequest = HttpWebRequest.Create(url)
            myWebResponse = myWebRequest.GetResponse()
            Dim responseStream As IO.Stream = myWebResponse.GetResponseStream

            localFileStream = IO.File.Open(destinationFile, IO.FileMode.Create, IO.FileAccess.Write)
            Dim byteSize As Integer
            Dim totalSize As Integer = 0
            Dim downBuffer(1024) As Byte

            ' Reads up to 1024 bytes at a time until Read returns 0; that last zero-byte Write
            ' adds nothing to the file.
            Do
                byteSize = responseStream.Read(downBuffer, 0, 1024)
                localFileStream.Write(downBuffer, 0, byteSize)
                totalSize += byteSize
            Loop While byteSize > 0

            responseStream.Close()
            localFileStream.Close()

            ' An empty response counts as a failure, and the zero-length file made by
            ' FileMode.Create is removed.
            If totalSize = 0 Then
                Return False
            Else
                downloaded = True
                Return True
            End If

        Catch ex As Exception
            ' Any network, HTTP or file error reaches the caller only as False.
            Return False
        Finally
            ' Finally runs after each Return as well, and closing the stream a second time after
            ' the close above has no effect.
            If localFileStream IsNot Nothing Then localFileStream.Close()
            If myWebResponse IsNot Nothing Then myWebResponse.Close()
            ' Any path that did not set downloaded, whether an empty body or an exception after
            ' the file was opened, deletes the file so no partial image stays in the cache. An
            ' exception before the file opens leaves nothing to delete.
            If Not downloaded AndAlso localFileStream IsNot Nothing Then IO.File.Delete(destinationFile)
        End Try
    End Function

End Class
End Namespace
