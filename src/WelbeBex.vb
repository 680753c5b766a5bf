' Runs a wizard-style installer that keeps one page control at a time in FormContainer and routes
' Next and Back by that control's type and by SetState.State. Load picks the first page: an
' "Update" argument shows the update page, an existing BasePath folder shows the remove or
' reinstall page, and otherwise the licence page. The folder page copies the install path and the
' service and shortcut choices into SetState. Copy or Uninstall then runs on the UI thread behind
' the progress page. Copy writes embedded resources into the folder, makes the shortcut and
' registers and starts the service, and Uninstall undoes these steps and deletes the folder.
Imports System.IO

Public Class WelbeBex
    ''' <summary>
    ''' Filled in Load from GetCommandLineArgs, where index 0 is the program path, so Args(1) is the
    ''' first real argument and Args(2) the value after it.
    ''' </summary>
    Private Args() As String

    ''' <summary>
    ''' Built with an empty argument and replaced in Load when the command line is "Update" followed
    ''' by a value.
    ''' </summary>
    Private FormUpdate As New MyVPNupdate("")
    Private FormAgree As New MyVPNagree
    ''' <summary>
    ''' Stays Nothing until Next leaves the licence page, which builds a new instance each time, so
    ''' earlier entries on the folder page are not kept.
    ''' </summary>
    Private FormFolder As MyVPNfolder
    ''' <summary>
    ''' Reused for every run; its prgBar and ProgressLabel are found by control name, so renaming
    ''' them inside MyVPNprogress breaks the lookups in btnNext_Click.
    ''' </summary>
    Private FormProgress As New MyVPNprogress(False)
    ''' <summary>
    ''' Created in Load rather than here because its constructor takes this form.
    ''' </summary>
    Private FormRemove As MyVPNremove
    ''' <summary>
    ''' State is one of "Setup", "Uninstall", "Reinstall" or "Update". It sets the title, the target
    ''' of Back from the licence page and whether Copy or Uninstall runs.
    ''' </summary>
    Friend SetState As New SetupState

    Private Sub WelbeBex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

        ' The resource key is "BelsaNo_IMG". If it is missing, Img is Nothing and Img.Size throws.
        Dim Img As Image = My.Resources.BelsaNo_IMG
        LogoPic.Size = Img.Size
        LogoPic.Image = Img

        FormRemove = New MyVPNremove(Me)

        Args = System.Environment.GetCommandLineArgs()

        ' When only "Update" is given, reading Args(2) throws, so the catch shows a message and
        ' closes the form. A first argument other than "Update" adds no page at all.
        If Args.Length > 1 Then
            Select Case Args(1)
                Case "Update"
                    SetState.State = Args(1)
                    Try
                        FormUpdate = New MyVPNupdate(Args(2))
                    Catch ex As Exception
                        MessageBox.Show("업데이트 버젼에 문제가 있어 종료합니다", "BelsaNo")
                        Me.Close()
                    End Try
                    Me.FormContainer.Controls.Add(FormUpdate)
                    Me.btnBack.Visible = False
            End Select
        Else
            ' With no arguments, an existing Program Files\BelsaNo folder counts as an installed
            ' client, so reinstall or remove is offered instead of setup.
            If Directory.Exists(SetState.BasePath) Then
                SetState.State = "Uninstall"
                Me.btnBack.Visible = False
                Me.FormContainer.Controls.Add(FormRemove)
            Else
                SetState.State = "Setup"
                Me.btnBack.Visible = False
                ' Next starts enabled only if the licence box is already ticked.
                Dim chk As CheckBox = DirectCast(FormAgree.Controls("chkAgree"), CheckBox)
                btnNext.Enabled = chk.Checked
                Me.FormContainer.Controls.Add(FormAgree)
            End If
        End If

        ' The title is the raw State string, such as "Setup".
        Call ResetTitle()
    End Sub
    Friend Sub ResetTitle()
        Me.Text = SetState.State
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim Controlname As String = String.Empty

        ' The current page is known by the full type name of the first control in FormContainer.
        ' An empty container gives an empty name, which matches no case, so Next does nothing.
        If Me.FormContainer.Controls.Count > 0 Then
            Controlname = Me.FormContainer.Controls(0).GetType().ToString
        End If
        Select Case Controlname
            Case GetType(MyVPNremove).ToString
                Dim btnRemove As RadioButton = DirectCast(FormRemove.Controls("btnRemove"), RadioButton)
                Dim btnReinstall As RadioButton = DirectCast(FormRemove.Controls("btnReinstall"), RadioButton)

                ' Either choice leads to the licence page, and neither one changes State here.
                ' With no choice made, the page stays and a prompt is shown.
                If btnReinstall.Checked Or btnRemove.Checked Then
                    Me.FormContainer.Controls.Clear()
                    Me.btnBack.Visible = True

                    Dim chk As CheckBox = DirectCast(FormAgree.Controls("chkAgree"), CheckBox)
                    btnNext.Enabled = chk.Checked
                    Me.FormContainer.Controls.Add(FormAgree)
                Else
                    MessageBox.Show(String.Format("{0} 재설치 또는 제거를 선택해 주십시오", "BelsaNo"), "BelsaNo")
                End If

            Case GetType(MyVPNupdate).ToString
                Me.FormContainer.Controls.Clear()
                btnBack.Visible = True

                Dim chk As CheckBox = DirectCast(FormAgree.Controls("chkAgree"), CheckBox)
                btnNext.Enabled = chk.Checked
                Me.FormContainer.Controls.Add(FormAgree)
            ' Next is forced on here because the folder page has no check of its own for it.
            Case GetType(MyVPNagree).ToString
                Me.FormContainer.Controls.Clear()
                btnBack.Visible = True
                btnNext.Enabled = True
                FormFolder = New MyVPNfolder(Me)
                Me.FormContainer.Controls.Add(FormFolder)
            ' Answering No in the confirmation leaves the folder page and all buttons as they
            ' were.
            Case GetType(MyVPNfolder).ToString
                Dim msg As String = String.Format("{0} Client를 {1} 하시겠습니까?", "BelsaNo", SetState.State)
                Dim res As DialogResult = MessageBox.Show(msg, "BelsaNo", MessageBoxButtons.YesNo)
                If res = DialogResult.Yes Then
                    Dim txtPath As TextBox = DirectCast(FormFolder.Controls("txtPath"), TextBox)
                    Dim chkRegister As CheckBox = DirectCast(FormFolder.Controls("chkRegister"), CheckBox)
                    Dim chkMakeIcon As CheckBox = DirectCast(FormFolder.Controls("chkMakeIcon"), CheckBox)

                    Dim prgBar As ProgressBar = DirectCast(FormProgress.Controls("prgBar"), ProgressBar)
                    Dim ProgressLabel As Label = DirectCast(FormProgress.Controls("ProgressLabel"), Label)

                    SetState.InstallPath = txtPath.Text
                    SetState.AutoConnection = chkRegister.Checked
                    SetState.Shortcut = chkMakeIcon.Checked

                    ' The buttons are disabled before the work starts. Copy and Uninstall block
                    ' the UI thread, so the label's Refresh calls are what repaint the progress as
                    ' it runs.
                    Me.FormContainer.Controls.Clear()
                    Me.btnBack.Enabled = False
                    Me.btnNext.Enabled = False
                    Me.btnCancel.Enabled = False


                    Me.FormContainer.Controls.Add(FormProgress)

                    ' Any State other than these four runs nothing, and the progress page is left
                    ' with every button disabled.
                    Select Case SetState.State
                        Case "Update", "Setup", "Reinstall"
                            Copy(prgBar, ProgressLabel, SetState)
                        Case "Uninstall"
                            Uninstall(prgBar, ProgressLabel, SetState)
                    End Select
                End If
        End Select
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Dim Controlname As String = String.Empty

        If Me.FormContainer.Controls.Count > 0 Then
            Controlname = Me.FormContainer.Controls(0).GetType().ToString
        End If

        Me.FormContainer.Controls.Clear()

        Select Case Controlname
            Case GetType(MyVPNagree).ToString
                Me.btnBack.Visible = False
                btnNext.Enabled = True
                ' "Setup" adds no page because its licence page is the first step. Back is hidden
                ' there in any case.
                Select Case SetState.State
                    Case "Uninstall", "Reinstall"
                        Me.FormContainer.Controls.Add(FormRemove)
                    Case "Setup"
                    Case Else
                        Me.FormContainer.Controls.Add(FormUpdate)
                End Select
            Case GetType(MyVPNfolder).ToString
                btnNext.Enabled = True
                ' Setup starts at the licence, so there is no step before it.
                Me.btnBack.Visible = SetState.State <> "Setup"
                Me.FormContainer.Controls.Add(FormAgree)
        End Select
    End Sub

    ''' <summary>
    ''' Each file writes the embedded resource named by the file's base name, such as "BelsaNo" for
    ''' BelsaNo.exe. An underscore in the list entry becomes a dot in the target file name.
    ''' </summary>
    Private Sub Copy(ByRef prgBar As ProgressBar, ByRef ProgressLabel As Label, ByRef Setup As SetupState)
        ' The interop DLL comes first because CreateShortCutOnDesktop later loads it from
        ' InstallPath.
        Dim lst() As String = {"Interop_IWshRuntimeLibrary.dll", "BelsaNo.exe", "MyVPNras.dll", "MyVPNservice.exe"}

        prgBar.Maximum = lst.Length
        prgBar.Value = 0
        If Setup.Shortcut Then prgBar.Maximum += 1
        ' The bar gets one step per file, one for the shortcut and two for the service. With both
        ' options on, 4+1+2 gives a Maximum of 7, and each step adds 1, so Value ends exactly at
        ' Maximum.
        If Setup.AutoConnection Then prgBar.Maximum += 2

        If Not Directory.Exists(Setup.InstallPath) Then Directory.CreateDirectory(Setup.InstallPath)

        Dim bin As Object
        Dim FilePath As String
        For Each item As String In lst
            prgBar.Value += 1
            ProgressLabel.Text = String.Format("{0}...{1}", Setup.State, item)
            ProgressLabel.Refresh()
            ' A missing resource gives Nothing, which Write rejects, so that file fails both
            ' attempts and ends in the message below.
            bin = My.Resources.ResourceManager.GetObject(Path.GetFileNameWithoutExtension(item))
            FilePath = item.Replace("_", ".")
            Select Case FilePath
                Case "Interop.IWshRuntimeLibrary.dll"
                    FilePath = Path.Combine(Setup.InstallPath, FilePath)
                Case "BelsaNo.exe"
                    FilePath = Path.Combine(Setup.InstallPath, FilePath)
                    ' A running client is ended before its exe is overwritten.
                    Call KillProcesses(FilePath)
                Case "MyVPNservice.exe"
                    FilePath = Path.Combine(Setup.InstallPath, FilePath)
                    If File.Exists(FilePath) Then
                        ' An existing service is unregistered before its exe is replaced.
                        ' SetMyVPNservice returns True only when it started the unregister thread,
                        ' and only then is the extra five seconds spent.
                        If SetMyVPNservice(False, FilePath) Then System.Threading.Thread.Sleep(5000)
                    End If
                Case Else
                    FilePath = Path.Combine(Setup.InstallPath, FilePath)

            End Select
            ' A failed write is retried once after ending any process with the file's base name;
            ' a failed retry is reported.
            If Not Write(bin, FilePath) Then
                KillProcesses(FilePath)
                System.Threading.Thread.Sleep(1000)
                If Not Write(bin, FilePath) Then MessageBox.Show(String.Format("{0} 파일을 쓰지 못했습니다", FilePath), "BelsaNo")
            Else
                System.Threading.Thread.Sleep(500)
            End If

        Next

        If Setup.Shortcut Then
            prgBar.Value += 1
            ProgressLabel.Text = String.Format("{0}...{1}", Setup.State, "바탕화면 바로가기 아이콘 만들기")
            ProgressLabel.Refresh()
            ' InstallPath is passed as the interop folder because the loop has just written
            ' Interop.IWshRuntimeLibrary.dll there.
            CreateShortCutOnDesktop(Path.Combine(Setup.InstallPath, "BelsaNo.exe"), Setup.InstallPath)
            System.Threading.Thread.Sleep(150)
        End If
        If Setup.AutoConnection Then
            ProgressLabel.Text = String.Format("{0}...{1}", Setup.State, String.Format("Windows 서비스에 {0} 등록", "BelsaNo"))
            ProgressLabel.Refresh()
            prgBar.Value += 1
            ' SetMyVPNservice waits at most about ten seconds and returns even if the installer
            ' thread is still busy.
            SetMyVPNservice(True, Path.Combine(Setup.InstallPath, "MyVPNservice.exe"))
            System.Threading.Thread.Sleep(150)

            ProgressLabel.Text = String.Format("{0}...{1}", Setup.State, String.Format("{0} 서비스를 시작합니다", "BelsaNo"))
            ProgressLabel.Refresh()
            prgBar.Value += 1
            Dim Service As ServiceProcess.ServiceController = GetWindowService("BelsaNo")
            ' Start is called only from the Stopped state, and a service that is already running
            ' is left alone.
            If Service.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                Service.Start()
            End If
        End If

        btnNext.Visible = False
        btnBack.Visible = False
        ' Cancel becomes the only button left and closes the form.
        btnCancel.Text = "완료"
        btnCancel.Enabled = True
        ProgressLabel.Text = String.Format("{0}을(를) 완료하였습니다", Setup.State)
    End Sub

    Private Sub Uninstall(ByRef prgBar As ProgressBar, ByRef ProgressLabel As Label, ByRef Setup As SetupState)
        Dim lst() As String = {"BelsaNo.exe", "MyVPNras.dll", "Interop_IWshRuntimeLibrary.dll", "MyVPNservice.exe"}

        ' The three extra steps are the shortcut, the service and the folder, so Maximum is 4+3 =
        ' 7. Both removals run whatever the setup options were.
        prgBar.Maximum = lst.Length + 3
        prgBar.Value = 0

        prgBar.Value += 1
        ProgressLabel.Text = String.Format("{0}...{1}", Setup.State, "바탕화면 바로가기 아이콘 삭제")
        ProgressLabel.Refresh()
        DeleteShortCut()
        System.Threading.Thread.Sleep(200)

        ProgressLabel.Text = String.Format("{0}...{1}", Setup.State, String.Format("Windows 서비스에 {0} 해제", "BelsaNo"))
        ProgressLabel.Refresh()
        prgBar.Value += 1
        ' InstallPath comes from the folder page, not from BasePath, so a changed path there
        ' unregisters and deletes elsewhere.
        SetMyVPNservice(False, Path.Combine(Setup.InstallPath, "MyVPNservice.exe"))
        System.Threading.Thread.Sleep(200)

        Dim FilePath As String
        For Each item As String In lst
            prgBar.Value += 1
            ProgressLabel.Text = String.Format("{0}...{1}", Setup.State, item)
            ProgressLabel.Refresh()

            FilePath = item.Replace("_", ".")
            Select Case FilePath
                Case "Interop.IWshRuntimeLibrary.dll"
                    FilePath = Path.Combine(Setup.InstallPath, FilePath)
                Case "BelsaNo.exe"
                    FilePath = Path.Combine(Setup.InstallPath, FilePath)
                Case "MyVPNservice.exe"
                    FilePath = Path.Combine(Setup.InstallPath, FilePath)
                Case Else
                    FilePath = Path.Combine(Setup.InstallPath, FilePath)

            End Select
            ' Kill does not wait for the process to exit, which is why the one-second pause comes
            ' before the delete.
            KillProcesses(FilePath)
            System.Threading.Thread.Sleep(1000)
            ' The result is ignored, and a file that stays behind is caught by the recursive
            ' delete below.
            DeleteFile(FilePath)

        Next

        prgBar.Value += 1
        ProgressLabel.Text = String.Format("{0}...{1}", Setup.State, "폴더 삭제")
        ProgressLabel.Refresh()


        ' The recursive delete also removes files not in the list. It throws if a file stays
        ' locked or the folder does not exist, and the label then shows the failure.
        Try
            Directory.Delete(Setup.InstallPath, True)
            ProgressLabel.Text = String.Format("{0}을(를) 완료하였습니다", Setup.State)
        Catch ex As Exception
            ProgressLabel.Text = String.Format("{0}을(를) 완료하지 못했습니다: {1}", Setup.State, ex.Message)
        End Try
        btnNext.Visible = False
        btnBack.Visible = False
        btnCancel.Text = "완료"
        btnCancel.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns True only after an actual delete. A missing file falls through to the default of
    ''' False, as does a failed delete.
    ''' </summary>
    Private Function DeleteFile(ByVal FileName As String) As Boolean
        Try
            If File.Exists(FileName) Then
                File.Delete(FileName)
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Ends every process whose name matches the file's base name, e.g. "BelsaNo" for ...\BelsaNo.exe,
    ''' wherever it runs from. Always returns True.
    ''' </summary>
    Private Function KillProcesses(ByVal FilePath As String) As Boolean
        Dim Name As String = Path.GetFileNameWithoutExtension(FilePath)

        Dim ProcessList() As Process = Process.GetProcessesByName(Name)
        For Each item As Process In ProcessList
            ' An exception from Kill is not caught here and passes up into Copy or Uninstall.
            item.Kill()
        Next

        Return True
    End Function

End Class
