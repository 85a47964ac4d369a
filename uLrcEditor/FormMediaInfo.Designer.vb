<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMediaInfo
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
        Me.TextMusicName = New Nevron.UI.WinForm.Controls.NTextBox
        Me.TextMusicArtist = New Nevron.UI.WinForm.Controls.NTextBox
        Me.TextMusicAlbum = New Nevron.UI.WinForm.Controls.NTextBox
        Me.TextMusicYear = New Nevron.UI.WinForm.Controls.NTextBox
        Me.TextRemark = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextMediaInfoPath = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.NButtonUseTi = New Nevron.UI.WinForm.Controls.NButton
        Me.NButtonUseAr = New Nevron.UI.WinForm.Controls.NButton
        Me.NButtonUseAl = New Nevron.UI.WinForm.Controls.NButton
        Me.NButtonBrowse = New Nevron.UI.WinForm.Controls.NButton
        Me.OpenMediaInfo = New System.Windows.Forms.OpenFileDialog
        Me.NButtonGuess = New Nevron.UI.WinForm.Controls.NButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TextMusicName
        '
        Me.TextMusicName.AllowDrop = True
        Me.TextMusicName.Location = New System.Drawing.Point(12, 85)
        Me.TextMusicName.Name = "TextMusicName"
        Me.TextMusicName.Size = New System.Drawing.Size(243, 19)
        Me.TextMusicName.TabIndex = 34
        '
        'TextMusicArtist
        '
        Me.TextMusicArtist.AllowDrop = True
        Me.TextMusicArtist.Location = New System.Drawing.Point(12, 130)
        Me.TextMusicArtist.Name = "TextMusicArtist"
        Me.TextMusicArtist.Size = New System.Drawing.Size(243, 19)
        Me.TextMusicArtist.TabIndex = 34
        '
        'TextMusicAlbum
        '
        Me.TextMusicAlbum.AllowDrop = True
        Me.TextMusicAlbum.Location = New System.Drawing.Point(12, 175)
        Me.TextMusicAlbum.Name = "TextMusicAlbum"
        Me.TextMusicAlbum.Size = New System.Drawing.Size(243, 19)
        Me.TextMusicAlbum.TabIndex = 34
        '
        'TextMusicYear
        '
        Me.TextMusicYear.AllowDrop = True
        Me.TextMusicYear.Location = New System.Drawing.Point(12, 220)
        Me.TextMusicYear.Name = "TextMusicYear"
        Me.TextMusicYear.Size = New System.Drawing.Size(243, 19)
        Me.TextMusicYear.TabIndex = 34
        '
        'TextRemark
        '
        Me.TextRemark.AllowDrop = True
        Me.TextRemark.Location = New System.Drawing.Point(12, 265)
        Me.TextRemark.Multiline = True
        Me.TextRemark.Name = "TextRemark"
        Me.TextRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextRemark.Size = New System.Drawing.Size(388, 73)
        Me.TextRemark.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "媒体文件:"
        '
        'TextMediaInfoPath
        '
        Me.TextMediaInfoPath.AllowDrop = True
        Me.TextMediaInfoPath.Location = New System.Drawing.Point(12, 24)
        Me.TextMediaInfoPath.Name = "TextMediaInfoPath"
        Me.TextMediaInfoPath.Size = New System.Drawing.Size(388, 19)
        Me.TextMediaInfoPath.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 12)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "标题(应用到乐曲名[ti:])"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(155, 12)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "艺术家(应用到艺术家[ar:])"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(155, 12)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "唱片标题(应用到专辑[al:])"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 205)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "发行年"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 250)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "备注"
        '
        'NButtonUseTi
        '
        Me.NButtonUseTi.Location = New System.Drawing.Point(261, 85)
        Me.NButtonUseTi.Name = "NButtonUseTi"
        Me.NButtonUseTi.Size = New System.Drawing.Size(49, 19)
        Me.NButtonUseTi.TabIndex = 38
        Me.NButtonUseTi.Text = "Use"
        Me.NButtonUseTi.UseVisualStyleBackColor = False
        '
        'NButtonUseAr
        '
        Me.NButtonUseAr.Location = New System.Drawing.Point(261, 130)
        Me.NButtonUseAr.Name = "NButtonUseAr"
        Me.NButtonUseAr.Size = New System.Drawing.Size(49, 19)
        Me.NButtonUseAr.TabIndex = 38
        Me.NButtonUseAr.Text = "Use"
        Me.NButtonUseAr.UseVisualStyleBackColor = False
        '
        'NButtonUseAl
        '
        Me.NButtonUseAl.Location = New System.Drawing.Point(261, 175)
        Me.NButtonUseAl.Name = "NButtonUseAl"
        Me.NButtonUseAl.Size = New System.Drawing.Size(49, 19)
        Me.NButtonUseAl.TabIndex = 38
        Me.NButtonUseAl.Text = "Use"
        Me.NButtonUseAl.UseVisualStyleBackColor = False
        '
        'NButtonBrowse
        '
        Me.NButtonBrowse.Location = New System.Drawing.Point(330, 49)
        Me.NButtonBrowse.Name = "NButtonBrowse"
        Me.NButtonBrowse.Size = New System.Drawing.Size(70, 23)
        Me.NButtonBrowse.TabIndex = 38
        Me.NButtonBrowse.Text = "Browse..."
        Me.NButtonBrowse.UseVisualStyleBackColor = False
        '
        'OpenMediaInfo
        '
        Me.OpenMediaInfo.Filter = "mp3文件(*.mp3)|*.mp3|所有文件(*.*)|*.*"
        Me.OpenMediaInfo.Title = "选择媒体文件"
        '
        'NButtonGuess
        '
        Me.NButtonGuess.Location = New System.Drawing.Point(12, 344)
        Me.NButtonGuess.Name = "NButtonGuess"
        Me.NButtonGuess.Size = New System.Drawing.Size(75, 23)
        Me.NButtonGuess.TabIndex = 38
        Me.NButtonGuess.Text = "Guess"
        Me.NButtonGuess.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(93, 350)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(251, 12)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "如果得到的信息不完整,可点击此按钮进行分析"
        '
        'FormMediaInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 397)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.NButtonUseAl)
        Me.Controls.Add(Me.NButtonUseAr)
        Me.Controls.Add(Me.NButtonGuess)
        Me.Controls.Add(Me.NButtonBrowse)
        Me.Controls.Add(Me.NButtonUseTi)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextRemark)
        Me.Controls.Add(Me.TextMusicYear)
        Me.Controls.Add(Me.TextMusicAlbum)
        Me.Controls.Add(Me.TextMusicArtist)
        Me.Controls.Add(Me.TextMediaInfoPath)
        Me.Controls.Add(Me.TextMusicName)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMediaInfo"
        Me.Text = "媒体文件信息"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextMusicName As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents TextMusicArtist As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents TextMusicAlbum As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents TextMusicYear As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents TextRemark As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextMediaInfoPath As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NButtonUseTi As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NButtonUseAr As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NButtonUseAl As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NButtonBrowse As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents OpenMediaInfo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents NButtonGuess As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
