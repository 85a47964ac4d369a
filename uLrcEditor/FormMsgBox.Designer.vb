<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMsgBox
    Inherits Nevron.UI.WinForm.Controls.NForm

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
        Me.NTextOrginLrc = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.NButtonOK = New Nevron.UI.WinForm.Controls.NButton
        Me.NButtonCancel = New Nevron.UI.WinForm.Controls.NButton
        Me.SuspendLayout()
        '
        'NTextOrginLrc
        '
        Me.NTextOrginLrc.Location = New System.Drawing.Point(12, 27)
        Me.NTextOrginLrc.Name = "NTextOrginLrc"
        Me.NTextOrginLrc.Size = New System.Drawing.Size(475, 19)
        Me.NTextOrginLrc.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "在想要分开的地方加入""/""符即可"
        '
        'NButtonOK
        '
        Me.NButtonOK.Location = New System.Drawing.Point(331, 52)
        Me.NButtonOK.Name = "NButtonOK"
        Me.NButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.NButtonOK.TabIndex = 2
        Me.NButtonOK.Text = "OK"
        Me.NButtonOK.UseVisualStyleBackColor = False
        '
        'NButtonCancel
        '
        Me.NButtonCancel.Location = New System.Drawing.Point(412, 52)
        Me.NButtonCancel.Name = "NButtonCancel"
        Me.NButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.NButtonCancel.TabIndex = 3
        Me.NButtonCancel.Text = "Cancel"
        Me.NButtonCancel.UseVisualStyleBackColor = False
        '
        'FormMsgBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 82)
        Me.Controls.Add(Me.NButtonCancel)
        Me.Controls.Add(Me.NButtonOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NTextOrginLrc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(520, 130)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 130)
        Me.Name = "FormMsgBox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "分解歌词操作"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NTextOrginLrc As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NButtonOK As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NButtonCancel As Nevron.UI.WinForm.Controls.NButton
End Class
