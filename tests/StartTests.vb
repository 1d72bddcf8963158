Imports System.IO

''' <summary>
''' Tests that start the wizard in-process through StartWizard and CloseWizard, or run the built
''' executables under mono.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub OpensOnWelcomeOrOnCriteriaWhenTheSettingsSaySo()
        Dim wizard As frmWizard = StartWizard()
        Assert.True(wizard.tabWelcome.Visible)
        Assert.False(wizard.tabCriteria.Visible)
        Assert.Equal("Version " & Application.ProductVersion, wizard.lblAboutVersion.Text)
        Assert.Equal("1.2", GetType(frmWizard).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyInformationalVersionAttribute), False)(0).InformationalVersion)
        Assert.Equal("mailto:jonas@berger.example", wizard.lblAboutCopyright.Links(0).LinkData)
        CloseWizard(wizard)

        ' Passing "ShowWelcome=0" to StartWizard swaps which tab is visible at start.
        wizard = StartWizard("ShowWelcome=0")
        Assert.False(wizard.tabWelcome.Visible)
        Assert.True(wizard.tabCriteria.Visible)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub FirstRunWritesTheManifestAndStartsAgainOnce()
        ' A GUID-named folder keeps this run's executable and generated manifest apart from other
        ' runs.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "acs-start-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' Every file beside the wizard assembly is copied, so the program first runs without a
        ' manifest.
        For Each file As String In Directory.GetFiles(Path.GetDirectoryName(GetType(frmWizard).Assembly.Location))
            IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
        Next
        Dim exe As String = Path.Combine(folder, "acs.exe")
        Try
            Dim first As Process = Process.Start(New ProcessStartInfo("mono", exe) With {.UseShellExecute = False})
            Assert.True(first.WaitForExit(30000))
            Dim manifest As New Xml.XmlDocument
            manifest.Load(exe & ".manifest")
            ' local-name() matches the element whatever its XML namespace.
            Assert.Equal("Microsoft.Windows.Common-Controls", manifest.SelectSingleNode("//*[local-name()='dependentAssembly']/*").Attributes("name").Value)
            ' pgrep exits with 0 only when some process's command line contains the exe path,
            ' showing the program started again.
            Dim again As Process = Process.Start(New ProcessStartInfo("pgrep", "-f " & exe) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            again.WaitForExit()
            Assert.Equal(0, again.ExitCode)
        Finally
            ' Killing by path here stops the relaunched copy even when an assertion fails.
            Process.Start("pkill", "-f " & exe).WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub SimHubHelperRunsUntilItIsKilled()
        Dim helper As Process = Process.Start(New ProcessStartInfo("mono", Path.Combine(Path.GetDirectoryName(GetType(StartTests).Assembly.Location), "SimHubHelper.exe")) With {.UseShellExecute = False})
        Try
            ' False after two seconds means the helper was still running.
            Assert.False(helper.WaitForExit(2000))
        Finally
            helper.Kill()
        End Try
    End Sub

End Class
