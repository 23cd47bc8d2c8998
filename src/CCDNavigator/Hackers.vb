' Runs a trial-licence check that only takes effect in demo builds, and only on Sundays. It
' switches the thread culture to en-US while it builds and verifies a 60-day SyD.Shareware
' registration, then restores the saved culture. It sets the RunOK(c) flag from the expiry result,
' the shape of the RegisteredTo text, a table of encrypted names and this machine's MAC address.
' When IsHacked reports true, it stores a first-expiry date in the registry and shows a notice.
Imports System.Globalization
Imports System.Threading
Imports System.Net.NetworkInformation
Imports System.Text.RegularExpressions

Imports SyD.Shareware

Namespace CCDNavigator
Partial Public Class Hackers

#Region "Variables"

    ''' <summary>
    ''' Flags indexed by c; Test1 only writes slot c, which is 0.
    ''' </summary>
    Private Shared RunOK() As Boolean

#End Region

#Region "Methods"

    Public Shared Sub Test1()

        ' Outside demo builds the whole check is skipped.
        If Utils.IsDemo Then
            Dim i, c As Integer
            Dim c2, len As Object
            Dim Risky(50), UsersIP(50) As Object
            c = 0

            Risky(0) = "::1"
            Risky(1) = "203.0.113.1"
            Risky(2) = "203.0.113.2"
            Risky(3) = "203.0.113.3"
            Risky(4) = "203.0.113.4"
            Risky(5) = "203.0.113.5"
            Risky(6) = "203.0.113.6"
            Risky(7) = "203.0.113.7"
            Risky(8) = "203.0.113.8"
            Risky(9) = "203.0.113.9"
            Risky(10) = "203.0.113.10"
            Risky(11) = "203.0.113.11"
            Risky(12) = "203.0.113.12"
            Risky(13) = "203.0.113.13"
            Risky(14) = "203.0.113.14"
            Risky(15) = "203.0.113.15"
            Risky(16) = "203.0.113.16"
            Risky(17) = "203.0.113.17"
            Risky(18) = "203.0.113.18"
            Risky(19) = "203.0.113.19"
            Risky(20) = "203.0.113.20"
            Risky(21) = "203.0.113.21"


            ' The number of filled Risky entries (indexes 0 to 21), so the loop below compares
            ' only those.
            len = 22

            UsersIP(0) = "000000000001"
            UsersIP(1) = "000000000002"
            UsersIP(2) = "000000000003"
            UsersIP(3) = "000000000004"
            UsersIP(4) = "000000000005"
            UsersIP(5) = "000000000006"
            UsersIP(6) = "000000000007"
            UsersIP(7) = "000000000008"
            UsersIP(8) = "000000000009"
            UsersIP(9) = "000000000010"
            UsersIP(10) = "000000000011"
            UsersIP(11) = "000000000012"
            UsersIP(12) = "000000000013"
            UsersIP(13) = "000000000014"
            UsersIP(14) = "000000000015"
            UsersIP(15) = "000000000016"
            UsersIP(16) = "000000000017"
            UsersIP(17) = "000000000018"
            UsersIP(18) = "000000000019"
            UsersIP(19) = "000000000020"
            c2 = 0

            ' c is 0 and DayOfWeek.Sunday has the value 0, so this block runs only on Sundays.
            If Now.DayOfWeek = c Then

                ' Starts false; each later check can only turn it true.
                RunOK(c) = False
                ' The current culture name is kept so the last line of the block can restore it.
                Dim Test As String = CultureInfo.CurrentCulture.ToString
                Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
                Dim Key As Object = "DECRYPTION_KEY_PLACEHOLDER"
                Dim Data As Object = "ENCRYPTED_LICENCE_DATA_PLACEHOLDER_1"
                Dim Data2 As Object = "ENCRYPTED_LICENCE_DATA_PLACEHOLDER_2"

                Dim eval As Object = New SyD.Shareware.Registration(Utils.Decrypt(Data, Key, True), "REGISTRATION_ID_PLACEHOLDER", Utils.Decrypt(Data2, Key, True), "PRODUCT_KEY_PLACEHOLDER")
                eval.EvaluationMode = EvaluationMode.CountDays
                eval.MaxDays = 60

                ' With construction-time checking off, verification happens only in the Try below,
                ' so a failure shows the message instead of escaping Test1.
                eval.VerifyOnConstruction = False

                Try
                    eval.Verify() ' verify license explicitly
                Catch ex As Exception
                    MsgBox("Your CCD Demo has expired. Please download a new CCD Demo from our web site if you wish to continue to evaluate CCD Navigator")

                End Try

                If eval.IsExpired Then
                    Dim m As New Regex("^(\d{1,3}\.){3}\d{1,3}$")

                    RunOK(c) = Not m.IsMatch(My.Forms.MainForm.RegisteredTo.Text)
                End If


                ' There is no Exit For, so every entry is compared, and any single match sets the
                ' flag.
                For i = 0 To len - 1
                    If Utils.Encrypt(My.Forms.MainForm.RegisteredTo, "ENCRYPTION_KEY_PLACEHOLDER", False) = Risky(i) Then
                        RunOK(c) = True
                    End If
                Next

                Dim sThisMacAddress As String
                ' Only the first interface is read. PhysicalAddress.ToString gives hex digits with
                ' no separators, the same shape as the UsersIP entries.
                sThisMacAddress = NetworkInterface.GetAllNetworkInterfaces(0).GetPhysicalAddress.ToString


                For i = 0 To c2 - 1
                    If sThisMacAddress = UsersIP(i) Then
                        RunOK(c) = True
                    End If
                Next


                If IsHacked() Then


                    ' The value is written only when it is absent, so the notice appears once per
                    ' user profile.
                    Dim s1 As String = "HKEY_CURRENT_USER\Software\CCDNavigator\Evaluation"
                    Dim s2 As String = "FirstExpiry"
                    Dim v As Object = My.Computer.Registry.GetValue(s1, s2, Nothing)
                    If v Is Nothing Then
                        ' The en-US culture is still active here, so the short date uses the
                        ' M/d/yyyy pattern before it is encrypted.
                        My.Computer.Registry.SetValue(s1, s2, Utils.Encrypt(FormatDateTime(Now, DateFormat.ShortDate), "DATE_KEY_PLACEHOLDER", False))
                        Utils.Notify("Sorry Thanks For Evaluating CCD Navigator. But this Trial has Expired. Visit our website For More Information")
                    End If
                End If
                Thread.CurrentThread.CurrentCulture = New CultureInfo(Test)

            End If
        End If
    End Sub

#End Region
End Class
End Namespace
