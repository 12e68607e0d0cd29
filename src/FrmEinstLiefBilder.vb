' Designer-generated form fields for labels, dividers, buttons, a web browser, a checkbox and text
' boxes whose names refer to image names and local image file names, plus one private text box
' reference. Construction and disposal follow the standard Windows Forms pattern, and the
' container of components is released before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmEinstLiefBilder
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this partial class attach to each control's events.
    ''' </summary>
    Friend WithEvents lblBildname5 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblBildname6 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswimagename4 As System.Windows.Forms.TextBox
    Friend WithEvents txtswimagelocalfilename6 As System.Windows.Forms.TextBox
    Friend WithEvents lblBildname4 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswimagelocalfilename4 As System.Windows.Forms.TextBox
    Friend WithEvents lblBild4 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblBildDateiname4 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblBild5 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblBildDateiname5 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswimagelocalfilename5 As System.Windows.Forms.TextBox
    Friend WithEvents Divider3 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents Divider6 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents cmdWebBildVorschau As PureComponents.EntrySet.Controls.Button
    Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents lblWebbrowser As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdFX_LL As PureComponents.EntrySet.Controls.Button
    Friend WithEvents chkLokalDateiBilderWieFeldliste As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblBildname2 As PureComponents.EntrySet.Controls.Label

    ''' <summary>
    ''' Not declared WithEvents, so no Handles clause binds to it; it starts as Nothing.
    ''' </summary>
    Private MarkierteTextbox As System.Windows.Forms.TextBox

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if releasing the container throws.
        Try
            ' Only the explicit disposal path releases the container, and it is skipped when no
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
