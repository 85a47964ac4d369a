' Stand-in for the Nevron UI library's plain controls: Windows Forms controls underneath, with
' the Palette and ButtonProperties settings that the programs' designers write.
Namespace Nevron.UI.WinForm.Controls

    Public Enum ColorScheme
        Dark
        Office2007Black
        Red
    End Enum

    Public Enum GroupBoxStyle
        Normal
    End Enum

    Public Class NPalette
        ''' <summary>
        ''' Scheme is stored and never applied in this stub, so every control keeps the standard
        ''' Windows Forms colours, unlike Nevron, whose palette scheme recolours the control.
        ''' </summary>
        Public Property Scheme As ColorScheme
    End Class

    Public Class NButtonProperties
        Public Property BorderOffset As Integer
    End Class

    Public Class NForm
        Inherits Form
        Public ReadOnly Property Palette As New NPalette
        Public Property ShowCaptionImage As Boolean
    End Class

    Public Class NButton
        Inherits Button
        Public ReadOnly Property Palette As New NPalette
    End Class

    Public Class NTextBox
        Inherits TextBox
        Public ReadOnly Property Palette As New NPalette
    End Class

    Public Class NRadioButton
        Inherits RadioButton
        Public ReadOnly Property Palette As New NPalette
        Public ReadOnly Property ButtonProperties As New NButtonProperties
    End Class

    Public Class NCheckBox
        Inherits CheckBox
        Public ReadOnly Property ButtonProperties As New NButtonProperties
    End Class

    Public Class NGroupBox
        Inherits GroupBox
        ''' <summary>
        ''' ImageIndex and Style are only stored, so the group box draws as a plain GroupBox, with
        ''' no image from the index.
        ''' </summary>
        Public Property ImageIndex As Integer
        Public Property Style As GroupBoxStyle
    End Class

    ''' <summary>A horizontal rule across the control's width.</summary>
    Public Class NLineControl
        Inherits Control
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, Height \ 2, Width, Height \ 2)
        End Sub
    End Class

    Public Class NProgressBarProperties
        Private ReadOnly Owner As NProgressBar
        Private ValueField As Integer
        Private TextField As Object
        Private ShowTextField As Boolean

        Friend Sub New(ByVal owner As NProgressBar)
            Me.Owner = owner
        End Sub

        Public Property Value As Integer
            Get
                Return ValueField
            End Get
            Set(ByVal value As Integer)
                ValueField = Math.Max(0, Math.Min(100, value))
                Owner.Invalidate()
            End Set
        End Property

        Public Property Text As Object
            Get
                Return TextField
            End Get
            Set(ByVal value As Object)
                TextField = value
                Owner.Invalidate()
            End Set
        End Property

        Public Property ShowText As Boolean
            Get
                Return ShowTextField
            End Get
            Set(ByVal value As Boolean)
                ShowTextField = value
                Owner.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>A bar filled to Properties.Value percent, with Properties.Text (or the percentage) on it.</summary>
    Public Class NProgressBar
        Inherits Control

        Public ReadOnly Property Properties As NProgressBarProperties

        Public Sub New()
            Properties = New NProgressBarProperties(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.FillRectangle(SystemBrushes.Highlight, 0, 0, Width * Properties.Value \ 100, Height)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            If Properties.ShowText Then
                Dim caption As String = If(Properties.Text Is Nothing, Properties.Value.ToString & "%", Properties.Text.ToString)
                TextRenderer.DrawText(e.Graphics, caption, Font, ClientRectangle, ForeColor)
            End If
        End Sub
    End Class

End Namespace
