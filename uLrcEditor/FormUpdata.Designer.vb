<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUpdata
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUpdata))
        Me.ProgressDownloader = New Nevron.UI.WinForm.Controls.NProgressBar
        Me.LabelDownloading = New System.Windows.Forms.Label
        Me.ButtonBackground = New Nevron.UI.WinForm.Controls.NButton
        Me.ProgressTotal = New Nevron.UI.WinForm.Controls.NProgressBar
        Me.LabelTotal = New System.Windows.Forms.Label
        Me.LabelvNow = New System.Windows.Forms.Label
        Me.LabelvTarget = New System.Windows.Forms.Label
        Me.TimerShowNew = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.LabelwNew = New System.Windows.Forms.Label
        Me.wDownloader = New System.Net.WebClient
        Me.ButtonUpdata = New Nevron.UI.WinForm.Controls.NButton
        Me.SuspendLayout()
        '
        'ProgressDownloader
        '
        Me.ProgressDownloader.Location = New System.Drawing.Point(12, 41)
        Me.ProgressDownloader.Name = "ProgressDownloader"
        Me.ProgressDownloader.Properties.ShowText = True
        Me.ProgressDownloader.Size = New System.Drawing.Size(480, 20)
        Me.ProgressDownloader.TabIndex = 0
        '
        'LabelDownloading
        '
        Me.LabelDownloading.AutoSize = True
        Me.LabelDownloading.Location = New System.Drawing.Point(12, 26)
        Me.LabelDownloading.Name = "LabelDownloading"
        Me.LabelDownloading.Size = New System.Drawing.Size(83, 12)
        Me.LabelDownloading.TabIndex = 1
        Me.LabelDownloading.Text = "连接服务器..."
        '
        'ButtonBackground
        '
        Me.ButtonBackground.Location = New System.Drawing.Point(406, 400)
        Me.ButtonBackground.Name = "ButtonBackground"
        Me.ButtonBackground.Size = New System.Drawing.Size(86, 24)
        Me.ButtonBackground.TabIndex = 2
        Me.ButtonBackground.Text = "Background"
        Me.ButtonBackground.UseVisualStyleBackColor = False
        '
        'ProgressTotal
        '
        Me.ProgressTotal.Location = New System.Drawing.Point(12, 94)
        Me.ProgressTotal.Name = "ProgressTotal"
        Me.ProgressTotal.Size = New System.Drawing.Size(480, 20)
        Me.ProgressTotal.TabIndex = 3
        '
        'LabelTotal
        '
        Me.LabelTotal.AutoSize = True
        Me.LabelTotal.Location = New System.Drawing.Point(12, 79)
        Me.LabelTotal.Name = "LabelTotal"
        Me.LabelTotal.Size = New System.Drawing.Size(83, 12)
        Me.LabelTotal.TabIndex = 4
        Me.LabelTotal.Text = "总体进度: N/A"
        '
        'LabelvNow
        '
        Me.LabelvNow.AutoSize = True
        Me.LabelvNow.Location = New System.Drawing.Point(12, 132)
        Me.LabelvNow.Name = "LabelvNow"
        Me.LabelvNow.Size = New System.Drawing.Size(59, 12)
        Me.LabelvNow.TabIndex = 5
        Me.LabelvNow.Text = "软件版本:"
        '
        'LabelvTarget
        '
        Me.LabelvTarget.AutoSize = True
        Me.LabelvTarget.Location = New System.Drawing.Point(12, 154)
        Me.LabelvTarget.Name = "LabelvTarget"
        Me.LabelvTarget.Size = New System.Drawing.Size(77, 12)
        Me.LabelvTarget.TabIndex = 6
        Me.LabelvTarget.Text = "更新版本:N/A"
        '
        'TimerShowNew
        '
        Me.TimerShowNew.Interval = 50
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "What's new"
        '
        'LabelwNew
        '
        Me.LabelwNew.AutoSize = True
        Me.LabelwNew.Location = New System.Drawing.Point(12, 212)
        Me.LabelwNew.Name = "LabelwNew"
        Me.LabelwNew.Size = New System.Drawing.Size(23, 12)
        Me.LabelwNew.TabIndex = 8
        Me.LabelwNew.Text = "N/A"
        '
        'wDownloader
        '
        Me.wDownloader.BaseAddress = ""
        Me.wDownloader.CachePolicy = Nothing
        Me.wDownloader.Credentials = Nothing
        Me.wDownloader.Encoding = CType(resources.GetObject("wDownloader.Encoding"), System.Text.Encoding)
        Me.wDownloader.Headers = CType(resources.GetObject("wDownloader.Headers"), System.Net.WebHeaderCollection)
        Me.wDownloader.QueryString = CType(resources.GetObject("wDownloader.QueryString"), System.Collections.Specialized.NameValueCollection)
        Me.wDownloader.UseDefaultCredentials = False
        '
        'ButtonUpdata
        '
        Me.ButtonUpdata.Enabled = False
        Me.ButtonUpdata.Location = New System.Drawing.Point(406, 370)
        Me.ButtonUpdata.Name = "ButtonUpdata"
        Me.ButtonUpdata.Size = New System.Drawing.Size(85, 24)
        Me.ButtonUpdata.TabIndex = 9
        Me.ButtonUpdata.Text = "UpData"
        Me.ButtonUpdata.UseVisualStyleBackColor = False
        '
        'FormUpdata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(503, 432)
        Me.Controls.Add(Me.ButtonUpdata)
        Me.Controls.Add(Me.LabelwNew)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelvTarget)
        Me.Controls.Add(Me.LabelvNow)
        Me.Controls.Add(Me.LabelTotal)
        Me.Controls.Add(Me.ProgressTotal)
        Me.Controls.Add(Me.ButtonBackground)
        Me.Controls.Add(Me.LabelDownloading)
        Me.Controls.Add(Me.ProgressDownloader)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUpdata"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Updata"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressDownloader As Nevron.UI.WinForm.Controls.NProgressBar
    Friend WithEvents LabelDownloading As System.Windows.Forms.Label
    Friend WithEvents ButtonBackground As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents ProgressTotal As Nevron.UI.WinForm.Controls.NProgressBar
    Friend WithEvents LabelTotal As System.Windows.Forms.Label
    Friend WithEvents LabelvNow As System.Windows.Forms.Label
    Friend WithEvents LabelvTarget As System.Windows.Forms.Label
    Friend WithEvents TimerShowNew As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelwNew As System.Windows.Forms.Label
    Friend WithEvents wDownloader As System.Net.WebClient
    Friend WithEvents ButtonUpdata As Nevron.UI.WinForm.Controls.NButton
End Class
