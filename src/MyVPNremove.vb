''' <summary>
''' Lets the user choose between reinstall and uninstall inside the wizard. Each button's
''' CheckedChanged handler writes isRemove and State into the shared SetState and then calls
''' ResetTitle on the wizard. Load replaces the label text.
''' </summary>
Public Class MyVPNremove

    Private Wizard As WelbeBex
    ''' <summary>
    ''' obj must not be Nothing, because both handlers use Wizard without a check.
    ''' </summary>
    Sub New(ByRef obj As WelbeBex)
        InitializeComponent()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.TopLevel = False
        Me.Dock = DockStyle.Fill
        Me.Visible = True
        Wizard = obj
    End Sub

    ''' <summary>
    ''' Runs on every change of Checked, including when the button becomes unchecked, and stores the
    ''' same State string that MyVPNfolder's constructor matches.
    ''' </summary>
    Private Sub btnReinstall_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnReinstall.CheckedChanged
        Wizard.SetState.isRemove = False
        Wizard.SetState.State = "Reinstall"
        Wizard.ResetTitle()
    End Sub

    Private Sub btnRemove_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnRemove.CheckedChanged
        Wizard.SetState.isRemove = True
        Wizard.SetState.State = "Uninstall"
        Wizard.ResetTitle()
    End Sub

    Private Sub MyVPNremove_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        FolderLabel.Text = String.Format("{0} 재설치 또는 제거를 선택해 주십시오", "BelsaNo")

    End Sub
End Class
