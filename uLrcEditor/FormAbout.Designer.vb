<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAbout))
        Me.NButtonOK = New Nevron.UI.WinForm.Controls.NButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.NGroupBox1 = New Nevron.UI.WinForm.Controls.NGroupBox
        Me.LabelRegTo = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.LabelLicense = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.LabelBuild = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.NLineControl1 = New Nevron.UI.WinForm.Controls.NLineControl
        Me.NGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NButtonOK
        '
        Me.NButtonOK.Location = New System.Drawing.Point(312, 341)
        Me.NButtonOK.Name = "NButtonOK"
        Me.NButtonOK.Size = New System.Drawing.Size(80, 24)
        Me.NButtonOK.TabIndex = 0
        Me.NButtonOK.Text = "OK"
        Me.NButtonOK.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 259)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(302, 56)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Contact us:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     Support E-mail:support@mail.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     Author's E-mail:author@mail.example" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    " & " MSN:author@messenger.example          QQ:10000000"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 341)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(257, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Copyright VelleVik 2008. All rights reserved."
        '
        'NGroupBox1
        '
        Me.NGroupBox1.Controls.Add(Me.LabelRegTo)
        Me.NGroupBox1.Controls.Add(Me.Label9)
        Me.NGroupBox1.Controls.Add(Me.LabelLicense)
        Me.NGroupBox1.Controls.Add(Me.Label8)
        Me.NGroupBox1.Controls.Add(Me.Label7)
        Me.NGroupBox1.Controls.Add(Me.Label6)
        Me.NGroupBox1.Controls.Add(Me.LabelBuild)
        Me.NGroupBox1.Controls.Add(Me.Label4)
        Me.NGroupBox1.Controls.Add(Me.LabelVersion)
        Me.NGroupBox1.Controls.Add(Me.Label5)
        Me.NGroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NGroupBox1.ImageIndex = 0
        Me.NGroupBox1.Location = New System.Drawing.Point(6, 58)
        Me.NGroupBox1.Name = "NGroupBox1"
        Me.NGroupBox1.Size = New System.Drawing.Size(392, 190)
        Me.NGroupBox1.Style = CType(0, Nevron.UI.WinForm.Controls.GroupBoxStyle)
        Me.NGroupBox1.TabIndex = 3
        Me.NGroupBox1.TabStop = False
        Me.NGroupBox1.Text = "Version Infomation"
        '
        'LabelRegTo
        '
        Me.LabelRegTo.AutoSize = True
        Me.LabelRegTo.Location = New System.Drawing.Point(113, 109)
        Me.LabelRegTo.Name = "LabelRegTo"
        Me.LabelRegTo.Size = New System.Drawing.Size(59, 14)
        Me.LabelRegTo.TabIndex = 7
        Me.LabelRegTo.Text = "Unknown"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(33, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 14)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Register To:"
        '
        'LabelLicense
        '
        Me.LabelLicense.AutoSize = True
        Me.LabelLicense.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLicense.Location = New System.Drawing.Point(113, 84)
        Me.LabelLicense.Name = "LabelLicense"
        Me.LabelLicense.Size = New System.Drawing.Size(59, 14)
        Me.LabelLicense.TabIndex = 5
        Me.LabelLicense.Text = "Unknown"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(50, 162)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(183, 14)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Company:  Zendaza VelleVik"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(56, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(117, 14)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Product:  uLrcEditor"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(56, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 14)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "License:"
        '
        'LabelBuild
        '
        Me.LabelBuild.AutoSize = True
        Me.LabelBuild.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBuild.Location = New System.Drawing.Point(113, 58)
        Me.LabelBuild.Name = "LabelBuild"
        Me.LabelBuild.Size = New System.Drawing.Size(59, 14)
        Me.LabelBuild.TabIndex = 5
        Me.LabelBuild.Text = "Unknown"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(56, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 14)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Version:"
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(113, 32)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(59, 14)
        Me.LabelVersion.TabIndex = 5
        Me.LabelVersion.Text = "Unknown"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(71, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 14)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Build:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(49, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(304, 37)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "VelleVik  uLrcEditor"
        '
        'NLineControl1
        '
        Me.NLineControl1.Location = New System.Drawing.Point(-3, 254)
        Me.NLineControl1.Name = "NLineControl1"
        Me.NLineControl1.Size = New System.Drawing.Size(395, 2)
        Me.NLineControl1.Text = "NLineControl1"
        '
        'FormAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 368)
        Me.Controls.Add(Me.NLineControl1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NGroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NButtonOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAbout"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About UltraLrcEditor"
        Me.TopMost = True
        Me.NGroupBox1.ResumeLayout(False)
        Me.NGroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NButtonOK As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NGroupBox1 As Nevron.UI.WinForm.Controls.NGroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelLicense As System.Windows.Forms.Label
    Friend WithEvents LabelBuild As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents NLineControl1 As Nevron.UI.WinForm.Controls.NLineControl
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LabelRegTo As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
