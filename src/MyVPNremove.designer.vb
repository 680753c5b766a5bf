<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyVPNremove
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
        Me.btnReinstall = New System.Windows.Forms.RadioButton()
        Me.btnRemove = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'FolderLabel
        '
        Me.FolderLabel.AutoSize = True
        Me.FolderLabel.Location = New System.Drawing.Point(11, 89)
        Me.FolderLabel.Name = "FolderLabel"
        Me.FolderLabel.Size = New System.Drawing.Size(248, 12)
        Me.FolderLabel.TabIndex = 4
        Me.FolderLabel.Text = "BelsaNo 재설치 또는 제거를 선택해 주십시오"
        '
        'btnReinstall
        '
        Me.btnReinstall.AutoSize = True
        Me.btnReinstall.Location = New System.Drawing.Point(249, 144)
        Me.btnReinstall.Name = "btnReinstall"
        Me.btnReinstall.Size = New System.Drawing.Size(117, 16)
        Me.btnReinstall.TabIndex = 5
        Me.btnReinstall.Text = "재설치(Reinstall)"
        Me.btnReinstall.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.AutoSize = True
        Me.btnRemove.Location = New System.Drawing.Point(249, 182)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(105, 16)
        Me.btnRemove.TabIndex = 6
        Me.btnRemove.Text = "제거(Uninstall)"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'MyVPNremove
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(583, 300)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnReinstall)
        Me.Controls.Add(Me.FolderLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MyVPNremove"
        Me.Text = "MyVPNagree"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderLabel As System.Windows.Forms.Label
    Friend WithEvents btnReinstall As System.Windows.Forms.RadioButton
    Friend WithEvents btnRemove As System.Windows.Forms.RadioButton
End Class
