' Declares the controls, state and lifetime handling of a Windows Forms window built mostly from
' PureComponents EntrySet controls, with a few standard Forms controls mixed in. The constructor
' runs InitializeComponent, which creates the controls and places them on the form. Because the
' fields are WithEvents, any handler bound with a Handles clause follows a control whenever its
' field is assigned. Four private fields hold form-wide state: a Hashtable and a string whose
' references are fixed once construction ends, and two Boolean flags that start False. Dispose
' frees the component container before the base Form cleans up.
Imports System.Math
Imports SynoNor.DynaState
Imports PureComponents.EntrySet.Lists.DataGridViewExtensions
Imports PureComponents.EntrySet.Lists.ListViewExtensions
Imports PureComponents.EntrySet.Windows

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmEinstLiefFelder
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field stays Nothing until InitializeComponent assigns it, so no code may
    ''' read these controls before the constructor has run.
    ''' </summary>
    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents lblLOKALDATEIFelderVar As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboLOKALDATEIFelderVAR As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblLOKALDATEIFelderQUOTE As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtLOKALDATEIFelderQUOTE As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblLOKALDATEIFelderCode As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboLOKALDATEIFelderCode As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblLOKALDATEIFelderTRENNER As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLokaldateiFelderTyp As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLokaldateiFelder As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkLokaldateiFelderHasHeader As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents cmdPreislisteVorschau As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtLOKALDATEIFelderTRENNER As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents ComboLokaldateiFelderTyp As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents cmdLokaldateiFelder As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtLokaldateiFelder As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtFeldzuweisung As System.Windows.Forms.TextBox
    Friend WithEvents chkFeldNoUpdate As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblVorschau As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdLL_FX As PureComponents.EntrySet.Controls.Button
    Friend WithEvents DGVFelder As PureComponents.EntrySet.Lists.LightGrid
    Friend WithEvents cmdFeldlisteAktualisieren As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblID As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkInaktiv As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblVorschau_Hinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents PanelOben As System.Windows.Forms.Panel
    Friend WithEvents cmdCheckAllForErrors As System.Windows.Forms.Button
    Friend WithEvents lblFeldbeschreibung As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblFeldtyp As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblFeldname As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblZieltabelle As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblFeldlaenge As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdMagicButton As PureComponents.EntrySet.Controls.Button
    Friend WithEvents chkGesperrt As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents cmdArtikUebernehmen As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtArtikUebernehmen As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblArtikUebernehmen As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkUnterschied As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents cmdinaktivsetzen As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtHilfe As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents cmdHilfeAbbruch As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdHilfe As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblArtikUebernehmenVorschau As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdRelations As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblOnlyUpdate As PureComponents.EntrySet.Controls.Label

#Region "variablen"
    ''' <summary>
    ''' ReadOnly fixes only the reference; entries can still be added or removed at any time.
    ''' Hashtable keys and values are typed as Object, so every lookup needs a cast.
    ''' </summary>
    ReadOnly HashSpaltenindex As New Hashtable
    ''' <summary>
    ''' As a ReadOnly field, this can be assigned only here or in a constructor, and the constructor
    ''' shown does not assign it.
    ''' </summary>
    ReadOnly LetztesZielFeld As String = ""
    Dim Ist_Pflichtfeld As Boolean = False
    Dim LupenFeldercheck As Boolean = False

#End Region

    ''' <summary>
    ''' InitializeComponent has to come first so that every control field holds an object before the
    ''' form is shown or used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form dispose even if releasing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose call; when disposing is
            ' False the call comes from finalization, and other managed objects must not be
            ' touched. The Nothing check covers forms where no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
