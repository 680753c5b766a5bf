''' <summary>
''' Borderless child form that fills its container and shows the version BelsaNo will be updated to.
''' </summary>
Public Class MyVPNupdate

    Sub New(ByVal Version As String)
        InitializeComponent()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' WinForms only lets a form be added to another control's Controls when it is not
        ' top-level.
        Me.TopLevel = False
        Me.Dock = DockStyle.Fill
        Me.Visible = True
        UpdateLabel.Text = String.Format("{0}를 {1} 버젼으로 업데이트합니다", "BelsaNo", Version)
    End Sub

End Class
