<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonWeihu = New System.Windows.Forms.Button
        Me.ButtonLoseRecord = New System.Windows.Forms.Button
        Me.ButtonCheck = New System.Windows.Forms.Button
        Me.ButtonLink = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButtonWeihu
        '
        Me.ButtonWeihu.Location = New System.Drawing.Point(12, 12)
        Me.ButtonWeihu.Name = "ButtonWeihu"
        Me.ButtonWeihu.Size = New System.Drawing.Size(75, 23)
        Me.ButtonWeihu.TabIndex = 0
        Me.ButtonWeihu.Text = "维  护"
        Me.ButtonWeihu.UseVisualStyleBackColor = True
        '
        'ButtonLoseRecord
        '
        Me.ButtonLoseRecord.Location = New System.Drawing.Point(93, 12)
        Me.ButtonLoseRecord.Name = "ButtonLoseRecord"
        Me.ButtonLoseRecord.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLoseRecord.TabIndex = 1
        Me.ButtonLoseRecord.Text = "掉线记录"
        Me.ButtonLoseRecord.UseVisualStyleBackColor = True
        '
        'ButtonCheck
        '
        Me.ButtonCheck.Location = New System.Drawing.Point(174, 12)
        Me.ButtonCheck.Name = "ButtonCheck"
        Me.ButtonCheck.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCheck.TabIndex = 2
        Me.ButtonCheck.Text = "检  测"
        Me.ButtonCheck.UseVisualStyleBackColor = True
        '
        'ButtonLink
        '
        Me.ButtonLink.Location = New System.Drawing.Point(255, 12)
        Me.ButtonLink.Name = "ButtonLink"
        Me.ButtonLink.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLink.TabIndex = 3
        Me.ButtonLink.Text = "快捷方式"
        Me.ButtonLink.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 47)
        Me.Controls.Add(Me.ButtonLink)
        Me.Controls.Add(Me.ButtonCheck)
        Me.Controls.Add(Me.ButtonLoseRecord)
        Me.Controls.Add(Me.ButtonWeihu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "网络点管理"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonWeihu As System.Windows.Forms.Button
    Friend WithEvents ButtonLoseRecord As System.Windows.Forms.Button
    Friend WithEvents ButtonCheck As System.Windows.Forms.Button
    Friend WithEvents ButtonLink As System.Windows.Forms.Button
End Class
