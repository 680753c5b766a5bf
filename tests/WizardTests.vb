Imports System.IO
Imports Xunit

''' <summary>
''' These tests drive the real wizard through clicks and message-box answers and compare the
''' installed files with the embedded resources.
''' </summary>
Public Class WizardTests
    Inherits WizardTest

    <Fact>
    Public Sub SetupStartsAtTheLicenceAndNextFollowsTheAgreement()
        Start("Setup", "FormAgree")
        Dim Agree = Assert.IsType(Of MyVPNagree)(CurrentStep)
        ' Start copies the unticked 동의 box into btnNext.Enabled, so Next begins disabled.
        Assert.False(Wizard.btnNext.Enabled)
        Agree.chkAgree.Checked = True
        Assert.True(Wizard.btnNext.Enabled)
        ' Unticking the box turns Next off again, so the button follows the box both ways.
        Agree.chkAgree.Checked = False
        Assert.False(Wizard.btnNext.Enabled)
    End Sub

    <Fact>
    Public Sub SetupWritesTheFilesAndTheShortcutOnlyWhenAnsweredYes()
        Start("Setup", "FormAgree")
        AgreeAndNext()
        Dim Folder = Assert.IsType(Of MyVPNfolder)(CurrentStep)
        ' By default the folder step ticks the shortcut box and leaves the service box unticked.
        Assert.True(Folder.chkMakeIcon.Checked)
        Assert.False(Folder.chkRegister.Checked)

        ' Answering No keeps the folder step and creates nothing at the chosen path.
        NextAnswering("No")
        Assert.Same(Folder, CurrentStep)
        Assert.False(Directory.Exists(Folder.txtPath.Text))

        NextAnswering("Yes")
        Assert.Equal(WelbeBex.My.Resources.BelsaNo, File.ReadAllBytes(Installed("BelsaNo.exe")))
        Assert.Equal(WelbeBex.My.Resources.MyVPNras, File.ReadAllBytes(Installed("MyVPNras.dll")))
        Assert.Equal(WelbeBex.My.Resources.MyVPNservice, File.ReadAllBytes(Installed("MyVPNservice.exe")))
        Assert.Equal(WelbeBex.My.Resources.Interop_IWshRuntimeLibrary, File.ReadAllBytes(Installed("Interop.IWshRuntimeLibrary.dll")))
        Dim Shortcut = File.ReadAllLines(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "BelsaNo.lnk"))
        Assert.Equal(Installed("BelsaNo.exe"), Shortcut(0))

        Dim Progress = CType(CurrentStep, MyVPNprogress).prgBar
        ' A full progress bar together with 완료 on Cancel marks a finished run.
        Assert.Equal(Progress.Maximum, Progress.Value)
        Assert.Equal("완료", Wizard.btnCancel.Text)
    End Sub

    <Fact>
    Public Sub BaseFolderTickLocksTheFolderToBasePath()
        Start("Setup", "FormAgree")
        AgreeAndNext()
        Dim Folder = CType(CurrentStep, MyVPNfolder)
        ' The base-folder box starts ticked, which disables browsing.
        Assert.False(Folder.btnGetFolder.Enabled)
        Folder.chkBaseFolder.Checked = False
        Assert.True(Folder.btnGetFolder.Enabled)
        Folder.txtPath.Text = "elsewhere"
        ' Ticking the box again throws away "elsewhere" and puts BasePath back into txtPath.
        Folder.chkBaseFolder.Checked = True
        Assert.False(Folder.btnGetFolder.Enabled)
        Assert.Equal(Wizard.SetState.BasePath, Folder.txtPath.Text)
    End Sub

    <Fact>
    Public Sub UpdateWritesTheFilesIntoTheCurrentFolder()
        ' Update begins on its own page; Next leads to the licence and then the folder step.
        Start("Update", "FormUpdate")
        Wizard.btnNext.PerformClick()
        AgreeAndNext()
        Dim Folder = Assert.IsType(Of MyVPNfolder)(CurrentStep)
        Assert.False(Folder.Enabled)
        ' Update targets the current directory, which WizardTest set to the temporary folder, and
        ' the folder step is locked.
        Assert.Equal(Environment.CurrentDirectory, Folder.txtPath.Text)

        NextAnswering("Yes")
        Assert.Equal(WelbeBex.My.Resources.BelsaNo, File.ReadAllBytes(Path.Combine(Environment.CurrentDirectory, "BelsaNo.exe")))
        Assert.Equal("완료", Wizard.btnCancel.Text)
    End Sub

    <Fact>
    Public Sub BackReturnsToThePreviousStepAndCancelCloses()
        Start("Setup", "FormAgree")
        AgreeAndNext()
        Wizard.btnBack.PerformClick()
        Assert.IsType(Of MyVPNagree)(CurrentStep)
        ' Back on the first step hides itself again.
        Assert.False(Wizard.btnBack.Visible)

        Reopen()
        Start("Update", "FormUpdate")
        Wizard.btnNext.PerformClick()
        AgreeAndNext()
        Wizard.btnBack.PerformClick()
        Assert.IsType(Of MyVPNagree)(CurrentStep)
        Wizard.btnBack.PerformClick()
        Assert.IsType(Of MyVPNupdate)(CurrentStep)

        Wizard.btnCancel.PerformClick()
        ' Cancelling before the install closes the wizard and disposes it.
        Assert.True(Wizard.IsDisposed)
    End Sub
End Class
