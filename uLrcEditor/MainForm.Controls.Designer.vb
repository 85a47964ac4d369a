Imports Nevron.UI.WinForm.Docking

Partial Class MainForm
    Inherits Nevron.UI.WinForm.Controls.NForm

    Friend WithEvents TextTi As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents TextMedia As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents NButtonMediaBrowse As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents OpenMedia As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveLrc As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TimerPlayer As System.Windows.Forms.Timer
    Friend WithEvents MenuAutoSelect As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents ToolbarCommand As Nevron.UI.WinForm.Controls.NDockingToolbar
    Friend WithEvents BarChangeFromReady As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarTrans As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarDelete As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarEdit As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarLocate As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarSorting As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarPlug As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarAdd As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents TextTimeLine As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextLyric As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents NButtonEdited As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents MenuImport As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuExport As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents OpenLrc As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BarAddFromReady As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarCleanReady As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarUp As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarDown As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents NCommand2 As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents NCommand3 As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarRefresh As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarStop As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents TimerWatcher As System.Windows.Forms.Timer
    Friend WithEvents ProgressMedia As Nevron.UI.WinForm.Controls.NProgressBar
    Friend WithEvents NButtonSilence As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents TrackProgress As System.Windows.Forms.TrackBar
    Friend WithEvents BarTimeShow As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuSkin As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuSkinVista As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuSkinMacOS As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuPlugin As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents iPlugUpdata As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuSaveSource As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuCopy As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuwNew As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckrChange As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents MenuNotify As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuNExit As System.Windows.Forms.ToolStripMenuItem
End Class
