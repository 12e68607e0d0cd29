' Stand-in for the PureComponents EntrySet control library: the entry controls, built on the WinForms controls.
Imports System.ComponentModel

Namespace PureComponents.EntrySet.Controls

    ''' <summary>Label whose Style sets background, font and border.</summary>
    Public Class Label
        Inherits System.Windows.Forms.Label
        Implements ISupportInitialize
        Private mStyle As LabelStyle

        Public Sub New()
            Style = New LabelStyle()
        End Sub

        Public Property Style As LabelStyle
            Get
                Return mStyle
            End Get
            Set(value As LabelStyle)
                Relink(mStyle, value, AddressOf OnStyle)
            End Set
        End Property

        Private Sub OnStyle(sender As Object, e As PropertyChangedEventArgs)
            ApplyLook(Me, e.PropertyName, mStyle.BackColor, Color.Empty, mStyle.Font)
            If e.PropertyName = "BorderStyle" OrElse (e.PropertyName = "" AndAlso mStyle.BorderStyle <> 0) Then
                MyBase.BorderStyle = WinBorder(mStyle.BorderStyle)
            End If
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            If Not ZeroSizeReport(Me, m) Then MyBase.WndProc(m)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
            mAnker.Merken()
        End Sub

        ' See Ankerabstand.
        Private ReadOnly mAnker As New Ankerabstand(Me)
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            mAnker.Skalieren(factor)
        End Sub
        Protected Overrides Sub SetVisibleCore(value As Boolean)
            If value AndAlso Not Visible Then mAnker.Anlegen()
            MyBase.SetVisibleCore(value)
        End Sub
    End Class

    ''' <summary>Push button whose Style sets colours and font.</summary>
    Public Class Button
        Inherits System.Windows.Forms.Button
        Implements ISupportInitialize
        Private mStyle As ButtonStyle

        Public Sub New()
            Style = New ButtonStyle()
            ' Mono's button leaves out a text line that does not fit completely, so buttons lower
            ' than about 22 pixels showed no text; the line is drawn cut instead, as on Windows.
            Dim f As Reflection.FieldInfo = GetType(ButtonBase).GetField("text_format_flags", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If f IsNot Nothing Then f.SetValue(Me, CType(f.GetValue(Me), TextFormatFlags) And Not TextFormatFlags.TextBoxControl)
        End Sub

        Public Property Description As String

        Public Property Style As ButtonStyle
            Get
                Return mStyle
            End Get
            Set(value As ButtonStyle)
                Relink(mStyle, value, AddressOf OnStyle)
            End Set
        End Property

        Private Sub OnStyle(sender As Object, e As PropertyChangedEventArgs)
            ApplyLook(Me, e.PropertyName, mStyle.BackColor, mStyle.ForeColor, mStyle.Font)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
            mAnker.Merken()
        End Sub

        ' See Ankerabstand.
        Private ReadOnly mAnker As New Ankerabstand(Me)
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            mAnker.Skalieren(factor)
        End Sub
        Protected Overrides Sub SetVisibleCore(value As Boolean)
            If value AndAlso Not Visible Then mAnker.Anlegen()
            MyBase.SetVisibleCore(value)
        End Sub
    End Class

    ''' <summary>Button that is only switched on and off by the program.</summary>
    Public Class CommandButton
        Inherits System.Windows.Forms.Button
    End Class

    ''' <summary>Text entry field (a TextBox) whose Style sets background and font.</summary>
    Public Class EditBox
        Inherits System.Windows.Forms.TextBox
        Implements ISupportInitialize
        Private mStyle As EditBoxStyle

        Public Sub New()
            Style = New EditBoxStyle()
        End Sub

        Public Property Description As String
        Public Property HintText As String
        Public Property ScreenTip As ScreenTip
        Public Property StickyLabel As StickyLabel
        ''' <summary>
        ''' HintText, ScreenTip, StickyLabel, LeftMark and RightMark are only stored in this stub:
        ''' the empty field shows no hint text, and no tip, label or mark is drawn. The EntrySet
        ''' EditBox, in contrast, shows HintText while the field is empty.
        ''' </summary>
        Public Property LeftMark As Mark = New Mark()
        Public Property RightMark As Mark = New Mark()

        Public Property Style As EditBoxStyle
            Get
                Return mStyle
            End Get
            Set(value As EditBoxStyle)
                Relink(mStyle, value, AddressOf OnStyle)
            End Set
        End Property

        Private Sub OnStyle(sender As Object, e As PropertyChangedEventArgs)
            ApplyLook(Me, e.PropertyName, mStyle.BackColor, Color.Empty, mStyle.Font)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            If Not ZeroSizeReport(Me, m) Then MyBase.WndProc(m)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Check box whose Style.LabelStyle sets background and font.</summary>
    Public Class CheckBox
        Inherits System.Windows.Forms.CheckBox
        Implements ISupportInitialize
        Private mStyle As CheckBoxStyle

        Public Sub New()
            Style = New CheckBoxStyle()
        End Sub

        Public Property Description As String

        Public Property Style As CheckBoxStyle
            Get
                Return mStyle
            End Get
            Set(value As CheckBoxStyle)
                Relink(mStyle, value, AddressOf OnStyle)
            End Set
        End Property

        Private Sub OnStyle(sender As Object, e As PropertyChangedEventArgs)
            ApplyLabelStyle(Me, mStyle, e.PropertyName)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
            mAnker.Merken()
        End Sub

        ' See Ankerabstand.
        Private ReadOnly mAnker As New Ankerabstand(Me)
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            mAnker.Skalieren(factor)
        End Sub
        Protected Overrides Sub SetVisibleCore(value As Boolean)
            If value AndAlso Not Visible Then mAnker.Anlegen()
            MyBase.SetVisibleCore(value)
        End Sub
    End Class

    ''' <summary>Radio button whose Style.LabelStyle sets background and font.</summary>
    Public Class RadioButton
        Inherits System.Windows.Forms.RadioButton
        Implements ISupportInitialize
        Private mStyle As CheckBoxStyle

        Public Sub New()
            Style = New CheckBoxStyle()
        End Sub

        Public Property Description As String

        Public Property Style As CheckBoxStyle
            Get
                Return mStyle
            End Get
            Set(value As CheckBoxStyle)
                Relink(mStyle, value, AddressOf OnStyle)
            End Set
        End Property

        Private Sub OnStyle(sender As Object, e As PropertyChangedEventArgs)
            ApplyLabelStyle(Me, mStyle, e.PropertyName)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Friend Module CheckStyleHelper
        ''' <summary>Applies the label part of a CheckBoxStyle ("LabelStyle" = all, "LabelStyle.X" = one value).</summary>
        Friend Sub ApplyLabelStyle(ctl As Control, style As CheckBoxStyle, name As String)
            Dim ls As CheckBoxLabelStyle = style.LabelStyle
            If ls Is Nothing Then Return
            If name = "" OrElse name = "LabelStyle" Then
                name = ""
            ElseIf name.StartsWith("LabelStyle.") Then
                name = name.Substring(11)
            Else
                Return
            End If
            ApplyLook(ctl, name, ls.BackColor, Color.Empty, ls.Font)
        End Sub
    End Module

    ''' <summary>Drop-down list; ReadOnly allows only the list entries.</summary>
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox
        Implements ISupportInitialize

        Public Property Description As String
        Public Property ScreenTip As ScreenTip
        Public Property StickyLabel As StickyLabel
        Public Property LeftMark As Mark = New Mark()
        Public Property RightMark As Mark = New Mark()
        Public Property Style As ComboBoxStyle = New ComboBoxStyle()

        ''' <summary>Number of entries the open list shows.</summary>
        Public Property DropDownVisibleItems As Integer
            Get
                Return MaxDropDownItems
            End Get
            Set(value As Integer)
                MaxDropDownItems = Math.Max(1, Math.Min(100, value))
            End Set
        End Property

        ''' <summary>True: no free text, only a list entry can be chosen.</summary>
        Public Property [ReadOnly] As Boolean
            Get
                Return DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            End Get
            Set(value As Boolean)
                DropDownStyle = If(value, System.Windows.Forms.ComboBoxStyle.DropDownList, System.Windows.Forms.ComboBoxStyle.DropDown)
            End Set
        End Property

        ''' <summary>With ReadOnly a text that is no list entry (e.g. "") leaves no entry chosen.</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                If DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList AndAlso FindStringExact(If(value, "")) < 0 Then
                    SelectedIndex = -1
                Else
                    MyBase.Text = value
                End If
            End Set
        End Property

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Group box whose Style sets background and font.</summary>
    Public Class GroupBox
        Inherits System.Windows.Forms.GroupBox
        Implements ISupportInitialize
        Private mStyle As GroupBoxStyle

        Public Sub New()
            Style = New GroupBoxStyle()
        End Sub

        Public Property Style As GroupBoxStyle
            Get
                Return mStyle
            End Get
            Set(value As GroupBoxStyle)
                Relink(mStyle, value, AddressOf OnStyle)
            End Set
        End Property

        Private Sub OnStyle(sender As Object, e As PropertyChangedEventArgs)
            ApplyLook(Me, e.PropertyName, mStyle.BackColor, Color.Empty, mStyle.Font)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Etched separator line, horizontal or vertical through the middle of the control.</summary>
    Public Class Divider
        Inherits Control
        Implements ISupportInitialize
        Private mOrientation As DividerOrientation

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        Public Property Style As DividerStyle

        Public Property Orientation As DividerOrientation
            Get
                Return mOrientation
            End Get
            Set(value As DividerOrientation)
                mOrientation = value : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mOrientation = DividerOrientation.Vertical Then
                Dim x As Integer = Width \ 2
                e.Graphics.DrawLine(SystemPens.ControlDark, x, 0, x, Height)
                e.Graphics.DrawLine(SystemPens.ControlLightLight, x + 1, 0, x + 1, Height)
            Else
                Dim y As Integer = Height \ 2
                e.Graphics.DrawLine(SystemPens.ControlDark, 0, y, Width, y)
                e.Graphics.DrawLine(SystemPens.ControlLightLight, 0, y + 1, Width, y + 1)
            End If
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Tab control; Pages.AddRange adds the pages that are not in it yet.</summary>
    Public Class TabControl
        Inherits System.Windows.Forms.TabControl
        Implements ISupportInitialize

        Public Sub New()
            Pages = New PageCollection(Me)
        End Sub

        Public ReadOnly Property Pages As PageCollection
        Public Property Style As TabControlStyle

        Public Class PageCollection
            Private ReadOnly mOwner As TabControl

            Friend Sub New(owner As TabControl)
                mOwner = owner
            End Sub

            Public Sub AddRange(pages As TabPage())
                For Each p As TabPage In pages
                    If Not mOwner.TabPages.Contains(p) Then mOwner.TabPages.Add(p)
                Next
            End Sub
        End Class

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TabPage
        Inherits System.Windows.Forms.TabPage
        Implements ISupportInitialize

        Public Property Style As TabControlStyle

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Progress bar; accepts a transparent background (shown as the parent's).</summary>
    Public Class SystemProgressBar
        Inherits ProgressBar
        Implements ISupportInitialize

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Focus highlighting of a form's entry fields (settings only kept).</summary>
    Public Class ControlHighlight
        Inherits Component
        Implements ISupportInitialize

        ''' <summary>
        ''' FocusBackColor, DescriptionControl and HostingForm are only held here, and no handler is
        ''' hooked to HostingForm's controls, so focusing an entry field changes neither its
        ''' background nor DescriptionControl. The EntrySet component, unlike this stub, colours the
        ''' focused field with FocusBackColor.
        ''' </summary>
        Public Property DescriptionControl As Control
        Public Property FocusBackColor As Color
        Public Property HostingForm As Form

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
