' Runs a weekly licence check for the program and records the outcome in the shared HACKED array
' at index 5. The check builds a SyD.Shareware registration from encoded settings and tests the
' registered name against a pattern and a list of encrypted entries. When IsHacked reports a
' problem, a dated marker is written to the registry once and the user is notified.
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports System.Threading
Imports System.Globalization
Imports CCDNavigator.OSVERSIONINFOEX
Imports System.Runtime.InteropServices.Marshal
Imports System.Net.NetworkInformation
Imports SyD.Shareware

Namespace CCDNavigator
Partial Public Class Hackers

    Public Shared Sub Test6()
        ' The check ends at once, without touching HACKED, when SkipCheck reports that check 356
        ' should be skipped.
        If StringStore.Codec.SkipCheck(356) Then Exit Sub

        Dim i As Integer
        Dim d As Object
        Dim ListD(0 To 50) As Object
        Dim MacAddr(0 To 50) As Object
        ' Count serves both as the slot in HACKED and as the weekday number; DayOfWeek numbers
        ' Sunday as 0, so 5 means Friday.
        Dim Count As Integer = 5

        ListD(0) = StringStore.Codec.Read(89904)
        ListD(1) = StringStore.Codec.Read(89996)
        ListD(2) = StringStore.Codec.Read(90088)
        ListD(3) = StringStore.Codec.Read(90180)
        ListD(4) = StringStore.Codec.Read(90232)
        ListD(5) = StringStore.Codec.Read(90284)
        ListD(6) = StringStore.Codec.Read(90336)
        ListD(7) = StringStore.Codec.Read(90388)
        ListD(8) = StringStore.Codec.Read(90440)
        ListD(9) = StringStore.Codec.Read(90492)
        ListD(10) = StringStore.Codec.Read(90544)
        ListD(11) = StringStore.Codec.Read(90596)
        ListD(12) = StringStore.Codec.Read(90648)
        ListD(13) = StringStore.Codec.Read(90740)
        ListD(14) = StringStore.Codec.Read(90792)
        ListD(15) = StringStore.Codec.Read(90884)
        ListD(16) = StringStore.Codec.Read(90976)
        ListD(17) = StringStore.Codec.Read(91028)
        ListD(18) = StringStore.Codec.Read(91080)
        ListD(19) = StringStore.Codec.Read(91172)
        ListD(20) = StringStore.Codec.Read(91224)
        ListD(21) = StringStore.Codec.Read(91276)
        ' d holds the number of filled ListD entries (0 to 21), and the loop below reads only
        ' those.
        d = 22

        MacAddr(0) = StringStore.Codec.Read(91368)
        MacAddr(1) = StringStore.Codec.Read(91396)
        MacAddr(2) = StringStore.Codec.Read(91424)
        MacAddr(3) = StringStore.Codec.Read(91452)
        MacAddr(4) = StringStore.Codec.Read(91480)
        MacAddr(5) = StringStore.Codec.Read(91508)
        MacAddr(6) = StringStore.Codec.Read(91536)
        MacAddr(7) = StringStore.Codec.Read(91564)
        MacAddr(8) = StringStore.Codec.Read(91592)
        MacAddr(9) = StringStore.Codec.Read(91620)
        MacAddr(10) = StringStore.Codec.Read(91648)
        MacAddr(11) = StringStore.Codec.Read(91676)
        MacAddr(12) = StringStore.Codec.Read(91704)
        MacAddr(13) = StringStore.Codec.Read(91732)
        MacAddr(14) = StringStore.Codec.Read(91760)
        MacAddr(15) = StringStore.Codec.Read(91788)
        MacAddr(16) = StringStore.Codec.Read(91816)
        MacAddr(17) = StringStore.Codec.Read(91844)
        MacAddr(18) = StringStore.Codec.Read(91872)
        MacAddr(19) = StringStore.Codec.Read(91900)
        Dim j As Object = 0

        If Now.DayOfWeek = Count Then
            ' The slot is cleared first, so each step after it can only set it to True, except the
            ' regex step, which assigns either value.
            HACKED(Count) = False

            Dim c As String = CultureInfo.CurrentCulture.ToString
            ' The caller's culture name is saved in c and the thread switches to a fixed culture,
            ' so culture-dependent formatting below, such as the short date, comes out the same on
            ' every machine.
            Thread.CurrentThread.CurrentCulture = New CultureInfo(StringStore.Codec.Read(91928))

            Dim PaypalEmail As Object = StringStore.Codec.Read(91942)

            Dim s As Object = New SyD.Shareware.Registration(Utils.Decrypt(StringStore.Codec.Read(92010), PaypalEmail, True), StringStore.Codec.Read(92530), Utils.Decrypt(StringStore.Codec.Read(92270), PaypalEmail, True), StringStore.Codec.Read(92548))

            s.Mode = EvaluationMode.Product
            s.DaySpan = 60

            s.ShowOrderInEvaluationMessage = False
            Try
                ' A failure to load settings shows a message, but the check goes on with whatever
                ' state the registration object has.
                s.LoadSettings()
            Catch ex As Exception
                MsgBox(StringStore.Codec.Read(92694))
            End Try

            If s.IsRegistered Then
                Dim reggie As New Regex(StringStore.Codec.Read(92762))
                ' This runs only for a registered copy: the slot becomes True when the property
                ' read by name from RegisteredTo does not match the pattern.
                HACKED(Count) = Not reggie.IsMatch(CStr(CallByName(My.Forms.Registration.RegisteredTo, StringStore.Codec.Read(92844), CallType.Get)))
            End If

            For i = 0 To d - 1
                ' The encrypted name is compared with every ListD entry whether or not the copy is
                ' registered, so any match overrides the regex result.
                If (Utils.Encrypt(My.Forms.Registration.RegisteredTo, StringStore.Codec.Read(92862), False) = ListD(i)) Then HACKED(Count) = True
            Next

            ' Only the first interface returned by GetAllNetworkInterfaces is used for the address
            ' comparison.
            Dim MacStr As String = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()(0).GetPhysicalAddress().ToString

            For i = 0 To j - 1
                If MacStr = MacAddr(i) Then HACKED(Count) = True
            Next

            If IsHacked() Then
                Dim p1 As String = StringStore.Codec.Read(92930)
                Dim p2 As String = StringStore.Codec.Read(93108)
                Dim p3 As Object = My.Computer.Registry.GetValue(p1, p2, Nothing)
                ' The value is written only when absent, so the first detection date is kept and
                ' the notice appears once.
                If p3 Is Nothing Then
                    My.Computer.Registry.SetValue(p1, p2, Utils.Encrypt(FormatDateTime(Now, vbShortDate), StringStore.Codec.Read(93188), False))
                    Utils.Notify(StringStore.Codec.Read(93256))
                End If
            End If

            ' The caller's culture is restored from the saved name.
            Thread.CurrentThread.CurrentCulture = New CultureInfo(c)

        End If
    End Sub

End Class
End Namespace
