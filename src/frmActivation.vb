Imports System.Net.Sockets
Imports System.IO
Imports System.Text
Imports System.Management
Imports Microsoft.Win32

Public Class frmActivation

    ''' <summary>
    ''' Set by the caller before the form is shown. The Load handler reads it to lock the trial
    ''' inputs, and ValidateTrialInfo reads it so the continue-trial button is never re-enabled.
    ''' </summary>
    Public BolTrialFinished As Boolean = False
    ''' <summary>
    ''' When True, Cancel only closes this form. When False, Cancel ends the whole application with
    ''' End.
    ''' </summary>
    Public BolFromBuyButton As Boolean = False
    ''' <summary>
    ''' Builds one identity string from machine name, lower-cased user name, registered name, the
    ''' shared StrAuthCode and the trimmed serial. The result is checked against GenerateKeyCode of
    ''' that same string. On a match the key code, serial and registered user are saved under the
    ''' product's CurrentUser key and LicenseAccepted is set. Errors are skipped by On Error Resume
    ''' Next.
    ''' </summary>
    Private Sub btnactivatenow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnactivatenow.Click
        On Error Resume Next
        Dim StrMachineName As String
        Dim strkeycode, StrSystemKeyCode As String

        txtactivationcode.Text = "" 'clear previous results

        StrMachineName = System.Environment.MachineName

        ' The prefix test is case-insensitive, so "Roaming Ann" qualifies. It swaps in fixed
        ' machine and auth values so the key no longer depends on this computer. It also
        ' overwrites the shared mdlkeycode.StrAuthCode that later code reads.
        If txtregisteredtoname.Text.ToLower.StartsWith("roaming") Then
            StrMachineName = "SMMachine"
            mdlkeycode.StrAuthCode = "SMAuth"
        End If

        'No Phone Home. Manual Code to be entered
        If txtactivationcode.Text <> "" Then
            ' The local key input has no separators. For example, machine PC1, user bob, name Ann,
            ' auth A1 and serial S9 give "PC1bobAnnA1S9".
            strkeycode = StrMachineName & System.Environment.UserName.ToLower & txtregisteredtoname.Text & mdlkeycode.StrAuthCode & Trim(txtserialnumber.Text)
            StrSystemKeyCode = GenerateKeyCode(strkeycode)
            If txtactivationcode.Text = StrSystemKeyCode Then
                WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "KeyCode", txtactivationcode.Text)
                WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "Serial", Trim(txtserialnumber.Text))
                WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "RegisteredUser", txtregisteredtoname.Text)
                LicenseAccepted = True
                BolIsTrial = False
                MyMain.Refresh()
                MsgBox("Manual License Accepted")
                Me.Close()
            Else
                MsgBox("Manual Activation Failed!")
            End If
        Else 'Phone Home
            ' The server request uses the same five values as the local check, but pipe-separated
            ' and ending in CRLF, e.g. "PC1|bob|Ann|A1|S9" plus CRLF. The server's reply is
            ' accepted only if it equals GenerateKeyCode of the unseparated form built below.
            strkeycode = StrMachineName & "|" & System.Environment.UserName.ToLower & "|" & txtregisteredtoname.Text & "|" & mdlkeycode.StrAuthCode & "|" & Trim(txtserialnumber.Text) & vbCrLf
            Dim str As String = SendMessage("SynergyPDF|Activation|" & strkeycode)
            ' The reply is shown in the activation box even when it does not match, so the user
            ' sees what the server returned.
            txtactivationcode.Text = Replace(str, vbCrLf, "")
            StrSystemKeyCode = StrMachineName & System.Environment.UserName.ToLower & txtregisteredtoname.Text & mdlkeycode.StrAuthCode & Trim(txtserialnumber.Text)
            Dim StrNewSystemCode As String = GenerateKeyCode(StrSystemKeyCode)
            If txtactivationcode.Text = StrNewSystemCode Then
                WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "KeyCode", txtactivationcode.Text)
                WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "Serial", Trim(txtserialnumber.Text))
                WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "RegisteredUser", txtregisteredtoname.Text)
                LicenseAccepted = True
                MsgBox("Online License Accepted")
                Me.Close()
            Else
                MsgBox("Online Activation Failed!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores any saved license and trial details into the fields. Nothing is written here; the
    ''' registry only changes on activation or continuing the trial.
    ''' </summary>
    Private Sub frmActivation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If BolTrialFinished = True Then
            lbltriallimitreached.Visible = True
            txttrialname.Enabled = False
            txttrialfirm.Enabled = False
            txtemailaddress.Enabled = False
            btncontinuetrial.Enabled = False
        End If

        BolCancelMerge = False
        ' LoadAuthCode must run before the next line so the displayed authorization code is the
        ' one later used in key strings and trial messages.
        LoadAuthCode()
        txtauthorizationcode.Text = mdlkeycode.StrAuthCode

        ' The If(value, "") form turns a Nothing from RegValue into an empty string, so the <> ""
        ' test and the Text assignments never see Nothing.
        Dim strlicense As String = If(RegValue(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "KeyCode", ""), "")
        If strlicense <> "" Then
            txtactivationcode.Text = strlicense
        End If

        Dim strSerial As String = If(RegValue(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "Serial", ""), "")
        If strSerial <> "" Then
            txtserialnumber.Text = strSerial
        End If

        Dim StrRegUser As String = If(RegValue(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "RegisteredUser", ""), "")
        If StrRegUser <> "" Then
            txtregisteredtoname.Text = StrRegUser
        End If

        ' Unlike the license fields, trial fields are assigned unconditionally, so a missing value
        ' leaves the box empty.
        txttrialname.Text = If(RegValue(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "TrialName", ""), "")
        txttrialfirm.Text = If(RegValue(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "TrialFirm", ""), "")
        txtemailaddress.Text = If(RegValue(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "TrialEmail", ""), "")
        txttrialname.Select()
    End Sub

    Private Sub txtemailaddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtemailaddress.TextChanged
        ValidateTrialInfo()
    End Sub

    Private Sub btncontinuetrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncontinuetrial.Click
        ContinueTrial()
    End Sub
    ''' <summary>
    ''' Saves the trial details, then asks the server whether the trial may continue. The reply is
    ''' split on pipes and only its first field is tested. The form always closes afterwards,
    ''' whichever way the answer went.
    ''' </summary>
    Private Sub ContinueTrial()
        WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "TrialName", txttrialname.Text)
        WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "TrialFirm", txttrialfirm.Text)
        WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "TrialEmail", txtemailaddress.Text)
        Dim StrMessage As String
        StrMessage = System.Environment.MachineName & "|" & System.Environment.UserName.ToLower & "|" & mdlkeycode.StrAuthCode & "|" & txttrialname.Text & "|" & txttrialfirm.Text & "|" & txtemailaddress.Text
        Dim str As String = mdlkeycode.FilterCRLF(Me.SendMessage("SynergyPDF|Trial|" & StrMessage))
        Dim strstring() As String = Split(str, "|")
        ' A first field of "Trial" means the server allows another run. Any other reply sets
        ' TrialLicenseAccepted to False and shows field 2 as the run limit.
        If strstring(0) = "Trial" Then
            TrialLicenseAccepted = True
        Else
            TrialLicenseAccepted = False
            MsgBox("You have reached your " & strstring(2) & " trial run times!" & vbCrLf & "If you wish to purchase Synergy PDF" & vbCrLf & "please visit www.cydevex.com" & vbCrLf & "Thank you for trying our software!")
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enables the button only when name, firm and email are all non-empty and the trial is not
    ''' finished. If any field is empty, the button keeps whatever state it already had. The email
    ''' test just needs "@" and "." somewhere, so "a.b@c" passes.
    ''' </summary>
    Private Sub ValidateTrialInfo()
        If txttrialname.Text <> "" And txttrialfirm.Text <> "" And txtemailaddress.Text <> "" Then
            If BolTrialFinished = False Then
                If txtemailaddress.Text.Contains("@") And txtemailaddress.Text.Contains(".") Then
                    btncontinuetrial.Enabled = True
                Else
                    btncontinuetrial.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub txttrialname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttrialname.TextChanged
        ValidateTrialInfo()
    End Sub

    Private Sub txttrialfirm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttrialfirm.TextChanged
        ValidateTrialInfo()
    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        OpenLink("http://www.cydevex.com")
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        If BolFromBuyButton = True Then
            Me.Close()
        Else
            End
        End If
    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        OpenLink("mailto://info@cydevex.com")
    End Sub
    ''' <summary>
    ''' Public version of the trial request for callers outside the form. It sets LicenseAccepted
    ''' instead of TrialLicenseAccepted, reports the run count, and closes only when the trial
    ''' continues.
    ''' </summary>
    Public Sub CheckContinueTrial()
        WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "TrialName", txttrialname.Text)
        WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "TrialFirm", txttrialfirm.Text)
        WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & mdlkeycode.STRAPPLICATIONNAME & "\", "TrialEmail", txtemailaddress.Text)
        Dim StrMessage As String
        StrMessage = System.Environment.MachineName & "|" & System.Environment.UserName.ToLower & "|" & mdlkeycode.StrAuthCode & "|" & txttrialname.Text & "|" & txttrialfirm.Text & "|" & txtemailaddress.Text
        Dim str As String = mdlkeycode.FilterCRLF(Me.SendMessage("SynergyPDF|Trial|" & StrMessage))
        Dim strstring() As String = Split(str, "|")
        If strstring(0) = "Trial" Then
            ' Because + binds tighter than &, Val(strstring(1)) + 1 is computed first. A reply of
            ' "Trial|3|10" shows "3 times out of 10" and "This will be 4".
            MsgBox("Your Trial will continue!" & vbCrLf & "You have run Synergy PDF " & strstring(1) & " times out of " & strstring(2) & "." & vbCrLf & "This will be " & Val(strstring(1)) + 1 & ".")
            LicenseAccepted = True
            Me.Close()
        Else
            LicenseAccepted = False
            MsgBox("You have reached your " & strstring(2) & " trial run times!" & vbCrLf & "If you wish to purchase Synergy PDF" & vbCrLf & "please visit www.cydevex.com" & vbCrLf & "Thank you for trying our software!")
        End If
    End Sub

    ''' <summary>
    ''' Sends one ASCII message over TCP and returns a single reply with CR, LF and null characters
    ''' removed. It returns "" if the host argument is null or the socket fails. Other exception
    ''' types are not caught here.
    ''' </summary>
    Private Function SendMessage(ByVal StrMessage As String) As String

        SendMessage = ""
        Try

            ' This TcpClient constructor connects at once to the host named in the ActivationHost
            ' app setting, on a fixed port.
            Dim client As New TcpClient(System.Configuration.ConfigurationManager.AppSettings("ActivationHost"), 1100)
            ' The value is in milliseconds, giving a 10-second limit on sends.
            client.SendTimeout = 10000

            Dim stream As NetworkStream = client.GetStream()

            ' Send the message to the connected TcpServer. 
            Dim data As [Byte]() = System.Text.Encoding.ASCII.GetBytes(StrMessage)
            stream.Write(data, 0, data.Length)

            stream.Flush()

            ' VB array bounds are inclusive, so upper bound ReceiveBufferSize - 1 gives exactly
            ' ReceiveBufferSize bytes.
            Dim buffer(client.ReceiveBufferSize - 1) As Byte
            ' Only one Read is made, so the reply is whatever arrived in that call. Bytes the
            ' server has not sent stay zero in the buffer.
            stream.Read(buffer, 0, client.ReceiveBufferSize)

            ' The whole buffer is decoded, including unused zero bytes. Removing vbNullChar strips
            ' that padding, and removing CRLF and CR strips line endings, so callers can compare
            ' or split the text directly.
            SendMessage = Replace(Replace(Replace(System.Text.Encoding.ASCII.GetString(buffer), vbCrLf, ""), vbCr, ""), vbNullChar, "")

            ' Close everything.
            stream.Close()
            client.Close()
        Catch e As ArgumentNullException
            Console.WriteLine("ArgumentNullException: {0}", e)
        Catch e As SocketException
            Console.WriteLine("SocketException: {0}", e)
        End Try


    End Function

    Private Sub btnbuynow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbuynow.Click
        OpenLink("http://cydevex.com/purchase/")
    End Sub

    ''' <summary>
    ''' Pressing Enter in the email box continues the trial only while the button is enabled, so the
    ''' same ValidateTrialInfo rules apply to the keyboard path.
    ''' </summary>
    Private Sub txtemailaddress_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtemailaddress.KeyUp
        If btncontinuetrial.Enabled = True Then
            If e.KeyCode = Keys.Enter Then
                ContinueTrial()
            End If
        End If
    End Sub
End Class
