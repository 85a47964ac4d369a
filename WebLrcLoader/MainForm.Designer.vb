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
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
    Me.NButtonLoad = New Nevron.UI.WinForm.Controls.NButton()
    Me.NTextLink = New Nevron.UI.WinForm.Controls.NTextBox()
    Me.NTextContent = New Nevron.UI.WinForm.Controls.NTextBox()
    Me.NRadioHTML = New Nevron.UI.WinForm.Controls.NRadioButton()
    Me.NRadioText = New Nevron.UI.WinForm.Controls.NRadioButton()
    Me.WebClienter = New System.Net.WebClient()
    Me.NTextEncoding = New Nevron.UI.WinForm.Controls.NTextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.TimerLoader = New System.Windows.Forms.Timer(Me.components)
    Me.SuspendLayout()
    '
    'NButtonLoad
    '
    Me.NButtonLoad.Location = New System.Drawing.Point(446, 10)
    Me.NButtonLoad.Name = "NButtonLoad"
    Me.NButtonLoad.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Red
    Me.NButtonLoad.Size = New System.Drawing.Size(75, 23)
    Me.NButtonLoad.TabIndex = 0
    Me.NButtonLoad.Text = "Load"
    Me.NButtonLoad.UseVisualStyleBackColor = False
    '
    'NTextLink
    '
    Me.NTextLink.Location = New System.Drawing.Point(12, 12)
    Me.NTextLink.Name = "NTextLink"
    Me.NTextLink.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Red
    Me.NTextLink.Size = New System.Drawing.Size(427, 19)
    Me.NTextLink.TabIndex = 1
    Me.NTextLink.Text = "输入网址..."
    '
    'NTextContent
    '
    Me.NTextContent.Location = New System.Drawing.Point(12, 54)
    Me.NTextContent.Multiline = True
    Me.NTextContent.Name = "NTextContent"
    Me.NTextContent.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Red
    Me.NTextContent.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Me.NTextContent.Size = New System.Drawing.Size(509, 395)
    Me.NTextContent.TabIndex = 2
    '
    'NRadioHTML
    '
    Me.NRadioHTML.AutoSize = True
    Me.NRadioHTML.ButtonProperties.BorderOffset = 2
    Me.NRadioHTML.Location = New System.Drawing.Point(12, 37)
    Me.NRadioHTML.Name = "NRadioHTML"
    Me.NRadioHTML.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Red
    Me.NRadioHTML.Size = New System.Drawing.Size(47, 16)
    Me.NRadioHTML.TabIndex = 3
    Me.NRadioHTML.Text = "HTML"
    '
    'NRadioText
    '
    Me.NRadioText.AutoSize = True
    Me.NRadioText.ButtonProperties.BorderOffset = 2
    Me.NRadioText.Checked = True
    Me.NRadioText.Location = New System.Drawing.Point(100, 37)
    Me.NRadioText.Name = "NRadioText"
    Me.NRadioText.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Red
    Me.NRadioText.Size = New System.Drawing.Size(47, 16)
    Me.NRadioText.TabIndex = 4
    Me.NRadioText.TabStop = True
    Me.NRadioText.Text = "Text"
    '
    'WebClienter
    '
    Me.WebClienter.BaseAddress = ""
    Me.WebClienter.CachePolicy = Nothing
    Me.WebClienter.Credentials = Nothing
    Me.WebClienter.Encoding = CType(resources.GetObject("WebClienter.Encoding"), System.Text.Encoding)
    Me.WebClienter.Headers = CType(resources.GetObject("WebClienter.Headers"), System.Net.WebHeaderCollection)
    Me.WebClienter.QueryString = CType(resources.GetObject("WebClienter.QueryString"), System.Collections.Specialized.NameValueCollection)
    Me.WebClienter.UseDefaultCredentials = False
    '
    'NTextEncoding
    '
    Me.NTextEncoding.Location = New System.Drawing.Point(339, 34)
    Me.NTextEncoding.Name = "NTextEncoding"
    Me.NTextEncoding.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Red
    Me.NTextEncoding.Size = New System.Drawing.Size(100, 19)
    Me.NTextEncoding.TabIndex = 5
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(274, 39)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(59, 12)
    Me.Label1.TabIndex = 6
    Me.Label1.Text = "使用编码:"
    '
    'TimerLoader
    '
    '
    'MainForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(533, 452)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.NTextEncoding)
    Me.Controls.Add(Me.NRadioText)
    Me.Controls.Add(Me.NRadioHTML)
    Me.Controls.Add(Me.NTextContent)
    Me.Controls.Add(Me.NTextLink)
    Me.Controls.Add(Me.NButtonLoad)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MaximumSize = New System.Drawing.Size(560, 500)
    Me.MinimumSize = New System.Drawing.Size(560, 500)
    Me.Name = "MainForm"
    Me.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Red
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "WebLRCLoader"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents NButtonLoad As Nevron.UI.WinForm.Controls.NButton
  Friend WithEvents NTextLink As Nevron.UI.WinForm.Controls.NTextBox
  Friend WithEvents NTextContent As Nevron.UI.WinForm.Controls.NTextBox
  Friend WithEvents NRadioHTML As Nevron.UI.WinForm.Controls.NRadioButton
  Friend WithEvents NRadioText As Nevron.UI.WinForm.Controls.NRadioButton
  Friend WithEvents WebClienter As System.Net.WebClient
  Friend WithEvents NTextEncoding As Nevron.UI.WinForm.Controls.NTextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents TimerLoader As System.Windows.Forms.Timer

End Class
