Partial Public Class MainForm
    Inherits Nevron.UI.WinForm.Controls.NForm
#Region "窗体事件"

    'Windows窗体设计器所必需的

#End Region


End Class
