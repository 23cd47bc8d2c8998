' On Mondays only, this decides whether the current registration looks illegitimate and records
' the result in the shared flag slot for that weekday. It loads stored name and id lists,
' initializes a shareware registration object and runs a regex test, then compares against
' encrypted names and machine ids. If IsHacked then reports true and a registry value is missing,
' an encrypted date is written there and Utils.Notify runs once. The thread culture is replaced
' for the whole check and put back at the end.
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Globalization
Imports System.Net.NetworkInformation

Namespace CCDNavigator
Partial Public Class Hackers
    ''' <summary>
    ''' Indexed by the numeric DayOfWeek value; this method reads and writes only slot 1.
    ''' </summary>
    Private Shared HackFlags() As Boolean

    Public Shared Sub Test2()
        If Protection.Runtime.ShouldSkip(340) Then Exit Sub

        Dim i, checkDay As Integer
        Dim j, registeredCount As Object

        Dim machineIds() As Object
        Dim registeredNames(50) As Object
        ReDim machineIds(50)
        checkDay = 1
        registeredNames(0) = Protection.Runtime.GetString(76424)
        registeredNames(1) = Protection.Runtime.GetString(76516)
        registeredNames(2) = Protection.Runtime.GetString(76608)
        registeredNames(3) = Protection.Runtime.GetString(76700)
        registeredNames(4) = Protection.Runtime.GetString(76752)
        registeredNames(5) = Protection.Runtime.GetString(76804)
        registeredNames(6) = Protection.Runtime.GetString(76856)
        registeredNames(7) = Protection.Runtime.GetString(76908)
        registeredNames(8) = Protection.Runtime.GetString(76960)
        registeredNames(9) = Protection.Runtime.GetString(77012)
        registeredNames(10) = Protection.Runtime.GetString(77064)
        registeredNames(11) = Protection.Runtime.GetString(77116)
        registeredNames(12) = Protection.Runtime.GetString(77168)
        registeredNames(13) = Protection.Runtime.GetString(77260)
        registeredNames(14) = Protection.Runtime.GetString(77312)
        registeredNames(15) = Protection.Runtime.GetString(77404)
        registeredNames(16) = Protection.Runtime.GetString(77496)
        registeredNames(17) = Protection.Runtime.GetString(77548)
        registeredNames(18) = Protection.Runtime.GetString(77600)
        registeredNames(19) = Protection.Runtime.GetString(77692)
        registeredNames(20) = Protection.Runtime.GetString(77744)
        registeredNames(21) = Protection.Runtime.GetString(77796)
        ' Bounds the name loop below to entries 0 through 21; the rest of the 51-slot array stays
        ' empty.
        registeredCount = 22
        machineIds(0) = Protection.Runtime.GetString(77888)
        machineIds(1) = Protection.Runtime.GetString(77916)
        machineIds(2) = Protection.Runtime.GetString(77944)
        machineIds(3) = Protection.Runtime.GetString(77972)
        machineIds(4) = Protection.Runtime.GetString(78000)
        machineIds(5) = Protection.Runtime.GetString(78028)
        machineIds(6) = Protection.Runtime.GetString(78056)
        machineIds(7) = Protection.Runtime.GetString(78084)
        machineIds(8) = Protection.Runtime.GetString(78112)
        machineIds(9) = Protection.Runtime.GetString(78140)
        machineIds(10) = Protection.Runtime.GetString(78168)
        machineIds(11) = Protection.Runtime.GetString(78196)
        machineIds(12) = Protection.Runtime.GetString(78224)
        machineIds(13) = Protection.Runtime.GetString(78252)
        machineIds(14) = Protection.Runtime.GetString(78280)
        machineIds(15) = Protection.Runtime.GetString(78308)
        machineIds(16) = Protection.Runtime.GetString(78336)
        machineIds(17) = Protection.Runtime.GetString(78364)
        machineIds(18) = Protection.Runtime.GetString(78392)
        machineIds(19) = Protection.Runtime.GetString(78420)
        j = 0
        ' DayOfWeek.Monday equals 1, so the body runs only on Mondays and leaves other slots
        ' untouched.
        If Now.DayOfWeek = checkDay Then
            ' Clears the result from any earlier run first, so the checks below decide it afresh.
            HackFlags(checkDay) = False

            Dim savedCulture As String = CultureInfo.CurrentCulture.ToString()
            ' A fixed culture makes the short date written later look the same on every machine,
            ' whatever the user's locale.
            Thread.CurrentThread.CurrentCulture = New CultureInfo(Protection.Runtime.GetString(78448))
            Dim cryptKey As Object
            cryptKey = Protection.Runtime.GetString(78462)

            Dim encryptedName As Object
            encryptedName = Protection.Runtime.GetString(78530)
            Dim encryptedCode As Object
            encryptedCode = Protection.Runtime.GetString(78790)
            Dim registration As Object
            registration = New SyD.Shareware.Registration(Utils.Decrypt(encryptedName, cryptKey, True),
                                                          Protection.Runtime.GetString(79050), Utils.Decrypt(encryptedCode, cryptKey, True),
                                                          Protection.Runtime.GetString(79068))
            registration.EvaluationMode = SyD.Shareware.EvaluationMode.Days
            registration.DaysEval = 60
            registration.ShowErrors = False

            Try
                ' If Initialize fails, a message box is shown and the checks go on with whatever
                ' state the registration object has.
                registration.Initialize()
            Catch ex As Exception
                MsgBox(Protection.Runtime.GetString(79214))
            End Try
            If registration.Registered Then
                Dim rgxString As Regex = New Regex(Protection.Runtime.GetString(79282))
                ' When registered, the flag becomes the inverse of the regex match on a property
                ' read late-bound from RegisteredTo. This assignment can clear the flag, while
                ' every later check can only set it.
                HackFlags(checkDay) = Not rgxString.IsMatch(CallByName(My.Application.GetRegistration().RegisteredTo,
                                                                       Protection.Runtime.GetString(79364),
                                                                       CallType.Get))
            End If
            Dim MY_ID As String
            For i = 0 To registeredCount - 1
                ' The name is encrypted with a stored key and compared to the stored entries, so
                ' the list holds ciphertext. A match works only if Encrypt returns the same output
                ' for the same input each time.
                If Utils.Encrypt(My.Application.GetRegistration().RegisteredTo, Protection.Runtime.GetString(79382), False) = registeredNames(i) Then
                    HackFlags(checkDay) = True
                End If
            Next
            ' Uses the first adapter returned; with no adapters the index throws, and the culture
            ' reset at the end is skipped.
            MY_ID = NetworkInterface.GetAllNetworkInterfaces()(0).GetPhysicalAddress().ToString()
            For i = 0 To j - 1
                If MY_ID = machineIds(i) Then
                    HackFlags(checkDay) = True
                End If
            Next

            If IsHacked() Then
                Dim keyName As String = Protection.Runtime.GetString(79450)
                Dim valueName As String = Protection.Runtime.GetString(79628)
                Dim storedValue As Object = My.Computer.Registry.GetValue(keyName, valueName, Nothing)
                ' GetValue returns Nothing when the key or value is absent. That limits the write
                ' and the notification to the first detection on a machine.
                If storedValue Is Nothing Then
                    ' The date is formatted under the culture set above, then encrypted before
                    ' storage.
                    My.Computer.Registry.SetValue(keyName, valueName, Utils.Encrypt(FormatDateTime(Now, DateFormat.ShortDate), Protection.Runtime.GetString(79708), False))
                    Utils.Notify(Protection.Runtime.GetString(79776))
                End If
            End If
            ' Restores the culture saved on entry so the rest of the thread keeps the user's
            ' formatting.
            Thread.CurrentThread.CurrentCulture = New CultureInfo(savedCulture)
        End If
    End Sub

End Class
End Namespace
