''' <summary>
''' Embeds a borderless child form that fills its host and shows the install folder, taking its
''' starting path and lock state from the shared SetState of the wizard passed in. The constructor
''' reads SetState.State: for the uninstall, reinstall and update cases it disables the whole form
''' and appends a notice to the label, while in any other state the path stays changeable. The
''' base-folder checkbox toggles the browse button and, once Wizard is set, resets the path to
''' SetState.BasePath. Load replaces the label text only while the form is still enabled.
''' </summary>
Public Class MyVPNfolder
    '설치 폴더를 선택하는 폼 클래스
    Private Wizard As WelbeBex
    Sub New(ByRef obj As WelbeBex)

        InitializeComponent()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.TopLevel = False
        Me.Dock = DockStyle.Fill
        Me.Visible = True
        Wizard = obj
        ' The text box stays disabled, so the path changes only through the folder dialog or the
        ' checkbox.
        txtPath.Enabled = False

        Select Case Wizard.SetState.State
            Case "Uninstall"      '제거
                Me.Enabled = False
                FolderLabel.Text &= " (제거(Uninstall) 진행시 아래 내용을 설정할 수 없습니다)"
                txtPath.Text = Wizard.SetState.BasePath

            Case "Reinstall"      '재설치
                Me.Enabled = False
                FolderLabel.Text &= " (재설치(Reinstall) 진행시 아래 내용을 설정할 수 없습니다)"
                txtPath.Text = Wizard.SetState.BasePath

            Case "Update"
                Me.Enabled = False
                Dim CurDir As String = Environment.CurrentDirectory
                ' Checking the box here raises CheckedChanged, which writes BasePath into txtPath,
                ' but the assignment below then overwrites it with CurDir.
                If Wizard.SetState.BasePath = CurDir Then
                    chkBaseFolder.Checked = True
                Else
                    chkBaseFolder.Checked = False
                End If
                FolderLabel.Text &= " (업데이트 진행시 아래 내용을 설정할 수 없습니다)"
                txtPath.Text = CurDir
            Case Else
                txtPath.Text = Wizard.SetState.BasePath
        End Select


    End Sub
    Private Sub btnGetFolder_Click(sender As System.Object, e As System.EventArgs) Handles btnGetFolder.Click
        Dim fb As New FolderBrowserDialog
        ' Cancelling the dialog leaves the current path as it was.
        If fb.ShowDialog(Me) = DialogResult.OK Then
            txtPath.Text = fb.SelectedPath
        End If
    End Sub

    Private Sub chkBaseFolder_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkBaseFolder.CheckedChanged
        If chkBaseFolder.Checked Then
            btnGetFolder.Enabled = False
            ' Wizard is still Nothing here when the designer sets chkBaseFolder.Checked inside
            ' InitializeComponent, which raises this event before the constructor assigns Wizard.
            If Not Wizard Is Nothing Then
                txtPath.Text = Wizard.SetState.BasePath
            End If
        Else
            btnGetFolder.Enabled = True
        End If
    End Sub

    Private Sub MyVPNfolder_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' A locked step keeps the notice that New appended.
        If Me.Enabled Then FolderLabel.Text = String.Format("{0} 설치 폴더를 선택해주세요", "BelsaNo")
    End Sub
End Class
