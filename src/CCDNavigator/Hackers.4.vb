' Once a week, on a set day, Test4 checks the saved registration against built-in lists of blocked
' registration and MAC values and records the result in the shared per-day flag array. The flag
' starts False, may be set or cleared by the registration component's result and the six-digit
' name rule, and is then forced True by any blocklist match. After the checks, IsHacked decides
' whether to write a dated marker to the registry and notify the user. The thread culture is
' switched for the checks and restored at the end.
Imports System.Text.RegularExpressions, System.Net.NetworkInformation

Namespace CCDNavigator
Partial Public Class Hackers

    ''' <summary>
    ''' One flag per weekday, indexed 0 to 6 by the same day number as D, so a result persists
    ''' between calls.
    ''' </summary>
    Private Shared RC() As Boolean

    Public Shared Sub Test4()
        ' Leaves without any checks when IsOk(348) returns True.
        If MyBadCracks.Utils.IsOk(348) = True Then Exit Sub

        'Sun=0, Mon=1, Tue=2, Wed=3, Thu=4, Fri=5, Sat=6
        Dim D As Integer = 3  'Set day to run the test
        ' Both arrays have 51 slots, but the loops stop at the Total counters, so only the filled
        ' entries are compared.
        Dim Crck(50) As Object
        Dim PCA(50) As Object
        Dim lngLoop As Integer
        Crck(0) = "BLOCKED-REGISTRATION-01"
        Crck(1) = "BLOCKED-REGISTRATION-02"
        Crck(2) = "BLOCKED-REGISTRATION-03"
        Crck(3) = "BLOCKED-REGISTRATION-04"
        Crck(4) = "BLOCKED-REGISTRATION-05"
        Crck(5) = "BLOCKED-REGISTRATION-06"
        Crck(6) = "BLOCKED-REGISTRATION-07"
        Crck(7) = "BLOCKED-REGISTRATION-08"
        Crck(8) = "BLOCKED-REGISTRATION-09"
        Crck(9) = "BLOCKED-REGISTRATION-10"
        Crck(10) = "BLOCKED-REGISTRATION-11"
        Crck(11) = "BLOCKED-REGISTRATION-12"
        Crck(12) = "BLOCKED-REGISTRATION-13"
        Crck(13) = "BLOCKED-REGISTRATION-14"
        Crck(14) = "BLOCKED-REGISTRATION-15"
        Crck(15) = "BLOCKED-REGISTRATION-16"
        Crck(16) = "BLOCKED-REGISTRATION-17"
        Crck(17) = "BLOCKED-REGISTRATION-18"
        Crck(18) = "BLOCKED-REGISTRATION-19"
        Crck(19) = "BLOCKED-REGISTRATION-20"
        Crck(20) = "BLOCKED-REGISTRATION-21"
        Crck(21) = "BLOCKED-REGISTRATION-22"
        Dim TotalCrckVar As Object = 22
        PCA(0) = "BLOCKED-MAC-01"
        PCA(1) = "BLOCKED-MAC-02"
        PCA(2) = "BLOCKED-MAC-03"
        PCA(3) = "BLOCKED-MAC-04"
        PCA(4) = "BLOCKED-MAC-05"
        PCA(5) = "BLOCKED-MAC-06"
        PCA(6) = "BLOCKED-MAC-07"
        PCA(7) = "BLOCKED-MAC-08"
        PCA(8) = "BLOCKED-MAC-09"
        PCA(9) = "BLOCKED-MAC-10"
        PCA(10) = "BLOCKED-MAC-11"
        PCA(11) = "BLOCKED-MAC-12"
        PCA(12) = "BLOCKED-MAC-13"
        PCA(13) = "BLOCKED-MAC-14"
        PCA(14) = "BLOCKED-MAC-15"
        PCA(15) = "BLOCKED-MAC-16"
        PCA(16) = "BLOCKED-MAC-17"
        PCA(17) = "BLOCKED-MAC-18"
        PCA(18) = "BLOCKED-MAC-19"
        PCA(19) = "BLOCKED-MAC-20"
        Dim TotalPCVar As Object = 0
        ' DayOfWeek converts to 0 for Sunday through 6 for Saturday, so with D = 3 the body runs
        ' only on Wednesdays.
        If CInt(Now.DayOfWeek) = D Then 'Test only on the set day
            RC(D) = False
            ' The current culture name is kept so the thread's original culture can be put back
            ' after the checks.
            Dim WasCulture As String = System.Globalization.CultureInfo.CurrentCulture.ToString
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(Utils.Decrypt("dkRTQkRUm75RyZFPxTERILQCcgUHJxtKR7agIZhiMyGODHrX3NzzmqwI4WRtC6ZOq3s7KERROSNED2yi6XJG3oT9UivDIGdKp4joD0ObCdUN9A==", "p", True))
            ' s is the decryption key for the product, the second argument and the key passed to
            ' the registration object.
            Dim s As Object = Utils.Decrypt("X0Ir6A7CzXMj8xXV4VJcSw==", "p", True)
            Dim Product As Object = "OpN1OInTLj3c8TN34LD5WX9VUV+ND4s9KeeVm+oi/aPXsrUFcluI5uBRDLogUD1pC5iO6HGFm0bmOIjvrvDbIA=="
            Dim Key As Object = "94oQk9q5H/5WSkyy5a5hXXFLBpUfBH7ZdyjqhRd6ZxM="
            Dim Owner As Object = Utils.Decrypt("vtLjKfqVsFOp1spPLzgdiw==", "p", True)
            Dim regme As Object = New SyD.Shareware.Registration(Utils.Decrypt(Product, s, True), Utils.Decrypt("yAb5hQ3jn+6c6DEr8lbklXDDBKpYm2HFRbQjhWs6trQ=", s, True), Utils.Decrypt(Key, s, True), Owner)
            regme.EvaluationMode = SyD.Shareware.EvaluationMode.Days
            ' Evaluation is counted in days, allowing a 60-day trial.
            regme.TrialDays = 60
            regme.AppendState = False
            ' A validation failure only shows a message; execution continues and IsRegistered is
            ' still read.
            Try : regme.Validate() : Catch ex As Exception : MsgBox("Invalid registration") : End Try
            If regme.IsRegistered Then
                Dim reg As New Regex("[0-9]{6}")
                ' The flag is cleared when the registered name contains six consecutive digits,
                ' for example "Lab 123456", and set otherwise.
                RC(D) = Not reg.IsMatch(My.Settings.RegisteredTo.Name)
            End If
            For lngLoop = 0 To TotalCrckVar - 1
                ' The encrypted registered-to value is compared with each blocked entry, and any
                ' match forces the flag True even after the name rule cleared it.
                If Utils.Encrypt(My.Settings.RegisteredTo, "p", False) = Crck(lngLoop) Then : RC(D) = True : End If
            Next

            'Mac Address
            Dim AddressBytes As String = NetworkInterface.GetAllNetworkInterfaces()(0).GetPhysicalAddress.ToString

            For lngLoop = 0 To TotalPCVar - 1
                If AddressBytes = PCA(lngLoop) Then : RC(D) = True : End If
            Next

            ' The registry marker and notice depend only on IsHacked's result.
            If IsHacked() Then

                'Update the Registry
                Dim Uzer As String = "HKEY_CURRENT_USER\Software\VB and VBA Program Settings\CCDNavigator"
                Dim reggie As String = "Val"
                Dim keyValue As Object = My.Computer.Registry.GetValue(Uzer, reggie, Nothing)
                ' Writing only when the value is absent keeps the first recorded date, and the
                ' notice appears only on that first write.
                If keyValue Is Nothing Then
                    ' The short date is formatted under the temporary culture before being
                    ' encrypted.
                    My.Computer.Registry.SetValue(Uzer, reggie, Utils.Encrypt(FormatDateTime(Now, DateFormat.ShortDate), "p", False))

                    Utils.Notify("Please make sure you enter the correct registration code.")
                End If
            End If

            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(WasCulture)
        End If
    End Sub

End Class
End Namespace
