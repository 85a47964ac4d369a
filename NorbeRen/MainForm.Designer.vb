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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextShowTip = New System.Windows.Forms.TextBox
        Me.ButtonNext = New System.Windows.Forms.Button
        Me.ButtonCLose = New System.Windows.Forms.Button
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.CheckNeverShow = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "你知道吗？"
        '
        'TextShowTip
        '
        Me.TextShowTip.BackColor = System.Drawing.SystemColors.Control
        Me.TextShowTip.Location = New System.Drawing.Point(12, 24)
        Me.TextShowTip.Multiline = True
        Me.TextShowTip.Name = "TextShowTip"
        Me.TextShowTip.ReadOnly = True
        Me.TextShowTip.Size = New System.Drawing.Size(328, 190)
        Me.TextShowTip.TabIndex = 1
        '
        'ButtonNext
        '
        Me.ButtonNext.Location = New System.Drawing.Point(184, 220)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(75, 23)
        Me.ButtonNext.TabIndex = 3
        Me.ButtonNext.Text = "下一个"
        Me.ButtonNext.UseVisualStyleBackColor = True
        '
        'ButtonCLose
        '
        Me.ButtonCLose.Location = New System.Drawing.Point(265, 220)
        Me.ButtonCLose.Name = "ButtonCLose"
        Me.ButtonCLose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCLose.TabIndex = 4
        Me.ButtonCLose.Text = "关闭"
        Me.ButtonCLose.UseVisualStyleBackColor = True
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(103, 220)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrevious.TabIndex = 5
        Me.ButtonPrevious.Text = "上一个"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        '
        'CheckNeverShow
        '
        Me.CheckNeverShow.AutoSize = True
        Me.CheckNeverShow.Checked = Global.NorbeRen.My.MySettings.Default.NoShow
        Me.CheckNeverShow.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.NorbeRen.My.MySettings.Default, "NoShow", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckNeverShow.Location = New System.Drawing.Point(12, 227)
        Me.CheckNeverShow.Name = "CheckNeverShow"
        Me.CheckNeverShow.Size = New System.Drawing.Size(72, 16)
        Me.CheckNeverShow.TabIndex = 2
        Me.CheckNeverShow.Text = "不再显示"
        Me.CheckNeverShow.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 246)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonCLose)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.CheckNeverShow)
        Me.Controls.Add(Me.TextShowTip)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VelleVik DailyTip"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextShowTip As System.Windows.Forms.TextBox
    Friend WithEvents CheckNeverShow As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonCLose As System.Windows.Forms.Button
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
End Class
