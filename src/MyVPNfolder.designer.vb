<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyVPNfolder
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '디자이너를 사용하여 수정할 수 있습니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FolderLabel = New System.Windows.Forms.Label()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.btnGetFolder = New System.Windows.Forms.Button()
        Me.chkBaseFolder = New System.Windows.Forms.CheckBox()
        Me.chkRegister = New System.Windows.Forms.CheckBox()
        Me.chkMakeIcon = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'FolderLabel
        '
        Me.FolderLabel.AutoSize = True
        Me.FolderLabel.Location = New System.Drawing.Point(11, 89)
        Me.FolderLabel.Name = "FolderLabel"
        Me.FolderLabel.Size = New System.Drawing.Size(192, 12)
        Me.FolderLabel.TabIndex = 3
        Me.FolderLabel.Text = "BelsaNo 설치 폴더를 선택해주세요"
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(13, 124)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(528, 21)
        Me.txtPath.TabIndex = 5
        '
        'btnGetFolder
        '
        Me.btnGetFolder.Enabled = False
        Me.btnGetFolder.Location = New System.Drawing.Point(547, 123)
        Me.btnGetFolder.Name = "btnGetFolder"
        Me.btnGetFolder.Size = New System.Drawing.Size(33, 23)
        Me.btnGetFolder.TabIndex = 6
        Me.btnGetFolder.Text = "..."
        Me.btnGetFolder.UseVisualStyleBackColor = True
        '
        'chkBaseFolder
        '
        Me.chkBaseFolder.AutoSize = True
        Me.chkBaseFolder.Checked = True
        Me.chkBaseFolder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBaseFolder.Location = New System.Drawing.Point(13, 152)
        Me.chkBaseFolder.Name = "chkBaseFolder"
        Me.chkBaseFolder.Size = New System.Drawing.Size(76, 16)
        Me.chkBaseFolder.TabIndex = 7
        Me.chkBaseFolder.Text = "기본 폴더"
        Me.chkBaseFolder.UseVisualStyleBackColor = True
        '
        'chkRegister
        '
        Me.chkRegister.AutoSize = True
        Me.chkRegister.Location = New System.Drawing.Point(13, 250)
        Me.chkRegister.Name = "chkRegister"
        Me.chkRegister.Size = New System.Drawing.Size(217, 16)
        Me.chkRegister.TabIndex = 4
        Me.chkRegister.Text = "자동 접속(Windows 서비스에 등록)"
        Me.chkRegister.UseVisualStyleBackColor = True
        '
        'chkMakeIcon
        '
        Me.chkMakeIcon.AutoSize = True
        Me.chkMakeIcon.Checked = True
        Me.chkMakeIcon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMakeIcon.Location = New System.Drawing.Point(13, 272)
        Me.chkMakeIcon.Name = "chkMakeIcon"
        Me.chkMakeIcon.Size = New System.Drawing.Size(204, 16)
        Me.chkMakeIcon.TabIndex = 2
        Me.chkMakeIcon.Text = "바탕화면 바로가기 아이콘 만들기"
        Me.chkMakeIcon.UseVisualStyleBackColor = True
        '
        'MyVPNfolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(583, 300)
        Me.Controls.Add(Me.chkBaseFolder)
        Me.Controls.Add(Me.btnGetFolder)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.chkRegister)
        Me.Controls.Add(Me.FolderLabel)
        Me.Controls.Add(Me.chkMakeIcon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MyVPNfolder"
        Me.Text = "MyVPNfolder"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderLabel As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnGetFolder As System.Windows.Forms.Button
    Friend WithEvents chkBaseFolder As System.Windows.Forms.CheckBox
    Friend WithEvents chkRegister As System.Windows.Forms.CheckBox
    Friend WithEvents chkMakeIcon As System.Windows.Forms.CheckBox
End Class
