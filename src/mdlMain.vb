Imports Microsoft.Win32

Module mdlMain

    Public LicenseAccepted As Boolean
    Public TrialLicenseAccepted As Boolean
    Public BolIsTrial As Boolean
    Public BolCancelMerge As Boolean
    Public MyMain As frmActivation

    Public Sub Main()
        MyMain = New frmActivation
        'Stored trial details: ask the server whether the trial goes on before anything else
        If RegValue(RegistryHive.CurrentUser, "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & STRAPPLICATIONNAME & "\", "TrialName", "") <> "" Then
            MyMain.Show()
            MyMain.CheckContinueTrial()
            If LicenseAccepted Then Exit Sub
            MyMain.Dispose()
            MyMain = New frmActivation
            MyMain.BolTrialFinished = True
        End If
        Application.Run(MyMain)
    End Sub

    'Opens a web or mail address in the desktop's own program: Mono's shell execute on Linux gives up before it tries xdg-open
    Public Sub OpenLink(ByVal StrLink As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", StrLink)
        Else
            Process.Start(StrLink)
        End If
    End Sub

End Module
