<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSearch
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
        Me.NComboStart = New Nevron.UI.WinForm.Controls.NComboBox
        Me.NComboEnd = New Nevron.UI.WinForm.Controls.NComboBox
        Me.NTextSearch = New Nevron.UI.WinForm.Controls.NTextBox
        Me.NTextInstead = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.NButtonInstead = New Nevron.UI.WinForm.Controls.NButton
        Me.NButtonSearch = New Nevron.UI.WinForm.Controls.NButton
        Me.NCheckMatch = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.LabelMatch = New System.Windows.Forms.Label
        Me.NComboCopyStart = New Nevron.UI.WinForm.Controls.NComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.NCheckignore = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.NButtonCopy = New Nevron.UI.WinForm.Controls.NButton
        Me.SuspendLayout()
        '
        'NComboStart
        '
        Me.NComboStart.Location = New System.Drawing.Point(12, 31)
        Me.NComboStart.Name = "NComboStart"
        Me.NComboStart.Size = New System.Drawing.Size(140, 19)
        Me.NComboStart.TabIndex = 0
        '
        'NComboEnd
        '
        Me.NComboEnd.Location = New System.Drawing.Point(12, 86)
        Me.NComboEnd.Name = "NComboEnd"
        Me.NComboEnd.Size = New System.Drawing.Size(140, 19)
        Me.NComboEnd.TabIndex = 1
        '
        'NTextSearch
        '
        Me.NTextSearch.Location = New System.Drawing.Point(180, 31)
        Me.NTextSearch.Name = "NTextSearch"
        Me.NTextSearch.Size = New System.Drawing.Size(220, 19)
        Me.NTextSearch.TabIndex = 2
        '
        'NTextInstead
        '
        Me.NTextInstead.Location = New System.Drawing.Point(180, 86)
        Me.NTextInstead.Name = "NTextInstead"
        Me.NTextInstead.Size = New System.Drawing.Size(220, 19)
        Me.NTextInstead.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "起始于"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "结束于"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(188, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "查找内容"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(188, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "替换为"
        '
        'NButtonInstead
        '
        Me.NButtonInstead.Location = New System.Drawing.Point(325, 150)
        Me.NButtonInstead.Name = "NButtonInstead"
        Me.NButtonInstead.Size = New System.Drawing.Size(75, 23)
        Me.NButtonInstead.TabIndex = 8
        Me.NButtonInstead.Text = "替换"
        Me.NButtonInstead.UseVisualStyleBackColor = False
        '
        'NButtonSearch
        '
        Me.NButtonSearch.Location = New System.Drawing.Point(326, 118)
        Me.NButtonSearch.Name = "NButtonSearch"
        Me.NButtonSearch.Size = New System.Drawing.Size(75, 23)
        Me.NButtonSearch.TabIndex = 9
        Me.NButtonSearch.Text = "查找"
        Me.NButtonSearch.UseVisualStyleBackColor = False
        '
        'NCheckMatch
        '
        Me.NCheckMatch.AutoSize = True
        Me.NCheckMatch.ButtonProperties.BorderOffset = 2
        Me.NCheckMatch.Checked = My.MySettings.Default.SearchMatch
        Me.NCheckMatch.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "SearchMatch", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NCheckMatch.Location = New System.Drawing.Point(14, 117)
        Me.NCheckMatch.Name = "NCheckMatch"
        Me.NCheckMatch.Size = New System.Drawing.Size(15, 14)
        Me.NCheckMatch.TabIndex = 10
        '
        'LabelMatch
        '
        Me.LabelMatch.AutoSize = True
        Me.LabelMatch.Location = New System.Drawing.Point(30, 118)
        Me.LabelMatch.Name = "LabelMatch"
        Me.LabelMatch.Size = New System.Drawing.Size(53, 12)
        Me.LabelMatch.TabIndex = 11
        Me.LabelMatch.Text = "精确匹配"
        '
        'NComboCopyStart
        '
        Me.NComboCopyStart.Location = New System.Drawing.Point(12, 165)
        Me.NComboCopyStart.Name = "NComboCopyStart"
        Me.NComboCopyStart.Size = New System.Drawing.Size(140, 22)
        Me.NComboCopyStart.TabIndex = 12
        Me.NComboCopyStart.Text = "NComboBox1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "复制起始位置"
        '
        'NCheckignore
        '
        Me.NCheckignore.AutoSize = True
        Me.NCheckignore.ButtonProperties.BorderOffset = 2
        Me.NCheckignore.Checked = My.MySettings.Default.ignore
        Me.NCheckignore.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NCheckignore.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ignore", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NCheckignore.Location = New System.Drawing.Point(14, 193)
        Me.NCheckignore.Name = "NCheckignore"
        Me.NCheckignore.Size = New System.Drawing.Size(15, 14)
        Me.NCheckignore.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 195)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "跳过非空项"
        '
        'NButtonCopy
        '
        Me.NButtonCopy.Location = New System.Drawing.Point(325, 184)
        Me.NButtonCopy.Name = "NButtonCopy"
        Me.NButtonCopy.Size = New System.Drawing.Size(75, 23)
        Me.NButtonCopy.TabIndex = 16
        Me.NButtonCopy.Text = "复制"
        Me.NButtonCopy.UseVisualStyleBackColor = False
        '
        'FormSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 224)
        Me.Controls.Add(Me.NButtonCopy)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.NCheckignore)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NComboCopyStart)
        Me.Controls.Add(Me.LabelMatch)
        Me.Controls.Add(Me.NCheckMatch)
        Me.Controls.Add(Me.NButtonSearch)
        Me.Controls.Add(Me.NButtonInstead)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NTextInstead)
        Me.Controls.Add(Me.NTextSearch)
        Me.Controls.Add(Me.NComboEnd)
        Me.Controls.Add(Me.NComboStart)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(440, 200)
        Me.Name = "FormSearch"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "查找与替换"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NComboStart As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents NComboEnd As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents NTextSearch As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents NTextInstead As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NButtonInstead As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NButtonSearch As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NCheckMatch As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents LabelMatch As System.Windows.Forms.Label
    Friend WithEvents NComboCopyStart As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NCheckignore As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NButtonCopy As Nevron.UI.WinForm.Controls.NButton
End Class
