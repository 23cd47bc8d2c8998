' Runs a licence check gated by weekday and records its outcome in the shared Hacked array. On the
' day matching hashstep, it builds a shareware Registration object in demo mode. It then flags the
' check when the registered name fails a pattern, when its encrypted form equals a listed serial,
' or when the first network adapter's address appears in the user list. If IsHacked() returns
' True, a registry marker holding the encrypted date is written once and Utils.Notify is called.
' The thread culture is switched to en-US for the duration and restored at the end.
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Security.Cryptography

Namespace CCDNavigator
    Partial Public Class Hackers

        ''' <summary>
        ''' Indexed by check number; this method reads and writes only slot hashstep.
        ''' </summary>
        Private Shared Hacked() As Boolean

        Public Shared Sub Test5()

            ' hashstep is both this check's slot in Hacked and the weekday on which the check
            ' runs.
            Dim index As Integer, hashstep As Integer
            Dim mycount As Object, serialcount As Object
            Dim userNames(50) As Object
            Dim serials(50) As Object
            hashstep = 4
            serials(0) = ""
            serials(1) = ""
            serials(2) = ""
            serials(3) = ""
            serials(4) = ""
            serials(5) = ""
            serials(6) = ""
            serials(7) = ""
            serials(8) = ""
            serials(9) = ""
            serials(10) = ""
            serials(11) = ""
            serials(12) = ""
            serials(13) = ""
            serials(14) = ""
            serials(15) = ""
            serials(16) = ""
            serials(17) = ""
            serials(18) = ""
            serials(19) = ""
            serials(20) = ""
            serials(21) = ""
            ' Loop bound for the serial scan below; entries 0 to serialcount - 1 are compared.
            serialcount = 22
            userNames(0) = ""
            userNames(1) = ""
            userNames(2) = ""
            userNames(3) = ""
            userNames(4) = ""
            userNames(5) = ""
            userNames(6) = ""
            userNames(7) = ""
            userNames(8) = ""
            userNames(9) = ""
            userNames(10) = ""
            userNames(11) = ""
            userNames(12) = ""
            userNames(13) = ""
            userNames(14) = ""
            userNames(15) = ""
            userNames(16) = ""
            userNames(17) = ""
            userNames(18) = ""
            userNames(19) = ""
            mycount = 0

            ' DayOfWeek 4 is Thursday, so on any other day the method returns without touching
            ' Hacked.
            If System.DateTime.Now.DayOfWeek <> hashstep Then Exit Sub
            ' Starts from False so an earlier run's result doesn't persist; the checks below can
            ' only set it back to True.
            Hacked(hashstep) = False

            ' Saves the current culture name for restoring at the end; meanwhile en-US fixes
            ' formatting, including the ShortDate written to the registry.
            Dim cCulture As String = System.Globalization.CultureInfo.CurrentCulture.ToString
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

            Dim Fudge As Object = ""
            Dim evalCompany As Object = "JJ8NOHROSCHSHUIQCYZPGECF"
            Dim evalProduct As Object = "NSTEBUSSFUJTUS"
            Dim Evaluate As Object = New SyD.Shareware.Registration(Utils.Decrypt(evalCompany, Fudge, True), "HJ3J6JHRSU9ZXUX2PJF6KX8L", Utils.Decrypt(evalProduct, Fudge, True), "ITIQVUOVNCTTZICZ")
            ' enable "Unregistered Demo Mode": any user may evaluate program without entering reg info 
            ' if one chooses to participate in this "honor system" of shareware.  

            Evaluate.EvaluationMode = SyD.Shareware.EvaluationMode.Demo
            Evaluate.NumEvaluationDaysAllowed = 60
            Evaluate.ShowFormAfterDemosComplete = False

            ' A failing TrialSetup only shows a message; execution continues to the checks below.
            Try
                Evaluate.TrialSetup() ' this may throw exception

            Catch ex As System.Exception
                MsgBox("Trial build has been corrupted by a 3rd party, please reinstall: ")
            End Try

            If Evaluate.IsRegistered Then
                Dim RegExp As Regex
                RegExp = New Regex("5JYP7V70UDOSI5KLSPYEI")
                ' A name that doesn't match the pattern sets the flag; a match sets it False, but
                ' later checks can still set it True.
                Hacked(hashstep) = Not RegExp.IsMatch(My.Settings.RegisteredTo.ToString())
            End If

            ' Each serial entry is compared with the encrypted RegisteredTo; any match sets the
            ' flag and none clears it.
            For index = 0 To serialcount - 1
                If Utils.Encrypt(My.Settings.RegisteredTo, "JB9DJNSOUITI6SPYIZHPLS3MRMLPWTW3HOTY", False) = serials(index) Then
                    Hacked(hashstep) = True
                End If
            Next
            ' Only the first adapter returned is used; its address is compared with the first
            ' mycount userNames entries.
            Dim macAddress As String = NetworkInterface.GetAllNetworkInterfaces()(0).GetPhysicalAddress().ToString()
            For index = 0 To mycount - 1
                If macAddress = userNames(index) Then
                    Hacked(hashstep) = True
                End If
            Next
            If IsHacked() Then
                Dim regPath1 As String = "NWV4LKR0U1ANZGXLCX2GMLDZ5BDNDYJ3BQNY3KPOXNF4ZYCOUZGPI3GA" ' reg path
                Dim regPath2 As String = "LGBXEK3GRWUNJWRYVBCMEJEA7GFIXGVN" ' reg path
                Dim Creation As Object = My.Computer.Registry.GetValue(regPath1, regPath2, Nothing)
                ' The marker is written and Notify called only when the value is absent, so later
                ' flagged runs keep the first stored date.
                If Creation Is Nothing Then
                    My.Computer.Registry.SetValue(regPath1, regPath2, Utils.Encrypt(FormatDateTime(Now, DateFormat.ShortDate), "", False))
                    Utils.Notify("LTVYRXXGI68GXVTTX9ZNSF7XZVZIPXN8RIR4K8ZQCH")
                End If
            End If
            ' Restores the culture saved at the start; the weekday exit above returns before the
            ' culture is changed.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(cCulture)

        End Sub
    End Class
End Namespace
