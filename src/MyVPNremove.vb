Public Class MyVPNremove

    Private PF As WelbeBex
    ''' <summary>
    ''' obj must not be Nothing, because both handlers use PF without a check.
    ''' </summary>
    Sub New(ByRef obj As WelbeBex)
        InitializeComponent()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.TopLevel = False
        Me.Dock = DockStyle.Fill
        Me.Visible = True
        PF = obj
    End Sub

    ''' <summary>
    ''' Runs on uncheck as well as check, since Checked is never tested; switching options raises
    ''' both handlers.
    ''' </summary>
    Private Sub btnReinstall_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnReinstall.CheckedChanged
        PF.SetState.isRemove = False
        PF.SetState.State = "Reinstall"
        PF.ResetTitle()
    End Sub

    Private Sub btnRemove_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnRemove.CheckedChanged
        PF.SetState.isRemove = True
        PF.SetState.State = "Uninstall"
        PF.ResetTitle()
    End Sub

    Private Sub MyVPNremove_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        FolderLabel.Text = String.Format("{0} 재설치 또는 제거를 선택해 주십시오", "BelsaNo")

    End Sub
End Class
