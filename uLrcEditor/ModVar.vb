''' <summary>
''' Holds the editor's shared state as public module fields that other code reads and writes
''' directly. The fields cover the lyric tags, the recent-file list, undo and redo buffers, and the
''' chosen text encoding. InitLoad in ModuleInit sets several of them at startup. It sizes DoSaving,
''' fills LatePath and sets UseCode.
''' </summary>
Module ModVar
    '声明当前处理的时间轴
    Public Lrcti, Lrcar, Lrcal, Lrcby As String
    Public Lrcoff As String = "500"
    ''' <summary>
    ''' The array has six slots, indexes 0 to 5; LoadLateFile fills it from index 0.
    ''' </summary>
    Public LatePath(5) As String    '最近的文件
    Public Isreg As Boolean = False     '是否在正则编辑器中
    Public LyricFile As String      '歌词文件
    Public CurrentMedia As String   '设置当前的文件
    Public TotalLine As Integer     '时间轴总行数
    Public ErrorWarning As Boolean = False  '是否有错误
    Public IsNew As Boolean = False     '是否是新建文件
    Public AutoSelecter As Integer = 0  '自动选择
    Public ReadySelect As Integer = 0
    Public StartPosition As Integer = 0     '开始座标点
    Public StrRedoTime() As String      '重做恢复的时间轴部分
    Public StrUndoLrc() As String       '撤销的歌词部分
    Public StrUndoTime() As String      '撤销的时间轴部分
    Public StrRedoLrc() As String       '重做恢复的歌词部分
    ''' <summary>
    ''' A bound of 300 gives 301 slots, indexes 0 to 300.
    ''' </summary>
    Public LrcChar(300) As String   '时间轴读取缓冲区,把任何时间轴都读取到这里
    Public LrcTimeLine(300) As String       '时间缓冲区,把所有时间轴的时间部分都读取在这
    Public ListItemChanging As Boolean = False  '是否切换了选择行
    Public DoCount As Integer = 0       '保存总共撤销了多少次
    Public UndoTimes As Integer = 0     '可用的撤销次数
    Public SysChange As Boolean = False '工作区域是否有系统发生的变化?
    Public ReadyEncode As System.Text.Encoding = System.Text.Encoding.Default       '默认字符集
    Public AutoSaveSec As Integer = 0       '自动存储时间
    Public ElseProcess As Process
    ''' <summary>
    ''' InitLoad redimensions this array from MaxUndoTimes, so it has MaxUndoTimes + 1 slots.
    ''' </summary>
    Public DoSaving() As SaveDoThings       '撤销存储
    Structure SaveDoThings
        Public TimeCount As Integer
        Public LrcCount As Integer
        Public sTimeLine As String
        Public sLrc As String
    End Structure
    Public IsChanged As Boolean = False
    Public IsClockPlay As Boolean = False
    Public WaitFileName As String
    ''' <summary>
    ''' This stays Nothing until InitLoad sets it, and InitLoad leaves it unset when the TextEncode
    ''' setting is not 0 to 3.
    ''' </summary>
    Public UseCode As System.Text.Encoding
    Structure RecyList
        Public rID As Integer
        Public Dowhat As Integer
    End Structure
End Module
