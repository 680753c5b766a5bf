<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyVPNagree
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
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkAgree = New System.Windows.Forms.CheckBox()
        Me.txtAgree = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'chkAgree
        '
        Me.chkAgree.AutoSize = True
        Me.chkAgree.Location = New System.Drawing.Point(13, 272)
        Me.chkAgree.Name = "chkAgree"
        Me.chkAgree.Size = New System.Drawing.Size(48, 16)
        Me.chkAgree.TabIndex = 2
        Me.chkAgree.Text = "동의"
        Me.chkAgree.UseVisualStyleBackColor = True
        '
        'txtAgree
        '
        Me.txtAgree.Location = New System.Drawing.Point(13, 13)
        Me.txtAgree.Name = "txtAgree"
        Me.txtAgree.Size = New System.Drawing.Size(575, 243)
        Me.txtAgree.TabIndex = 3
        Me.txtAgree.Text = ""
        '
        'MyVPNagree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(583, 300)
        Me.Controls.Add(Me.txtAgree)
        Me.Controls.Add(Me.chkAgree)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MyVPNagree"
        Me.Text = "MyVPNagree"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkAgree As System.Windows.Forms.CheckBox
    Friend WithEvents txtAgree As System.Windows.Forms.RichTextBox
End Class
