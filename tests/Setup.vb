' Test helpers: installs the shipped data into Documents\BelveLix\CCDNavigator2 (a fresh $HOME under
' Mono, set by test.sh) as start.sh does, with the thumbnail names already encrypted, so that Main_Load
' asks nothing; then starts the program's own default Main through its Load.
Public Module Setup
    Public ReadOnly Data As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "src", "Data", "CCDNavigator2")
    Public ReadOnly Navigator As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "BelveLix", "CCDNavigator2")
    Private Started As Boolean

    Public Function Main() As CCDNavigator.Main
        If Not Started Then
            Started = True
            For Each F As String In Directory.GetFiles(Data, "*", SearchOption.AllDirectories)
                Dim T As String = Path.Combine(Navigator, F.Substring(Data.Length + 1))
                If T.Contains("Thumbnails") Then T = Path.Combine(Path.GetDirectoryName(T), Utils.Encrypt(Path.GetFileNameWithoutExtension(T), "YesNowIsTheTimeToTryCCDNavigator", True) & ".jpg")
                Directory.CreateDirectory(Path.GetDirectoryName(T))
                File.Copy(F, T, True)
            Next
            For Each D As String In {"Sessions", "Targets", "Updates"}
                Directory.CreateDirectory(Path.Combine(Navigator, D))
            Next
            My.Forms.Main.Show()
            Application.DoEvents()
        End If
        Return My.Forms.Main
    End Function
End Module
