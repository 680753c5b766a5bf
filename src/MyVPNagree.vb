''' <summary>
''' Shows a license agreement as a borderless page docked inside another form, and lets the
''' agreement checkbox drive that form's Next button. The constructor sets up the embedding and
''' builds the text once; after that, only the checkbox handler runs.
''' </summary>
Public Class MyVPNagree
    Sub New()

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        Const serviceName As String = "BelsaNo"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' A form must stop being top-level before it can be added to another container's Controls
        ' collection.
        Me.TopLevel = False
        Me.Dock = DockStyle.Fill
        Me.Visible = True
        txtAgree.Text = String.Format("본 소프트웨어는 '{0}'으로 지칭하며, 저작권은 모두 '{0}'에게 있습니다.{1}", serviceName, vbCrLf)
        txtAgree.Text &= String.Format("본 소프트웨어의 사용은{1}'{0}'과 귀하(귀사)와의 계약으로 계약기간 동안만 소프트웨어 사용권을 부여합니다.{1}", serviceName, vbCrLf)
        txtAgree.Text &= "본 소프트웨어를 사용하는 것으로 귀하는 아래의 조건들에 동의하게 됩니다." & vbCrLf & vbCrLf
        txtAgree.Text &= "- 본 소프트웨어의 설치로 인해 발생할 수 있는 어떠한 피해에 대해 책임지지 않습니다" & vbCrLf
        txtAgree.Text &= "- 본 소프트웨어의 기술적 지원은 이메일을 통해서만 받을 수 있습니다" & vbCrLf
        ' Only BelsaNo adds the update line; other brands just get a blank line.
        Select Case serviceName
            Case "BelsaNo"
                txtAgree.Text &= "- 본 소프트웨어의 업데이트는 http://www.update.example 에서 지원 받을 수 있습니다" & vbCrLf & vbCrLf
            Case Else
                txtAgree.Text &= vbCrLf
        End Select
        txtAgree.Text &= "이 이외에는 관계 법령에서 정하는 바에 따릅니다"
    End Sub

    Private Sub chkAgree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAgree.CheckedChanged
        ' Requires a parent form that directly holds a Button named btnNext; otherwise the lookup
        ' yields Nothing and setting Enabled throws.
        Dim btnNext As Button = CType(Me.ParentForm.Controls("btnNext"), Button)
        btnNext.Enabled = chkAgree.Checked
    End Sub
End Class
