Imports Nevron.UI.WinForm.Controls
Imports uLrcEditor

''' <summary>
''' Starts the editor once for its tests, as the program starts it: from its own folder, with the
''' plug-ins of the suite beside it and LrcEditor.INI naming the last file.
''' </summary>
Public Class EditorFixture
    Implements IDisposable

    Public ReadOnly Folder As String
    Public ReadOnly LastFile As String
    ''' <summary>The time and lyric lists as InitLoad left them.</summary>
    Public StartLines As String()
    ''' <summary>The log file InitLoad wrote, and what it holds.</summary>
    Public StartLogFile, StartLog As String

    Public Sub New()
        Folder = Path.GetDirectoryName(GetType(uLrcEditor.MainForm).Assembly.Location)
        Environment.CurrentDirectory = Folder
        For Each part As String In {"Plugin", "Tools"}
            Directory.CreateDirectory(Path.Combine(Folder, part))
            For Each file As String In Directory.GetFiles(Path.Combine(Suite, part))
                System.IO.File.Copy(file, Path.Combine(Folder, part, Path.GetFileName(file)), True)
            Next
        Next
        ' Started programs find their libraries in the suite's folders, as the README's start gives.
        Environment.SetEnvironmentVariable("MONO_PATH", String.Join(":", Folder, Path.Combine(Folder, "Plugin"), Path.Combine(Folder, "Tools")))
        For Each old As String In {"LateFile.uli", "LrcEditor.INI"}
            System.IO.File.Delete(Path.Combine(Folder, old))
        Next
        If Directory.Exists(Path.Combine(Folder, "Log")) Then Directory.Delete(Path.Combine(Folder, "Log"), True)
        LastFile = Path.Combine(NewFolder(), "last.lrc")
        System.IO.File.WriteAllLines(LastFile, {"[ti:Last]", "[ar:Singer]", "[00:01.00]one", "[00:02.00]two"})
        System.IO.File.WriteAllText(Path.Combine(Folder, "LrcEditor.INI"), "[LrcFileName]=" & LastFile)
        Run(Sub()
                Editor.Show()
                StartLogFile = ModuleInit.LogFile
                StartLog = System.IO.File.ReadAllText(StartLogFile)
                StartLines = Enumerable.Range(0, Editor.ListTimeLine.Items.Count).Select(Function(i) Editor.ListTimeLine.Items(i).Text & "|" & Editor.ListLyric.Items(i).Text).ToArray
            End Sub)
    End Sub

    Public Shared Function Editor() As uLrcEditor.MainForm
        Return uLrcEditor.My.MyProject.Forms.MainForm
    End Function

    ''' <summary>The tray icon goes before the test domain is unloaded.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub() Editor.NotifyShow.Dispose())
    End Sub
End Class

<CollectionDefinition("Editor")>
Public Class EditorCollection
    Implements ICollectionFixture(Of EditorFixture)
End Class

''' <summary>What the editor's tests share: its form, its commands and lyric files.</summary>
Public MustInherit Class EditorTestBase
    Protected ReadOnly Started As EditorFixture

    Protected Sub New(ByVal started As EditorFixture)
        Me.Started = started
    End Sub

    Protected Shared Function Editor() As uLrcEditor.MainForm
        Return EditorFixture.Editor
    End Function

    ''' <summary>Clicks the menu item or tool bar button that shows the command.</summary>
    Protected Shared Sub Click(ByVal command As NCommand)
        Dim item As ToolStripItem = FindItem(Editor.Controls.OfType(Of ToolStrip).SelectMany(Function(strip) strip.Items.Cast(Of ToolStripItem)), command)
        Assert.NotNull(item)
        Assert.True(item.Enabled)
        item.PerformClick()
    End Sub

    Private Shared Function FindItem(ByVal items As IEnumerable(Of ToolStripItem), ByVal command As NCommand) As ToolStripItem
        For Each item As ToolStripItem In items
            If item.Tag Is command Then Return item
            Dim menu As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
            If menu IsNot Nothing Then
                Dim found As ToolStripItem = FindItem(menu.DropDownItems.Cast(Of ToolStripItem), command)
                If found IsNot Nothing Then Return found
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>Brings a docking panel's tab to the front, as a click on the tab does.</summary>
    Protected Shared Sub ShowTab(ByVal panel As Nevron.UI.WinForm.Docking.NDockingPanel)
        Dim page As TabPage = CType(panel.Parent, TabPage)
        CType(page.Parent, TabControl).SelectedTab = page
    End Sub

    ''' <summary>Writes a lyric file and opens it in the editor, as a recent file is opened.</summary>
    Protected Shared Function Open(ByVal ParamArray lines As String()) As String
        Dim file As String = Path.Combine(NewFolder(), "song.lrc")
        System.IO.File.WriteAllLines(file, lines)
        ModuleFormSub.LrcOpen(file)
        Return file
    End Function

    ''' <summary>The time and lyric lists, one "time|lyric" a row.</summary>
    Protected Shared Function Rows() As String()
        Return Enumerable.Range(0, Editor.ListTimeLine.Items.Count).Select(Function(i) Editor.ListTimeLine.Items(i).Text & "|" & Editor.ListLyric.Items(i).Text).ToArray
    End Function

    Protected Shared Function Items(ByVal list As NListBox) As String()
        Return Enumerable.Range(0, list.Items.Count).Select(Function(i) list.Items(i).Text).ToArray
    End Function
End Class
