<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRecyLrc
    Inherits Nevron.UI.WinForm.Controls.NForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListRecyID = New Nevron.UI.WinForm.Controls.NListBox
        Me.ListRecyContent = New Nevron.UI.WinForm.Controls.NListBox
        Me.SuspendLayout()
        '
        'ListRecyID
        '
        Me.ListRecyID.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListRecyID.Location = New System.Drawing.Point(0, 0)
        Me.ListRecyID.Name = "ListRecyID"
        Me.ListRecyID.Size = New System.Drawing.Size(110, 484)
        Me.ListRecyID.TabIndex = 0
        '
        'ListRecyContent
        '
        Me.ListRecyContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListRecyContent.Location = New System.Drawing.Point(110, 0)
        Me.ListRecyContent.Name = "ListRecyContent"
        Me.ListRecyContent.Size = New System.Drawing.Size(324, 484)
        Me.ListRecyContent.TabIndex = 1
        '
        'FormRecyLrc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 484)
        Me.Controls.Add(Me.ListRecyContent)
        Me.Controls.Add(Me.ListRecyID)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRecyLrc"
        Me.Text = "歌词回收站"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListRecyID As Nevron.UI.WinForm.Controls.NListBox
    Friend WithEvents ListRecyContent As Nevron.UI.WinForm.Controls.NListBox
End Class
