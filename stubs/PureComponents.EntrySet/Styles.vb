' Stand-in for the PureComponents EntrySet control library: the style objects of the controls.
Imports System.ComponentModel

Namespace PureComponents.EntrySet.Controls

    Public Enum ButtonTheme
        Office_2007_Black = 1
    End Enum

    Public Enum DividerOrientation
        Horizontal = 0
        Vertical = 1
    End Enum

    ''' <summary>Theme of a tab control; the designers only set numeric values (only kept).</summary>
    Public Enum TabControlTheme
        [Default] = 0
    End Enum

    ''' <summary>Background colour and font that a style passes on to its control.</summary>
    Public MustInherit Class FarbeSchriftStyle
        Inherits StyleBase
        Private mBack As Color, mFont As Font

        Public Property BackColor As Color
            Get
                Return mBack
            End Get
            Set(value As Color)
                mBack = value : OnChanged("BackColor")
            End Set
        End Property

        Public Property Font As Font
            Get
                Return mFont
            End Get
            Set(value As Font)
                mFont = value : OnChanged("Font")
            End Set
        End Property
    End Class

    ''' <summary>Colours and font of a Label.</summary>
    Public Class LabelStyle
        Inherits FarbeSchriftStyle
        Private mBorder As BorderStyle

        Public Property BorderStyle As BorderStyle
            Get
                Return mBorder
            End Get
            Set(value As BorderStyle)
                mBorder = value : OnChanged("BorderStyle")
            End Set
        End Property
    End Class

    ''' <summary>Colours and font of a Button.</summary>
    Public Class ButtonStyle
        Inherits FarbeSchriftStyle
        Private mFore As Color

        Public Property ForeColor As Color
            Get
                Return mFore
            End Get
            Set(value As Color)
                mFore = value : OnChanged("ForeColor")
            End Set
        End Property

        Public Property FillStyle As FillStyle
        Public Property Theme As ButtonTheme
    End Class

    ''' <summary>Colours and font of an EditBox.</summary>
    Public Class EditBoxStyle
        Inherits FarbeSchriftStyle

        Public Property FillStyle As FillStyle
        Public Property ProgressStyle As ControlProgressStyle
    End Class

    ''' <summary>Progress look of entry fields (only kept).</summary>
    Public Class ControlProgressStyle
        Public Property BackColor As Color
        Public Property FadeColor As Color
    End Class

    ''' <summary>Tooltip look of entry fields (only kept); serializable so that it can live in a .resx.</summary>
    <Serializable>
    Public Class ScreenTip
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property FadeColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
    End Class

    ''' <summary>Label that sticks to an entry field (only kept).</summary>
    Public Class StickyLabel
    End Class

    ''' <summary>Style of a CheckBox or RadioButton; changes of its LabelStyle are passed on as "LabelStyle.&lt;name&gt;".</summary>
    Public Class CheckBoxStyle
        Inherits StyleBase
        Private mLabel As CheckBoxLabelStyle

        Public Sub New()
            LabelStyle = New CheckBoxLabelStyle()
        End Sub

        Public Property CheckStyle As CheckSignStyle

        Public Property LabelStyle As CheckBoxLabelStyle
            Get
                Return mLabel
            End Get
            Set(value As CheckBoxLabelStyle)
                If mLabel IsNot Nothing Then RemoveHandler mLabel.Changed, AddressOf LabelChanged
                mLabel = value
                If value IsNot Nothing Then AddHandler value.Changed, AddressOf LabelChanged
                OnChanged("LabelStyle")
            End Set
        End Property

        Private Sub LabelChanged(sender As Object, e As PropertyChangedEventArgs)
            OnChanged("LabelStyle." & e.PropertyName)
        End Sub
    End Class

    ''' <summary>Look of the check sign (only kept).</summary>
    Public Class CheckSignStyle
    End Class

    ''' <summary>Colours and font of the text of a CheckBox or RadioButton.</summary>
    Public Class CheckBoxLabelStyle
        Inherits FarbeSchriftStyle

        Public Property BorderStyle As BorderStyle
    End Class

    ''' <summary>Look of a ComboBox (only kept).</summary>
    Public Class ComboBoxStyle
        Public Property ListStyle As ComboBoxStyleList
        Public Property ProgressStyle As ControlProgressStyle
    End Class

    Public Class ComboBoxStyleList
        Public Property ItemStyle As ComboBoxStyleListItem
    End Class

    Public Class ComboBoxStyleListItem
    End Class

    ''' <summary>Colour and font of a GroupBox.</summary>
    Public Class GroupBoxStyle
        Inherits FarbeSchriftStyle

        Public Property HeaderStyle As GroupBoxHeaderStyle
    End Class

    Public Class GroupBoxHeaderStyle
    End Class

    Public Class DividerStyle
    End Class

    ''' <summary>Look of tab controls and tab pages (only kept).</summary>
    Public Class TabControlStyle
        Public Property TabButtonStyle As TabButtonStyle
        Public Property Theme As TabControlTheme
        Public Property FadeColor As Color
    End Class

    Public Class TabButtonStyle
        Public Property FillStyle As FillStyle
    End Class

End Namespace
