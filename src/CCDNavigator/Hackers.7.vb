' Runs two weekday-gated license checks that share the IsNotHacked flags, indexed by DayOfWeek
' value. Test7 acts only on Saturday: it sets up a late-bound registration object and tests the
' registered name against a regex, a list of encrypted names and a list of hardware addresses.
' When IsHacked() then returns True, it stores an encrypted date in the registry once. Action1
' acts only on Sunday and, for every day whose flag is set, reads a registry date and ends the
' process if that date is missing or more than one day old. Both methods swap in a fixed thread
' culture while they handle dates, then restore the saved one.
Imports System.Threading
Imports System.Globalization
Imports System.Net.NetworkInformation
Imports System.Text.RegularExpressions

Namespace CCDNavigator
Partial Public Class Hackers

    ''' <summary>
    ''' One flag per DayOfWeek value (0 to 6); Test7 writes slot 6 and Action1 reads slots 0 through
    ''' 6, so results pass between them only within the running process.
    ''' </summary>
    Private Shared IsNotHacked() As Boolean

    Public Shared Sub Test7()

        ' The whole check is skipped unless the string table enables this feature id, leaving the
        ' flags untouched.
        If Protection.StringTable.IsEnabled(360) Then
            Dim i, j As Integer

            Dim da1(50), da2(50)

            ' 6 equals DayOfWeek.Saturday, so the check below fires only on Saturdays and stores
            ' its result in the Saturday slot.
            j = 6

            da1(0) = Protection.StringTable.GetString(93274)
            da1(1) = Protection.StringTable.GetString(93366)
            da1(2) = Protection.StringTable.GetString(93458)
            da1(3) = Protection.StringTable.GetString(93550)
            da1(4) = Protection.StringTable.GetString(93602)
            da1(5) = Protection.StringTable.GetString(93654)
            da1(6) = Protection.StringTable.GetString(93706)
            da1(7) = Protection.StringTable.GetString(93758)
            da1(8) = Protection.StringTable.GetString(93810)
            da1(9) = Protection.StringTable.GetString(93862)
            da1(10) = Protection.StringTable.GetString(93914)
            da1(11) = Protection.StringTable.GetString(93966)
            da1(12) = Protection.StringTable.GetString(94018)
            da1(13) = Protection.StringTable.GetString(94110)
            da1(14) = Protection.StringTable.GetString(94162)
            da1(15) = Protection.StringTable.GetString(94254)
            da1(16) = Protection.StringTable.GetString(94346)
            da1(17) = Protection.StringTable.GetString(94398)
            da1(18) = Protection.StringTable.GetString(94450)
            da1(19) = Protection.StringTable.GetString(94542)
            da1(20) = Protection.StringTable.GetString(94594)
            da1(21) = Protection.StringTable.GetString(94646)

            ' n is the count of da1 entries just filled, so the loop below visits indices 0
            ' through 21.
            Dim n As Object = 22
            da2(0) = Protection.StringTable.GetString(94738)
            da2(1) = Protection.StringTable.GetString(94766)
            da2(2) = Protection.StringTable.GetString(94794)
            da2(3) = Protection.StringTable.GetString(94822)
            da2(4) = Protection.StringTable.GetString(94850)
            da2(5) = Protection.StringTable.GetString(94878)
            da2(6) = Protection.StringTable.GetString(94906)
            da2(7) = Protection.StringTable.GetString(94934)
            da2(8) = Protection.StringTable.GetString(94962)
            da2(9) = Protection.StringTable.GetString(94990)
            da2(10) = Protection.StringTable.GetString(95018)
            da2(11) = Protection.StringTable.GetString(95046)
            da2(12) = Protection.StringTable.GetString(95074)
            da2(13) = Protection.StringTable.GetString(95102)
            da2(14) = Protection.StringTable.GetString(95130)
            da2(15) = Protection.StringTable.GetString(95158)
            da2(16) = Protection.StringTable.GetString(95186)
            da2(17) = Protection.StringTable.GetString(95214)
            da2(18) = Protection.StringTable.GetString(95242)
            da2(19) = Protection.StringTable.GetString(95270)

            Dim c As Object = 0

            If Now.DayOfWeek = j Then
                ' Starts at False; the regex test may set it either way, and a match in either
                ' list afterwards can only set it to True.
                IsNotHacked(j) = False

                Dim l As String
                l = CultureInfo.CurrentCulture.ToString

                Dim clsReg As Object

                Dim a, b, d As Object

                ' A fixed culture keeps the short date written below independent of user settings;
                ' l holds the prior culture name for restoring at the end.
                Thread.CurrentThread.CurrentCulture = New CultureInfo(Protection.StringTable.GetString(95298))

                a = Protection.StringTable.GetString(95312)
                b = Protection.StringTable.GetString(95380)
                d = Protection.StringTable.GetString(95640)

                ' The registration object is built from two values decrypted with key a and is
                ' configured only through CallByName, with member names taken from the string
                ' table.
                clsReg = New SyD.Shareware.Registration(Utils.Decrypt(b, a, True), Protection.StringTable.GetString(95900), Utils.Decrypt(d, a, True), Protection.StringTable.GetString(95918))
                CallByName(clsReg, Protection.StringTable.GetString(95946), CallType.Let, SyD.Shareware.EvaluationMode.ExpireOnDate)
                CallByName(clsReg, Protection.StringTable.GetString(95978), CallType.Let, 60)
                CallByName(clsReg, Protection.StringTable.GetString(95998), CallType.Let, False)

                ' A failure in this late-bound call is shown in a message box and does not stop
                ' the checks that follow.
                Try
                    CallByName(clsReg, Protection.StringTable.GetString(96050), CallType.Method)
                Catch ex As Exception
                    MsgBox(Protection.StringTable.GetString(96064))
                End Try

                ' The regex test runs only when this late-bound property reads True.
                If CBool(CallByName(clsReg, Protection.StringTable.GetString(96104), CallType.Get)) Then

                    Dim rx = New Regex(Protection.StringTable.GetString(96132))
                    IsNotHacked(j) = Not rx.IsMatch(CStr(CallByName(My.Settings.RegisteredTo, Protection.StringTable.GetString(96214), CallType.Get)))
                End If

                For i = 0 To n - 1
                    ' RegisteredTo is encrypted before comparing, so da1 entries are matched as
                    ' encrypted text.
                    If Utils.Encrypt(CStr(My.Settings.RegisteredTo), Protection.StringTable.GetString(96232), False) = da1(i) Then
                        IsNotHacked(j) = True
                    End If
                Next

                ' Takes the first adapter in the order GetAllNetworkInterfaces returns, and
                ' indexing throws if there are none. PhysicalAddress.ToString gives hex digits
                ' without separators, the form compared with da2.
                Dim p As String = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()(0).GetPhysicalAddress().ToString

                For i = 0 To c - 1
                    If p = da2(i) Then
                        IsNotHacked(j) = True
                    End If
                Next

                If IsHacked() Then
                    Dim strk As String = Protection.StringTable.GetString(96300)
                    Dim strv As String = Protection.StringTable.GetString(96478)
                    ' With Nothing as the default, GetValue returns Nothing whether the key or the
                    ' value is absent.
                    Dim k As Object = My.Computer.Registry.GetValue(strk, strv, Nothing)
                    If k Is Nothing Then
                        ' The value is written only when absent, so the first recorded date
                        ' survives later runs and the notification happens once.
                        My.Computer.Registry.SetValue(strk, strv, Utils.Encrypt(FormatDateTime(Now, DateFormat.ShortDate), Protection.StringTable.GetString(96558), False))
                        Utils.Notify(Protection.StringTable.GetString(96626))
                    End If
                End If

                ' Restores the culture saved before the switch.
                Thread.CurrentThread.CurrentCulture = New CultureInfo(l)

            End If

        End If

    End Sub

    Public Shared Sub Action1()

        If Protection.StringTable.IsEnabled(364) Then

            Dim i As Integer

            Dim str, value As String

            Dim obj As Object

            ' Runs only on Sunday, the day after Test7's Saturday check.
            If Now.DayOfWeek = DayOfWeek.Sunday Then

                ' Covers all seven day slots; each set flag repeats the same registry check, and
                ' any failing check exits.
                For i = DayOfWeek.Sunday To DayOfWeek.Saturday
                    If IsNotHacked(i) Then

                        Dim l As String
                        l = CultureInfo.CurrentCulture.ToString

                        Thread.CurrentThread.CurrentCulture = New CultureInfo(Protection.StringTable.GetString(96644))

                        str = Protection.StringTable.GetString(96658)
                        value = Protection.StringTable.GetString(96836)
                        obj = My.Computer.Registry.GetValue(str, value, Nothing)
                        ' A missing registry value ends the application at once via End, after a
                        ' notification and a message box.
                        If obj Is Nothing Then
                            Utils.Notify(Protection.StringTable.GetString(96916))
                            MsgBox(Protection.StringTable.GetString(96934), MsgBoxStyle.OkOnly, Protection.StringTable.GetString(97138))
                            End
                        End If

                        ' The stored text is decrypted, then parsed by CDate under the culture set
                        ' above.
                        obj = Utils.Decrypt(obj, Protection.StringTable.GetString(97166), False)

                        ' DateDiff counts day boundaries crossed, so a date stored two days ago
                        ' gives 2 and ends the program, while yesterday gives 1 and passes.
                        If DateDiff(DateInterval.Day, CDate(obj), Now) > 1 Then
                            Utils.Notify(Protection.StringTable.GetString(97234))
                            MsgBox(Protection.StringTable.GetString(97252), MsgBoxStyle.OkOnly, Protection.StringTable.GetString(97456))
                            End
                        End If

                        ' Restores the culture saved in l.
                        Thread.CurrentThread.CurrentCulture = New CultureInfo(l)

                    End If
                Next

            End If
        End If

    End Sub

End Class
End Namespace
