Imports Microsoft.Win32

'Needs the licence server stand-in on 127.0.0.1:1100 and a display: run through ./run.sh test
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frmActivation windows against the licence server on the loopback port. The tests share
''' the registry key and the mdlMain globals, which is why the assembly turns off parallel test
''' runs.
''' </summary>
Public Class frmActivationTests

    ''' <summary>
    ''' Spelled out here to match the path that mdlMain and mdlkeycode build from the two product
    ''' constants.
    ''' </summary>
    Private Const STRPRODUCTKEY As String = "SOFTWARE\CydeVex\SynergyPDF\"

    Public Sub New()
        ' xUnit makes a new instance for each test, so this resets state before every test. False
        ' keeps DeleteSubKeyTree from throwing when the key is already gone.
        Registry.CurrentUser.DeleteSubKeyTree(STRPRODUCTKEY, False)
        LicenseAccepted = False
        TrialLicenseAccepted = False
    End Sub

    'Closes each message box the window opens while it runs
    Private Function BoxCloser() As Timer
        ' A forms timer ticks on the UI thread, so it still fires inside a modal box's message
        ' loop and can close the box, which lets the blocking call return.
        Dim Closer As New Timer With {.Interval = 200}
        AddHandler Closer.Tick, Sub()
                                    ' The list is copied first because closing a form changes
                                    ' Application.OpenForms during the loop.
                                    For Each F As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If TypeOf F IsNot frmActivation Then F.Close()
                                    Next
                                End Sub
        Closer.Start()
        Return Closer
    End Function

    Private Function ShownWindow(Optional ByVal BolTrialFinished As Boolean = False) As frmActivation
        ' The flag is set by the initializer before Show raises the Load event.
        Dim Win As New frmActivation With {.BolTrialFinished = BolTrialFinished}
        Win.Show()
        Return Win
    End Function

    Private Sub FillTrial(ByVal Win As frmActivation)
        Win.txttrialname.Text = "Ann Tester"
        Win.txttrialfirm.Text = "Test Firm"
        Win.txtemailaddress.Text = "ann@test.example"
    End Sub

    <Fact>
    Public Sub LoadShowsStoredDetailsAndTheTrialLimit()
        WriteToRegistry(RegistryHive.CurrentUser, STRPRODUCTKEY, "RegisteredUser", "Ann Buyer")
        WriteToRegistry(RegistryHive.CurrentUser, STRPRODUCTKEY, "Serial", "SN-1")
        WriteToRegistry(RegistryHive.CurrentUser, STRPRODUCTKEY, "TrialName", "Ann Tester")
        WriteToRegistry(RegistryHive.CurrentUser, STRPRODUCTKEY, "TrialEmail", "ann@test.example")
        Using Win As frmActivation = ShownWindow()
            Assert.Equal("Ann Buyer", Win.txtregisteredtoname.Text)
            Assert.Equal("SN-1", Win.txtserialnumber.Text)
            Assert.Equal("Ann Tester", Win.txttrialname.Text)
            Assert.Equal("ann@test.example", Win.txtemailaddress.Text)
            ' The constructor deleted the key, so this expects that showing the window stored an
            ' authorization code and displays that same value.
            Assert.Equal(RegValue(RegistryHive.CurrentUser, STRPRODUCTKEY, "AuthCode", ""), Win.txtauthorizationcode.Text)
            Assert.False(Win.lbltriallimitreached.Visible)
        End Using
        Using Win As frmActivation = ShownWindow(True)
            Assert.True(Win.lbltriallimitreached.Visible)
            ' Or joins the four Enabled flags, so the assertion fails if any trial field or the
            ' continue button is still enabled.
            Assert.False(Win.txttrialname.Enabled Or Win.txttrialfirm.Enabled Or Win.txtemailaddress.Enabled Or Win.btncontinuetrial.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ContinueTrialNeedsNameFirmAndAnEmailAddress()
        Using Win As frmActivation = ShownWindow()
            Win.txttrialname.Text = "Ann Tester"
            Win.txtemailaddress.Text = "ann@test.example"
            ' Without a firm the button stays disabled; the last step expects an address without @
            ' to disable it again.
            Assert.False(Win.btncontinuetrial.Enabled)
            Win.txttrialfirm.Text = "Test Firm"
            Assert.True(Win.btncontinuetrial.Enabled)
            Win.txtemailaddress.Text = "ann.test.example"
            Assert.False(Win.btncontinuetrial.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub KeyCodesAndTheAuthorizationCodeFollowTheirRules()
        Dim StrCode As String = GenerateKeyCode("machine|user|name")
        Assert.Equal(StrCode, GenerateKeyCode("machine|user|name"))
        Assert.NotEqual(StrCode, GenerateKeyCode("machine|user|Name"))
        ' Printable ASCII without spaces: hex digits and the hyphens that BitConverter places
        ' between bytes.
        Assert.Matches("^[!-~]+$", StrCode)
        LoadAuthCode()
        Dim StrAuth As String = StrAuthCode
        ' The second call must read back the stored code rather than make a new GUID.
        LoadAuthCode()
        Assert.NotEqual("", StrAuth)
        Assert.Equal(StrAuth, StrAuthCode)
    End Sub

    <Fact>
    Public Sub ContinueTrialIsRefusedAndStoresTheDetails()
        Using Win As frmActivation = ShownWindow()
            FillTrial(Win)
            ' Disposing the returned timer stops it once the click's message boxes have been
            ' dismissed.
            Using BoxCloser()
                Win.btncontinuetrial.PerformClick()
            End Using
            Assert.False(TrialLicenseAccepted)
            ' The server answers every trial request with Expired. The click is expected to leave
            ' the trial unaccepted and hide the window, while the entered details are still
            ' written to the registry.
            Assert.False(Win.Visible)
        End Using
        Assert.Equal("Ann Tester", RegValue(RegistryHive.CurrentUser, STRPRODUCTKEY, "TrialName", ""))
        Assert.Equal("Test Firm", RegValue(RegistryHive.CurrentUser, STRPRODUCTKEY, "TrialFirm", ""))
        Assert.Equal("ann@test.example", RegValue(RegistryHive.CurrentUser, STRPRODUCTKEY, "TrialEmail", ""))
    End Sub

    <Fact>
    Public Sub CheckContinueTrialIsRefusedAndTheWindowStays()
        Using Win As frmActivation = ShownWindow()
            FillTrial(Win)
            Using BoxCloser()
                ' Unlike the button click, this check is expected to keep the window visible after
                ' the refusal.
                Win.CheckContinueTrial()
            End Using
            Assert.False(LicenseAccepted)
            Assert.True(Win.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ActivateNowIsRefused()
        Using Win As frmActivation = ShownWindow()
            Using BoxCloser()
                Win.btnactivatenow.PerformClick()
            End Using
            Assert.False(LicenseAccepted)
            ' The server's whole reply ends up in the activation code box, and no KeyCode value is
            ' written.
            Assert.Equal("Refused", Win.txtactivationcode.Text)
        End Using
        Assert.Equal("", RegValue(RegistryHive.CurrentUser, STRPRODUCTKEY, "KeyCode", ""))
    End Sub

    <Fact>
    Public Sub BuyNowAndTheLinksOpenTheirAddresses()
        'An xdg-open first on the PATH notes each address it is asked to open
        Dim StrDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "synergy-links")
        Dim StrOpened As String = IO.Path.Combine(StrDir, "opened")
        IO.Directory.CreateDirectory(StrDir)
        IO.File.Delete(StrOpened)
        ' The script appends its first argument as one line to the record file, so three opens
        ' give three lines.
        IO.File.WriteAllText(IO.Path.Combine(StrDir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> " & StrOpened & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(StrDir, "xdg-open")).WaitForExit()
        Dim StrPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting the directory first makes OpenLink's xdg-open call find this script. PATH is
        ' restored in Finally even if a click throws.
        Environment.SetEnvironmentVariable("PATH", StrDir & ":" & StrPath)
        Try
            Using Win As frmActivation = ShownWindow()
                Win.btnbuynow.PerformClick()
                ' A label raises Click only through the protected OnClick, so reflection calls it
                ' to run the link handlers.
                Dim OnClick As Reflection.MethodInfo = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                OnClick.Invoke(Win.Label11, {EventArgs.Empty})
                OnClick.Invoke(Win.Label8, {EventArgs.Empty})
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", StrPath)
        End Try
        Dim StrLinks As String() = {"http://cydevex.com/purchase/", "http://www.cydevex.com", "mailto://info@cydevex.com"}
        ' The script runs in separate processes that may finish after the clicks return. The test
        ' therefore polls up to 50 times at 100 ms, about five seconds, for all three lines.
        For IntTry As Integer = 1 To 50
            If IO.File.Exists(StrOpened) AndAlso IO.File.ReadAllLines(StrOpened).Length = 3 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Both sides are sorted because the processes may append their lines in any order.
        Assert.Equal(StrLinks.OrderBy(Function(S) S), IO.File.ReadAllLines(StrOpened).OrderBy(Function(S) S))
    End Sub

    <Fact>
    Public Sub StartWithARefusedTrialOpensTheWindowAtTheTrialLimit()
        WriteToRegistry(RegistryHive.CurrentUser, STRPRODUCTKEY, "TrialName", "Ann Tester")
        Dim BolLimitShown As Boolean = False
        Using Closer As Timer = BoxCloser()
            ' This handler waits for the second window, the one Main marks as trial finished. It
            ' records whether the limit label shows while the name field is disabled, then closes
            ' the window so that Application.Run returns.
            AddHandler Closer.Tick, Sub()
                                        If MyMain.Visible AndAlso MyMain.BolTrialFinished Then
                                            BolLimitShown = MyMain.lbltriallimitreached.Visible And Not MyMain.txttrialname.Enabled
                                            MyMain.Close()
                                        End If
                                    End Sub
            ' A stored TrialName makes Main check the trial first. The refusal leaves
            ' LicenseAccepted False, so Main disposes the first window and runs a new one with
            ' BolTrialFinished set.
            mdlMain.Main()
        End Using
        Assert.False(LicenseAccepted)
        Assert.True(BolLimitShown)
    End Sub

End Class
