<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.NButtonBrowse = New Nevron.UI.WinForm.Controls.NButton
        Me.NTextFolder = New Nevron.UI.WinForm.Controls.NTextBox
        Me.LabelFolder = New System.Windows.Forms.Label
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.NButtonRename = New Nevron.UI.WinForm.Controls.NButton
        Me.NTextName = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.NTextLog = New Nevron.UI.WinForm.Controls.NTextBox
        Me.SuspendLayout()
        '
        'NButtonBrowse
        '
        Me.NButtonBrowse.Location = New System.Drawing.Point(387, 24)
        Me.NButtonBrowse.Name = "NButtonBrowse"
        Me.NButtonBrowse.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Black
        Me.NButtonBrowse.Size = New System.Drawing.Size(75, 23)
        Me.NButtonBrowse.TabIndex = 0
        Me.NButtonBrowse.Text = "Browse..."
        Me.NButtonBrowse.UseVisualStyleBackColor = False
        '
        'NTextFolder
        '
        Me.NTextFolder.Location = New System.Drawing.Point(12, 26)
        Me.NTextFolder.Name = "NTextFolder"
        Me.NTextFolder.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Black
        Me.NTextFolder.Size = New System.Drawing.Size(370, 19)
        Me.NTextFolder.TabIndex = 1
        '
        'LabelFolder
        '
        Me.LabelFolder.AutoSize = True
        Me.LabelFolder.Location = New System.Drawing.Point(12, 11)
        Me.LabelFolder.Name = "LabelFolder"
        Me.LabelFolder.Size = New System.Drawing.Size(65, 12)
        Me.LabelFolder.TabIndex = 2
        Me.LabelFolder.Text = "选择文件夹"
        '
        'NButtonRename
        '
        Me.NButtonRename.Location = New System.Drawing.Point(387, 61)
        Me.NButtonRename.Name = "NButtonRename"
        Me.NButtonRename.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Black
        Me.NButtonRename.Size = New System.Drawing.Size(75, 23)
        Me.NButtonRename.TabIndex = 3
        Me.NButtonRename.Text = "Rename"
        Me.NButtonRename.UseVisualStyleBackColor = False
        '
        'NTextName
        '
        Me.NTextName.Location = New System.Drawing.Point(12, 63)
        Me.NTextName.Name = "NTextName"
        Me.NTextName.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Black
        Me.NTextName.Size = New System.Drawing.Size(369, 19)
        Me.NTextName.TabIndex = 5
        Me.NTextName.Text = "|Title|"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(275, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "文件名格式  如|Artist|.|Album|.|Title|.|Year|"
        '
        'NTextLog
        '
        Me.NTextLog.Location = New System.Drawing.Point(12, 88)
        Me.NTextLog.Multiline = True
        Me.NTextLog.Name = "NTextLog"
        Me.NTextLog.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Black
        Me.NTextLog.ReadOnly = True
        Me.NTextLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.NTextLog.Size = New System.Drawing.Size(450, 227)
        Me.NTextLog.TabIndex = 7
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 317)
        Me.Controls.Add(Me.NTextLog)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NTextName)
        Me.Controls.Add(Me.NButtonRename)
        Me.Controls.Add(Me.LabelFolder)
        Me.Controls.Add(Me.NTextFolder)
        Me.Controls.Add(Me.NButtonBrowse)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(500, 365)
        Me.MinimumSize = New System.Drawing.Size(500, 365)
        Me.Name = "MainForm"
        Me.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Black
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ID3Renamer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NButtonBrowse As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NTextFolder As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents LabelFolder As System.Windows.Forms.Label
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents NButtonRename As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NTextName As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NTextLog As Nevron.UI.WinForm.Controls.NTextBox

End Class
