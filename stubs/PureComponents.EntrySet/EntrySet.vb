' Stand-in for the PureComponents EntrySet control library: licence key, shared enums, marks and the style base.
Imports System.ComponentModel

Namespace PureComponents.EntrySet

    ''' <summary>Run-time licence key. The stand-in needs none and only keeps the value.</summary>
    Public Class Licensing
        Public Shared Property RunTimeLicenseKey As String
    End Class

    ''' <summary>Border of a label style (mapped to the WinForms label border).</summary>
    Public Enum BorderStyle
        [Single] = 1
        FixedSingle
        Flat
        FlatFixed
        Sunken
        WhiteLine
    End Enum

    ''' <summary>Fill of buttons and boxes (only kept).</summary>
    Public Enum FillStyle
        Flat = 1
        Style
    End Enum

    ''' <summary>Look of the marks beside an entry field (only kept).</summary>
    Public Class MarkStyle
    End Class

    ''' <summary>Mark beside an entry field (only kept).</summary>
    Public Class Mark
        Public Property Style As MarkStyle
    End Class

    ''' <summary>
    ''' Base of the style objects. Changed is raised with the name of the changed property, so the
    ''' control that owns the style shows the new value at once.
    ''' </summary>
    Public MustInherit Class StyleBase
        Public Event Changed As PropertyChangedEventHandler

        Protected Sub OnChanged(name As String)
            RaiseEvent Changed(Me, New PropertyChangedEventArgs(name))
        End Sub
    End Class

    Friend Module StyleHelper

        ''' <summary>
        ''' Swaps the style a control listens to. The handler is called with the property name ""
        ''' for the new style, which means "apply every value that is set".
        ''' </summary>
        Friend Sub Relink(Of T As StyleBase)(ByRef field As T, value As T, handler As PropertyChangedEventHandler)
            If field IsNot Nothing Then RemoveHandler field.Changed, handler
            field = value
            If value IsNot Nothing Then
                AddHandler value.Changed, handler
                handler(value, New PropertyChangedEventArgs(""))
            End If
        End Sub

        ''' <summary>
        ''' Shows style colours and font on a control. With name "" only the values that are set
        ''' are applied; a single changed property is applied as it is (Empty/Nothing resets it).
        ''' </summary>
        Friend Sub ApplyLook(ctl As Control, name As String, back As Color, fore As Color, fnt As Font)
            If name = "BackColor" OrElse (name = "" AndAlso Not back.IsEmpty) Then
                Try
                    ctl.BackColor = back
                Catch ex As ArgumentException
                    ' the control does not support this colour (e.g. Transparent on a TextBox)
                End Try
            End If
            If name = "ForeColor" OrElse (name = "" AndAlso Not fore.IsEmpty) Then ctl.ForeColor = fore
            If name = "Font" OrElse (name = "" AndAlso fnt IsNot Nothing) Then ctl.Font = fnt
        End Sub

        ''' <summary>
        ''' True for the window system's report of a new window position while the control is sized 0
        ''' (the forms hide fields that way). Under Mono an X window keeps its last size then, and the
        ''' report would give that size back to the control; the control drops it.
        ''' </summary>
        Friend Function ZeroSizeReport(ctl As Control, ByRef m As Message) As Boolean
            Const WM_WINDOWPOSCHANGED As Integer = &H47
            Return m.Msg = WM_WINDOWPOSCHANGED AndAlso (ctl.Width = 0 OrElse ctl.Height = 0)
        End Function

        ''' <summary>WinForms border for a style border; Nothing when none is set.</summary>
        Friend Function WinBorder(b As BorderStyle) As System.Windows.Forms.BorderStyle
            Select Case b
                Case 0 : Return System.Windows.Forms.BorderStyle.None
                Case BorderStyle.Sunken : Return System.Windows.Forms.BorderStyle.Fixed3D
                Case Else : Return System.Windows.Forms.BorderStyle.FixedSingle
            End Select
        End Function
    End Module

End Namespace
