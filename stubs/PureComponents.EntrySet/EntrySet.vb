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

    ''' <summary>
    ''' Mono lays out only visible controls and later measures the anchor distances of a hidden
    ''' one from its old place, so a control that is hidden while its form grows (the preview
    ''' value and the relations button of the settings pages) would show at its old place. So a
    ''' control keeps its designer distances to the right and bottom edge (from EndInit, scaled
    ''' with the form) and is put there again each time it is shown, shifted as far as the visible
    ''' controls anchored to the same edge have been shifted from their designer distances.
    ''' </summary>
    Friend Class Ankerabstand
        Private Shared ReadOnly Alle As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Control, Ankerabstand)
        Private ReadOnly ctl As Control
        Private rechts As Single = -1
        Private unten As Single = -1

        Friend Sub New(c As Control)
            ctl = c
            Alle.Add(c, Me)
        End Sub

        Friend Sub Merken()
            If ctl.Parent Is Nothing Then Return
            rechts = ctl.Parent.ClientSize.Width - ctl.Right
            unten = ctl.Parent.ClientSize.Height - ctl.Bottom
        End Sub

        Friend Sub Skalieren(f As SizeF)
            rechts *= f.Width
            unten *= f.Height
        End Sub

        Friend Sub Anlegen()
            If ctl.Parent Is Nothing OrElse unten < 0 OrElse rechts < 0 Then Return
            Dim c As Size = ctl.Parent.ClientSize
            Dim a As AnchorStyles = ctl.Anchor
            Dim r As Single = rechts, u As Single = unten
            Dim rGefunden, uGefunden As Boolean
            For Each s As Control In ctl.Parent.Controls
                Dim n As Ankerabstand = Nothing
                If s Is ctl OrElse Not s.Visible OrElse Not Alle.TryGetValue(s, n) OrElse n.unten < 0 Then Continue For
                If Not rGefunden AndAlso (s.Anchor And (AnchorStyles.Left Or AnchorStyles.Right)) = AnchorStyles.Right Then
                    r += (c.Width - s.Right) - n.rechts
                    rGefunden = True
                End If
                If Not uGefunden AndAlso (s.Anchor And (AnchorStyles.Top Or AnchorStyles.Bottom)) = AnchorStyles.Bottom Then
                    u += (c.Height - s.Bottom) - n.unten
                    uGefunden = True
                End If
            Next
            Dim b As Rectangle = ctl.Bounds
            If (a And AnchorStyles.Right) <> 0 Then
                If (a And AnchorStyles.Left) <> 0 Then b.Width = c.Width - CInt(r) - b.X Else b.X = c.Width - CInt(r) - b.Width
            End If
            If (a And AnchorStyles.Bottom) <> 0 Then
                If (a And AnchorStyles.Top) <> 0 Then b.Height = c.Height - CInt(u) - b.Y Else b.Y = c.Height - CInt(u) - b.Height
            End If
            If b.Width > 0 AndAlso b.Height > 0 AndAlso b <> ctl.Bounds Then ctl.Bounds = b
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
