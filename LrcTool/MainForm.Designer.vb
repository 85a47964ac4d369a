<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.TextLrcFile = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonBrowse = New Nevron.UI.WinForm.Controls.NButton()
        Me.TextTASEC = New System.Windows.Forms.MaskedTextBox()
        Me.TextTAMMS = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadioEarly = New Nevron.UI.WinForm.Controls.NRadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadioLate = New Nevron.UI.WinForm.Controls.NRadioButton()
        Me.ButtonStart = New Nevron.UI.WinForm.Controls.NButton()
        Me.LabelNotice = New System.Windows.Forms.Label()
        Me.LabelFile = New System.Windows.Forms.Label()
        Me.OpenLrc = New System.Windows.Forms.OpenFileDialog()
        Me.SaveAs = New System.Windows.Forms.SaveFileDialog()
        Me.ButtonSave = New Nevron.UI.WinForm.Controls.NButton()
        Me.ButtonSaveAs = New Nevron.UI.WinForm.Controls.NButton()
        Me.ButtonReLoad = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBegin = New System.Windows.Forms.MaskedTextBox()
        Me.SuspendLayout()
        '
        'TextLrcFile
        '
        Me.TextLrcFile.AllowDrop = True
        Me.TextLrcFile.Location = New System.Drawing.Point(12, 24)
        Me.TextLrcFile.Name = "TextLrcFile"
        Me.TextLrcFile.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Dark
        Me.TextLrcFile.Size = New System.Drawing.Size(369, 19)
        Me.TextLrcFile.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Lrc文件"
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Location = New System.Drawing.Point(296, 49)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Dark
        Me.ButtonBrowse.Size = New System.Drawing.Size(85, 25)
        Me.ButtonBrowse.TabIndex = 2
        Me.ButtonBrowse.Text = "Browse..."
        Me.ButtonBrowse.UseVisualStyleBackColor = False
        '
        'TextTASEC
        '
        Me.TextTASEC.BackColor = System.Drawing.Color.FromArgb(CType(CType(131, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TextTASEC.ForeColor = System.Drawing.Color.White
        Me.TextTASEC.Location = New System.Drawing.Point(14, 135)
        Me.TextTASEC.Mask = "99"
        Me.TextTASEC.Name = "TextTASEC"
        Me.TextTASEC.Size = New System.Drawing.Size(42, 21)
        Me.TextTASEC.TabIndex = 3
        '
        'TextTAMMS
        '
        Me.TextTAMMS.BackColor = System.Drawing.Color.FromArgb(CType(CType(131, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TextTAMMS.ForeColor = System.Drawing.Color.White
        Me.TextTAMMS.Location = New System.Drawing.Point(62, 135)
        Me.TextTAMMS.Mask = "99"
        Me.TextTAMMS.Name = "TextTAMMS"
        Me.TextTAMMS.Size = New System.Drawing.Size(48, 21)
        Me.TextTAMMS.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "调整时间"
        '
        'RadioEarly
        '
        Me.RadioEarly.AutoSize = True
        Me.RadioEarly.ButtonProperties.BorderOffset = 2
        Me.RadioEarly.Checked = True
        Me.RadioEarly.Location = New System.Drawing.Point(116, 139)
        Me.RadioEarly.Name = "RadioEarly"
        Me.RadioEarly.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Dark
        Me.RadioEarly.Size = New System.Drawing.Size(14, 13)
        Me.RadioEarly.TabIndex = 6
        Me.RadioEarly.TabStop = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(132, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "提前"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(207, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "延迟"
        '
        'RadioLate
        '
        Me.RadioLate.AutoSize = True
        Me.RadioLate.ButtonProperties.BorderOffset = 2
        Me.RadioLate.Location = New System.Drawing.Point(190, 139)
        Me.RadioLate.Name = "RadioLate"
        Me.RadioLate.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Dark
        Me.RadioLate.Size = New System.Drawing.Size(14, 13)
        Me.RadioLate.TabIndex = 9
        '
        'ButtonStart
        '
        Me.ButtonStart.Location = New System.Drawing.Point(296, 96)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Dark
        Me.ButtonStart.Size = New System.Drawing.Size(85, 25)
        Me.ButtonStart.TabIndex = 10
        Me.ButtonStart.Text = "Adjust"
        Me.ButtonStart.UseVisualStyleBackColor = False
        '
        'LabelNotice
        '
        Me.LabelNotice.AutoSize = True
        Me.LabelNotice.Location = New System.Drawing.Point(12, 169)
        Me.LabelNotice.MaximumSize = New System.Drawing.Size(270, 0)
        Me.LabelNotice.Name = "LabelNotice"
        Me.LabelNotice.Size = New System.Drawing.Size(65, 12)
        Me.LabelNotice.TabIndex = 11
        Me.LabelNotice.Text = "XXXXXXXXXX"
        '
        'LabelFile
        '
        Me.LabelFile.AutoSize = True
        Me.LabelFile.Location = New System.Drawing.Point(12, 49)
        Me.LabelFile.Name = "LabelFile"
        Me.LabelFile.Size = New System.Drawing.Size(41, 12)
        Me.LabelFile.TabIndex = 13
        Me.LabelFile.Text = "XXXXXX"
        '
        'OpenLrc
        '
        Me.OpenLrc.Filter = "Lrc文件(*.lrc)|*.lrc"
        '
        'SaveAs
        '
        Me.SaveAs.Filter = "Lrc文件(*.lrc)|*.lrc"
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(296, 130)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Dark
        Me.ButtonSave.Size = New System.Drawing.Size(85, 25)
        Me.ButtonSave.TabIndex = 15
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = False
        '
        'ButtonSaveAs
        '
        Me.ButtonSaveAs.Location = New System.Drawing.Point(296, 163)
        Me.ButtonSaveAs.Name = "ButtonSaveAs"
        Me.ButtonSaveAs.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Dark
        Me.ButtonSaveAs.Size = New System.Drawing.Size(85, 25)
        Me.ButtonSaveAs.TabIndex = 16
        Me.ButtonSaveAs.Text = "Save As..."
        Me.ButtonSaveAs.UseVisualStyleBackColor = False
        '
        'ButtonReLoad
        '
        Me.ButtonReLoad.Location = New System.Drawing.Point(296, 215)
        Me.ButtonReLoad.Name = "ButtonReLoad"
        Me.ButtonReLoad.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Dark
        Me.ButtonReLoad.Size = New System.Drawing.Size(85, 25)
        Me.ButtonReLoad.TabIndex = 17
        Me.ButtonReLoad.Text = "ReLoad"
        Me.ButtonReLoad.UseVisualStyleBackColor = False
        Me.ButtonReLoad.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 231)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(275, 12)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "TimeAdjuster is a Component of UltraLecEditor"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "起始时间点"
        '
        'TextBegin
        '
        Me.TextBegin.BackColor = System.Drawing.Color.FromArgb(CType(CType(131, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TextBegin.ForeColor = System.Drawing.Color.White
        Me.TextBegin.Location = New System.Drawing.Point(14, 96)
        Me.TextBegin.Mask = "99"
        Me.TextBegin.Name = "TextBegin"
        Me.TextBegin.Size = New System.Drawing.Size(96, 21)
        Me.TextBegin.TabIndex = 21
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 252)
        Me.Controls.Add(Me.TextBegin)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ButtonReLoad)
        Me.Controls.Add(Me.ButtonSaveAs)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.LabelFile)
        Me.Controls.Add(Me.LabelNotice)
        Me.Controls.Add(Me.ButtonStart)
        Me.Controls.Add(Me.RadioLate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RadioEarly)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextTAMMS)
        Me.Controls.Add(Me.TextTASEC)
        Me.Controls.Add(Me.ButtonBrowse)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextLrcFile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(420, 300)
        Me.MinimumSize = New System.Drawing.Size(420, 300)
        Me.Name = "MainForm"
        Me.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Dark
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VelleVik TimeAdjuster"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextLrcFile As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonBrowse As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents TextTASEC As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextTAMMS As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioEarly As Nevron.UI.WinForm.Controls.NRadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioLate As Nevron.UI.WinForm.Controls.NRadioButton
    Friend WithEvents ButtonStart As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents LabelNotice As System.Windows.Forms.Label
    Friend WithEvents LabelFile As System.Windows.Forms.Label
    Friend WithEvents OpenLrc As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveAs As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ButtonSave As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents ButtonSaveAs As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents ButtonReLoad As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBegin As System.Windows.Forms.MaskedTextBox

End Class
