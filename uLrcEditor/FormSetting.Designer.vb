<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetting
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PropertySettings = New System.Windows.Forms.PropertyGrid
        Me.NButtonOK = New Nevron.UI.WinForm.Controls.NButton
        Me.NButtonCancel = New Nevron.UI.WinForm.Controls.NButton
        Me.SuspendLayout()
        '
        'PropertySettings
        '
        Me.PropertySettings.Location = New System.Drawing.Point(12, 12)
        Me.PropertySettings.Name = "PropertySettings"
        Me.PropertySettings.Size = New System.Drawing.Size(400, 380)
        Me.PropertySettings.TabIndex = 0
        '
        'NButtonOK
        '
        Me.NButtonOK.Location = New System.Drawing.Point(256, 400)
        Me.NButtonOK.Name = "NButtonOK"
        Me.NButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.NButtonOK.TabIndex = 1
        Me.NButtonOK.Text = "确定"
        '
        'NButtonCancel
        '
        Me.NButtonCancel.Location = New System.Drawing.Point(337, 400)
        Me.NButtonCancel.Name = "NButtonCancel"
        Me.NButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.NButtonCancel.TabIndex = 2
        Me.NButtonCancel.Text = "取消"
        '
        'FormSetting
        '
        Me.AcceptButton = Me.NButtonOK
        Me.CancelButton = Me.NButtonCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 435)
        Me.Controls.Add(Me.NButtonCancel)
        Me.Controls.Add(Me.NButtonOK)
        Me.Controls.Add(Me.PropertySettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "选项"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PropertySettings As System.Windows.Forms.PropertyGrid
    Friend WithEvents NButtonOK As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NButtonCancel As Nevron.UI.WinForm.Controls.NButton
End Class
