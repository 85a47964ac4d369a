' Declares the editor's main window as a Nevron NForm and keeps WithEvents references to its menu
' commands, context menus, timers, file dialog, rich text box, docking panel and list box, so that
' Handles clauses can bind to them. The constructor runs InitializeComponent, and Dispose frees
' the components container before the base form does its own cleanup. A private CommandClicked
' event uses the Nevron CommandEventHandler signature. A group of playback, selection and counter
' fields holds state that the form's methods share, with several of them starting at -1 or 0.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits Nevron.UI.WinForm.Controls.NForm

    ''' <summary>
    ''' InitializeComponent runs here before anything else. A Handles clause on a WithEvents field
    ''' only attaches once a control is assigned to that field.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call. On the finalizer path it is False,
        ' and the container is left alone. The Nothing check keeps the call from failing when no
        ' container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether disposing is True or False, so the NForm's own cleanup is
        ' never skipped.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each field is declared WithEvents, assigning a different control to it moves any
    ''' Handles-bound handlers over to the new control. Standard ToolStripMenuItem and
    ''' ContextMenuStrip items sit alongside Nevron NCommand objects.
    ''' </summary>
    Friend WithEvents MenuNShowUpdata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditTools As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents iPlugTimeTool As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuEncoding As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents EncodeASCII As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents EncodeUnicode As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents EncodeUTF8 As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents EncodeDefault As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents TextClearLog As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuCodeReady As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuRDefault As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuRASCII As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuRUnicode As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuRUTF8 As Nevron.UI.WinForm.Controls.NCommand
    ''' <summary>
    ''' These Windows Forms timers raise Tick on the UI thread, so their handlers can touch the
    ''' form's controls directly.
    ''' </summary>
    Friend WithEvents TimerFormSeeker As System.Windows.Forms.Timer
    Friend WithEvents TimerAutoSave As System.Windows.Forms.Timer
    Friend WithEvents sMenuNew As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents sMenuNewAs As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents OpenLrcTemplet As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuCopyReady As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuCopyTime As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuCopyLrc As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuSkinOfficeBlue As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuSkinOfficeBlack As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuSkinOrange As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuRecy As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents iPlugLyricManager As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents cMenuTime As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cMenuCopyTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMenuCopyLrc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMenuCopyTAL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLatest As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents nMenuLate1 As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents nMenuLate2 As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents nMenuLate3 As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents nMenuLate4 As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents nMenuLate5 As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents cMenuAnalyse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents iPlugLrcConverter As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuSearch As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents cMenuCombination As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMenuBreak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarPlayNoMusic As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents TimerPlayNoMusic As System.Windows.Forms.Timer
    Friend WithEvents MenuBuy As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents MenuRegsiter As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents cMenuMedia As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cMenuCopyMedia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMenuReadMediaInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMenuLaunchPlayer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNShowMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents iPluginWebLoader As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents SourcePanel As System.Windows.Forms.RichTextBox
    Friend WithEvents SourceMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents srMenuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents srMenuRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents srMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents srMenuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents srMenuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents srMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NDockingRecovery As Nevron.UI.WinForm.Docking.NDockingPanel
    Friend WithEvents NListRecovery As Nevron.UI.WinForm.Controls.NListBox
    Friend WithEvents MenuFindError As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents iPluginID3Renamer As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarReA As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents BarReB As Nevron.UI.WinForm.Controls.NCommand
    Friend WithEvents TimerRepeat As System.Windows.Forms.Timer
    Friend WithEvents MenuReady As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuImportCopy As System.Windows.Forms.ToolStripMenuItem

#Region "Define a private event CommandClicked."
    ''' <summary>
    ''' Because the event is Private, only code inside MainForm can raise it or attach to it.
    ''' </summary>
    Private Event CommandClicked As Nevron.UI.WinForm.Controls.CommandEventHandler
#End Region

#Region "Public member variables"
    ''' <summary>
    ''' At class level, Dim declares a Private field despite the region's title. ResPosition and
    ''' RePosition are Doubles that start at -1.
    ''' </summary>
    Dim ResPosition As Double = -1
    Dim RePosition As Double = -1
    ''' <summary>
    ''' NoMusicPlayCount is a Double that starts at 0. It is private, like the two fields above it.
    ''' </summary>
    Dim NoMusicPlayCount As Double = 0
    ''' <summary>
    ''' These three Integers are Public and start at -1, so other classes in the program can read
    ''' and change them.
    ''' </summary>
    Public OldStartItem As Integer = -1
    Public cStart As Integer = -1
    Public cEnd As Integer = -1
    ''' <summary>
    ''' Silence starts False. OriVolume has no initializer, so it holds 0 until something assigns
    ''' it.
    ''' </summary>
    Private Silence As Boolean = False
    Private OriVolume As Integer
    ''' <summary>
    ''' UserChange is Public and starts False, so code outside the form can set it.
    ''' </summary>
    Public UserChange As Boolean = False
    '=================================================================================
    Dim ReTimes As Integer = 0

#End Region

End Class
