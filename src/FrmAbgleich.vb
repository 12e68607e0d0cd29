' A partial WinForms dialog: it declares the controls it uses (buttons, checkboxes, a grid, a
' progress bar, a timer and three background workers), five string lists for statistics, a counter
' starting at 20, and a creation timestamp. The constructor builds the controls through
' InitializeComponent. Dispose frees the designer's component container before the base form.
Imports PureComponents.EntrySet
Imports System.Threading
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAbgleich
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdZwischenablage As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblStartparameter As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkSyncDownload As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents chkSyncArtikel As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents DGVStatus As System.Windows.Forms.DataGridView
    Friend WithEvents lblAbgleichStart As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdStartAbgleich As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdAbbruch As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblPBar1 As System.Windows.Forms.Label
    Friend WithEvents PBar1 As PureComponents.EntrySet.Controls.SystemProgressBar
    Friend WithEvents TimerStartAbgleich As System.Windows.Forms.Timer
    ''' <summary>
    ''' Because these workers are declared WithEvents, handler methods with Handles clauses attach
    ''' to whatever worker is assigned to the field.
    ''' </summary>
    Friend WithEvents BGWDownload As System.ComponentModel.BackgroundWorker
    Friend WithEvents BGWSyncPreise As System.ComponentModel.BackgroundWorker
    Friend WithEvents BGWShopCache_Leeren As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblStatistik As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtStatistik As System.Windows.Forms.TextBox
    Friend WithEvents lblDEMO As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ImageListLetter As System.Windows.Forms.ImageList

    ''' <summary>
    ''' Starts at 20. Nothing in this file reads or changes it.
    ''' </summary>
    Private StartCounter As Integer = 20
    ''' <summary>
    ''' Each list starts empty and is created per form instance by its field initializer, before the
    ''' constructor body runs.
    ''' </summary>
    Private Statistik_NeueArtikel As New List(Of String)
    Private Statistik_GeänderteArtikel As New List(Of String)
    Private Statistik_NichtUebernehmen As New List(Of String)
    Private Statistik_unveränderteArtikel As New List(Of String)
    Private Statistik_zusperrendeArtikel As New List(Of String)

    ''' <summary>
    ''' DateAndTime.Timer gives seconds since midnight as a Double. For example, 09:00:00 yields
    ''' 32400. It is captured once, when the instance is created.
    ''' </summary>
    Private Startzeit_Vorgang As Double = DateAndTime.Timer

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block means the base form is still disposed if components.Dispose throws.
        Try
            ' When disposing is False, Dispose was reached from the finalizer, so managed
            ' components are skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
