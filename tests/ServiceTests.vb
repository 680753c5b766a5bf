Imports System.IO
Imports Xunit

''' <summary>
''' Each test gets a fresh wizard in its own temporary folder from WizardTest, so the desktop
''' shortcut and the service table under the local application data folder start empty and never
''' carry over between tests.
''' </summary>
Public Class ServiceTests
    Inherits WizardTest

    <Fact>
    Public Sub SetupWithAutoConnectionRegistersAndStartsTheService()
        ' The install ticks chkRegister before answering Yes, so the service is registered and
        ' started as part of the Setup.
        InstallWithService()
        Assert.True(File.Exists(Installed("MyVPNservice.exe")))
        ' The True argument asks for a registered service that is also running; ServiceEx in the
        ' last test shows that registration alone leaves it Stopped.
        Assert.True(isBelsaNoService(True))
        Assert.Equal("완료", Wizard.btnCancel.Text)
    End Sub

    <Fact>
    Public Sub RemoveStepAsksForAChoiceAndSetsTheState()
        ' FormRemove goes in directly as the first step, because the test host's command line
        ' carries no Uninstall mode.
        Start("Uninstall", "FormRemove")
        Dim Remove = Assert.IsType(Of MyVPNremove)(CurrentStep)
        ' No choice is picked yet, so Next raises a message box; after OK the wizard stays on the
        ' same step.
        NextAnswering("OK")
        Assert.Same(Remove, CurrentStep)

        ' Each choice sets both SetState.State and the window title.
        Remove.btnReinstall.Checked = True
        Assert.Equal("Reinstall", Wizard.SetState.State)
        Assert.Equal("Reinstall", Wizard.Text)
        Remove.btnRemove.Checked = True
        Assert.Equal("Uninstall", Wizard.SetState.State)
        Assert.Equal("Uninstall", Wizard.Text)

        ' Back returns the same MyVPNremove instance, not a new one.
        Wizard.btnNext.PerformClick()
        Assert.IsType(Of MyVPNagree)(CurrentStep)
        Wizard.btnBack.PerformClick()
        Assert.Same(Remove, CurrentStep)
    End Sub

    <Fact>
    Public Sub ReinstallRewritesTheFilesAndUnregistersTheService()
        InstallWithService()
        ' Emptying the program first lets the byte comparison below prove that Reinstall wrote it
        ' again.
        File.WriteAllBytes(Installed("BelsaNo.exe"), New Byte() {})
        Reopen()
        Start("Uninstall", "FormRemove")
        CType(CurrentStep, MyVPNremove).btnReinstall.Checked = True
        Wizard.btnNext.PerformClick()
        AgreeAndNext()
        Dim Folder = CType(CurrentStep, MyVPNfolder)
        ' In Reinstall the folder step is locked and the service box is cleared.
        Assert.False(Folder.Enabled)
        Assert.False(Folder.chkRegister.Checked)

        NextAnswering("Yes")
        Assert.Equal(WelbeBex.My.Resources.BelsaNo, File.ReadAllBytes(Installed("BelsaNo.exe")))
        ' The Setup had registered the service, but after Reinstall it is no longer registered at
        ' all.
        Assert.False(isBelsaNoService(False))
        Assert.Equal("완료", Wizard.btnCancel.Text)
    End Sub

    <Fact>
    Public Sub UninstallRemovesShortcutServiceFilesAndFolder()
        InstallWithService()
        Dim Shortcut = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "BelsaNo.lnk")
        Assert.True(File.Exists(Shortcut))
        UninstallAnsweringYes()
        Assert.False(File.Exists(Shortcut))
        Assert.False(isBelsaNoService(False))
        Assert.False(Directory.Exists(Wizard.SetState.InstallPath))
        Assert.Equal("완료", Wizard.btnCancel.Text)

        ' Once the folder is gone, another Uninstall shows its failure and can still be closed.
        UninstallAnsweringYes()
        ' The second Uninstall finds no folder, so the progress label shows the failure text while
        ' Cancel stays enabled.
        Assert.Contains("완료하지 못했습니다", CType(CurrentStep, MyVPNprogress).ProgressLabel.Text)
        Assert.True(Wizard.btnCancel.Enabled)
    End Sub

    Private Sub UninstallAnsweringYes()
        Reopen()
        Start("Uninstall", "FormRemove")
        CType(CurrentStep, MyVPNremove).btnRemove.Checked = True
        Wizard.btnNext.PerformClick()
        AgreeAndNext()
        NextAnswering("Yes")
    End Sub

    <Fact>
    Public Sub ServiceCallsChangeOnlyWhatIsNotAlreadySo()
        ' Before ServiceEx runs no service is registered, so a request for False has nothing to
        ' change and returns False.
        Dim Program = Path.Combine(Folder, "MyVPNservice.exe")
        File.WriteAllBytes(Program, WelbeBex.My.Resources.MyVPNservice)
        Assert.False(SetMyVPNservice(False, Program))

        ServiceEx(Program)
        Assert.True(isBelsaNoService(False))
        Assert.False(isBelsaNoService(True))
        ' The service is already registered, so True changes nothing and returns False; after
        ' ServiceEx(Program, False) removes it, True registers it again and returns True.
        Assert.False(SetMyVPNservice(True, Program))

        ServiceEx(Program, False)
        Assert.False(isBelsaNoService(False))
        Assert.True(SetMyVPNservice(True, Program))
        Assert.True(isBelsaNoService(False))

        ' The administrator check is expected to hold exactly when the tests run as root.
        Assert.Equal(Environment.UserName = "root", IsAnAdministrator())
    End Sub
End Class
