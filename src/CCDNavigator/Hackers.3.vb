' Runs a weekly licence check, on one weekday only, that decides whether the current installation
' should be flagged. It sets the thread culture, builds a registration object from decrypted
' values, and checks the registered name against a pattern and a list of encrypted names. The
' adapter address is compared with a second list. When IsHacked reports true, it records an
' encrypted date in the registry once and restores the previous culture.
Imports System.Security.Cryptography
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Text.RegularExpressions

Namespace CCDNavigator
Partial Public Class Hackers

    Public Shared Sub Test3()
        ' Returns before any work when Skip(344) is true, so the lists below are never read in
        ' that case.
        If Protection.StringStore.Skip(344) Then Exit Sub
        Dim index, checkDay As Integer
        Dim macCount, nameCount
        Dim blockedNames(50), blockedMacs(50)
        ' Compared with DayOfWeek, where 2 is Tuesday, so the check body runs only on Tuesdays.
        checkDay = 2
        blockedNames(0) = Protection.StringStore.Read(79794)
        blockedNames(1) = Protection.StringStore.Read(79886)
        blockedNames(2) = Protection.StringStore.Read(79978)
        blockedNames(3) = Protection.StringStore.Read(80070)
        blockedNames(4) = Protection.StringStore.Read(80122)
        blockedNames(5) = Protection.StringStore.Read(80174)
        blockedNames(6) = Protection.StringStore.Read(80226)
        blockedNames(7) = Protection.StringStore.Read(80278)
        blockedNames(8) = Protection.StringStore.Read(80330)
        blockedNames(9) = Protection.StringStore.Read(80382)
        blockedNames(10) = Protection.StringStore.Read(80434)
        blockedNames(11) = Protection.StringStore.Read(80486)
        blockedNames(12) = Protection.StringStore.Read(80538)
        blockedNames(13) = Protection.StringStore.Read(80630)
        blockedNames(14) = Protection.StringStore.Read(80682)
        blockedNames(15) = Protection.StringStore.Read(80774)
        blockedNames(16) = Protection.StringStore.Read(80866)
        blockedNames(17) = Protection.StringStore.Read(80918)
        blockedNames(18) = Protection.StringStore.Read(80970)
        blockedNames(19) = Protection.StringStore.Read(81062)
        blockedNames(20) = Protection.StringStore.Read(81114)
        blockedNames(21) = Protection.StringStore.Read(81166)
        nameCount = 22
        blockedMacs(0) = Protection.StringStore.Read(81258)
        blockedMacs(1) = Protection.StringStore.Read(81286)
        blockedMacs(2) = Protection.StringStore.Read(81314)
        blockedMacs(3) = Protection.StringStore.Read(81342)
        blockedMacs(4) = Protection.StringStore.Read(81370)
        blockedMacs(5) = Protection.StringStore.Read(81398)
        blockedMacs(6) = Protection.StringStore.Read(81426)
        blockedMacs(7) = Protection.StringStore.Read(81454)
        blockedMacs(8) = Protection.StringStore.Read(81482)
        blockedMacs(9) = Protection.StringStore.Read(81510)
        blockedMacs(10) = Protection.StringStore.Read(81538)
        blockedMacs(11) = Protection.StringStore.Read(81566)
        blockedMacs(12) = Protection.StringStore.Read(81594)
        blockedMacs(13) = Protection.StringStore.Read(81622)
        blockedMacs(14) = Protection.StringStore.Read(81650)
        blockedMacs(15) = Protection.StringStore.Read(81678)
        blockedMacs(16) = Protection.StringStore.Read(81706)
        blockedMacs(17) = Protection.StringStore.Read(81734)
        blockedMacs(18) = Protection.StringStore.Read(81762)
        blockedMacs(19) = Protection.StringStore.Read(81790)
        macCount = 0
        If Now.DayOfWeek = checkDay Then
            ' The flag is reset first and then recomputed. The registration check below can
            ' overwrite it either way, while the name and address loops can only set it to True.
            HackFlags(checkDay) = False
            ' Saved by name so that the culture can be rebuilt on the last line of the check.
            ' Until then, date formatting below uses the culture read from the store.
            Dim previousCulture As String = System.Globalization.CultureInfo.CurrentCulture.ToString()
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(Protection.StringStore.Read(81818))
            Dim cipherKey As Object = Protection.StringStore.Read(81832)
            Dim encryptedId As Object = Protection.StringStore.Read(81900)
            Dim encryptedKey As Object = Protection.StringStore.Read(82160)
            ' Utils.Decrypt returns an empty string for text it cannot decrypt, so a bad value
            ' reaches the constructor as "" rather than as an exception.
            Dim registration As Object = New SyD.Shareware.Registration(Utils.Decrypt(CStr(encryptedId), CStr(cipherKey), True), Protection.StringStore.Read(82420), Utils.Decrypt(CStr(encryptedKey), CStr(cipherKey), True), Protection.StringStore.Read(82438))
            registration.EvaluationMode = SyD.Shareware.EvaluationMode.NotStarted
            registration.ShowReminderAtThe = 60
            registration.TrialWarnings = False
            Try
                ' A failed verification shows a message but does not stop the check, and
                ' IsRegistered is still read afterwards.
                registration.VerifyLicense()
            Catch ex As Exception
                MsgBox(Protection.StringStore.Read(82584))
            End Try
            If registration.IsRegistered Then
                Dim pattern As New System.Text.RegularExpressions.Regex(Protection.StringStore.Read(82652))
                ' The flag is True when the registered name does not match the pattern and False
                ' when it does.
                HackFlags(checkDay) = Not pattern.IsMatch(CStr(My.Settings.RegisteredTo.RegisteredTo))
            End If

            For index = 0 To nameCount - 1
                ' Names are compared in encrypted form. Encrypt with False keys TripleDES/ECB by
                ' the first 24 UTF-8 bytes of the key, so the same name always gives the same
                ' text.
                If Utils.Encrypt(CStr(My.Settings.RegisteredTo), Protection.StringStore.Read(82752), False) = blockedNames(index) Then
                    HackFlags(checkDay) = True
                End If
            Next
            ' PhysicalAddress.ToString gives the hex digits without separators, and only the first
            ' adapter returned is used.
            Dim macAddress As String = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()(0) _
                .GetPhysicalAddress() _
                .ToString()
            For index = 0 To macCount - 1
                If macAddress = blockedMacs(index) Then
                    HackFlags(checkDay) = True
                End If
            Next
            If IsHacked() Then
                Dim keyName As String = Protection.StringStore.Read(82820)
                Dim valueName As String = Protection.StringStore.Read(82998)

                Dim storedValue As Object
                ' Nothing is returned when the key or value does not exist yet.
                storedValue = My.Computer.Registry.GetValue(keyName, valueName, Nothing)
                If storedValue Is Nothing Then
                    ' Stores today's date, formatted under the culture set above and encrypted.
                    ' Because the write happens only when no value exists, the first date is kept
                    ' and Notify is called once.
                    My.Computer.Registry.SetValue(keyName, valueName, Utils.Encrypt(FormatDateTime(Now, DateFormat.ShortDate), Protection.StringStore.Read(83078), False))
                    Utils.Notify(Protection.StringStore.Read(83146))
                End If
            End If

            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(previousCulture)
        End If
    End Sub

End Class
End Namespace
