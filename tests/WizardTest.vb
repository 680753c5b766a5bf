Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the real wizard from a temporary current folder, with the desktop and the local
''' application data folder inside it. The test host's command line takes no mode, so a test puts
''' in the first step with Start, as Load does for that mode.
''' </summary>
Public MustInherit Class WizardTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly StartFolder As String = Environment.CurrentDirectory
    Protected Wizard As WelbeBex.WelbeBex

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(Folder, "Desktop"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Folder, "data"))
        Reopen()
    End Sub

    ''' <summary>Closes the wizard, if open, and starts a new one, as a second run of the program.</summary>
    Protected Sub Reopen()
        If Wizard IsNot Nothing Then Wizard.Close()
        Wizard = New WelbeBex.WelbeBex()
        Wizard.Show()
    End Sub

    ''' <summary>A Setup into the default folder with 자동 접속 ticked.</summary>
    Protected Sub InstallWithService()
        Start("Setup", "FormAgree")
        AgreeAndNext()
        CType(CurrentStep, MyVPNfolder).chkRegister.Checked = True
        NextAnswering("Yes")
    End Sub

    Protected Sub Start(ByVal State As String, ByVal StepField As String)
        Wizard.SetState.State = State
        Wizard.btnBack.Visible = False
        Dim First As Form = Field(StepField)
        If TypeOf First Is MyVPNagree Then Wizard.btnNext.Enabled = CType(First, MyVPNagree).chkAgree.Checked
        Wizard.FormContainer.Controls.Add(First)
        Wizard.ResetTitle()
    End Sub

    Protected Function Field(ByVal Name As String) As Object
        Return GetType(WelbeBex.WelbeBex).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Wizard)
    End Function

    Protected ReadOnly Property CurrentStep As Form
        Get
            Return CType(Wizard.FormContainer.Controls(0), Form)
        End Get
    End Property

    ''' <summary>Clicks Next and clicks Answer ("Yes", "No" or "OK") on the message box it opens.</summary>
    Protected Sub NextAnswering(ByVal Answer As String)
        Dim Clicker As New Timer With {.Interval = 100}
        AddHandler Clicker.Tick,
            Sub()
                For Each Box As Form In Application.OpenForms
                    For Each Item As Control In Box.Controls
                        If TypeOf Item Is Button AndAlso Item.Text = Answer Then
                            Clicker.Stop()
                            CType(Item, Button).PerformClick()
                            Return
                        End If
                    Next
                Next
            End Sub
        Clicker.Start()
        Wizard.btnNext.PerformClick()
        Clicker.Dispose()
    End Sub

    ''' <summary>Licence step: ticks 동의 and goes on to the folder step.</summary>
    Protected Sub AgreeAndNext()
        CType(CurrentStep, MyVPNagree).chkAgree.Checked = True
        Wizard.btnNext.PerformClick()
    End Sub

    Protected Function Installed(ByVal Name As String) As String
        Return Path.Combine(Wizard.SetState.InstallPath, Name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Wizard.Close()
        Environment.CurrentDirectory = StartFolder
        Directory.Delete(Folder, True)
    End Sub
End Class
