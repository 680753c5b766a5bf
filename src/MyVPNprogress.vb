''' <summary>
''' Sets up a borderless child form that fills its host container when constructed.
''' </summary>
Public Class MyVPNprogress

    Dim BaseFolder As String

    Sub New(Optional isUpdate As Boolean = False)
        InitializeComponent()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.TopLevel = False
        Me.Dock = DockStyle.Fill
        Me.Visible = True
    End Sub

End Class
