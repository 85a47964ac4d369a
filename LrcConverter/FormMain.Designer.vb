<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits Nevron.UI.WinForm.Controls.NForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ButtonMonFile = New System.Windows.Forms.Button
        Me.TextTargetPath = New System.Windows.Forms.TextBox
        Me.TextFileVolume = New System.Windows.Forms.MaskedTextBox
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckTip = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonMonText = New System.Windows.Forms.Button
        Me.TextConvertFolder = New System.Windows.Forms.TextBox
        Me.ButtonConvertText = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonConvertFolder = New Nevron.UI.WinForm.Controls.NButton
        Me.ButtonFolder = New Nevron.UI.WinForm.Controls.NButton
        Me.SuspendLayout()
        '
        'ButtonMonFile
        '
        Me.ButtonMonFile.Location = New System.Drawing.Point(212, 206)
        Me.ButtonMonFile.Name = "ButtonMonFile"
        Me.ButtonMonFile.Size = New System.Drawing.Size(75, 25)
        Me.ButtonMonFile.TabIndex = 0
        Me.ButtonMonFile.Text = "转换文件"
        Me.ButtonMonFile.UseVisualStyleBackColor = True
        '
        'TextTargetPath
        '
        Me.TextTargetPath.AllowDrop = True
        Me.TextTargetPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextTargetPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextTargetPath.Location = New System.Drawing.Point(2, 22)
        Me.TextTargetPath.Name = "TextTargetPath"
        Me.TextTargetPath.Size = New System.Drawing.Size(366, 21)
        Me.TextTargetPath.TabIndex = 1
        '
        'TextFileVolume
        '
        Me.TextFileVolume.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextFileVolume.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextFileVolume.Location = New System.Drawing.Point(2, 49)
        Me.TextFileVolume.Mask = "999999"
        Me.TextFileVolume.Name = "TextFileVolume"
        Me.TextFileVolume.Size = New System.Drawing.Size(64, 21)
        Me.TextFileVolume.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(72, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "限制文件大小"
        '
        'CheckTip
        '
        Me.CheckTip.AutoSize = True
        Me.CheckTip.Location = New System.Drawing.Point(12, 211)
        Me.CheckTip.Name = "CheckTip"
        Me.CheckTip.Size = New System.Drawing.Size(84, 16)
        Me.CheckTip.TabIndex = 5
        Me.CheckTip.Text = "转换前提示"
        Me.CheckTip.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(299, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "存储路径(如果为空,则表示与被转换文件在同一文件夹)"
        '
        'ButtonMonText
        '
        Me.ButtonMonText.Location = New System.Drawing.Point(293, 206)
        Me.ButtonMonText.Name = "ButtonMonText"
        Me.ButtonMonText.Size = New System.Drawing.Size(75, 25)
        Me.ButtonMonText.TabIndex = 8
        Me.ButtonMonText.Text = "转换目录"
        Me.ButtonMonText.UseVisualStyleBackColor = True
        '
        'TextConvertFolder
        '
        Me.TextConvertFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextConvertFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextConvertFolder.Location = New System.Drawing.Point(2, 98)
        Me.TextConvertFolder.Name = "TextConvertFolder"
        Me.TextConvertFolder.Size = New System.Drawing.Size(366, 21)
        Me.TextConvertFolder.TabIndex = 9
        '
        'ButtonConvertText
        '
        Me.ButtonConvertText.Location = New System.Drawing.Point(131, 206)
        Me.ButtonConvertText.Name = "ButtonConvertText"
        Me.ButtonConvertText.Size = New System.Drawing.Size(75, 25)
        Me.ButtonConvertText.TabIndex = 11
        Me.ButtonConvertText.Text = "转换文本"
        Me.ButtonConvertText.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(281, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "转换目录:这将转换该目录下所有符合要求的lrc文件"
        '
        'ButtonConvertFolder
        '
        Me.ButtonConvertFolder.Location = New System.Drawing.Point(294, 125)
        Me.ButtonConvertFolder.Name = "ButtonConvertFolder"
        Me.ButtonConvertFolder.Palette.Scheme = CType(28, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.ButtonConvertFolder.Size = New System.Drawing.Size(75, 23)
        Me.ButtonConvertFolder.TabIndex = 13
        Me.ButtonConvertFolder.Text = "Browse..."
        Me.ButtonConvertFolder.UseVisualStyleBackColor = False
        '
        'ButtonFolder
        '
        Me.ButtonFolder.Location = New System.Drawing.Point(293, 49)
        Me.ButtonFolder.Name = "ButtonFolder"
        Me.ButtonFolder.Palette.Scheme = CType(28, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.ButtonFolder.Size = New System.Drawing.Size(75, 23)
        Me.ButtonFolder.TabIndex = 14
        Me.ButtonFolder.Text = "Browse..."
        Me.ButtonFolder.UseVisualStyleBackColor = False
        '
        'FormMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 236)
        Me.Controls.Add(Me.ButtonFolder)
        Me.Controls.Add(Me.ButtonConvertFolder)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ButtonConvertText)
        Me.Controls.Add(Me.TextConvertFolder)
        Me.Controls.Add(Me.ButtonMonText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckTip)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextFileVolume)
        Me.Controls.Add(Me.TextTargetPath)
        Me.Controls.Add(Me.ButtonMonFile)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.Palette.Scheme = CType(28, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LrcConverter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonMonFile As System.Windows.Forms.Button
    Friend WithEvents TextTargetPath As System.Windows.Forms.TextBox
    Friend WithEvents TextFileVolume As System.Windows.Forms.MaskedTextBox
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckTip As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonMonText As System.Windows.Forms.Button
    Friend WithEvents TextConvertFolder As System.Windows.Forms.TextBox
    Friend WithEvents ButtonConvertText As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonConvertFolder As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents ButtonFolder As Nevron.UI.WinForm.Controls.NButton

End Class
