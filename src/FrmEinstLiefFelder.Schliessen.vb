' On closing, stores the grid's column layout and the form's field values, then closes the preview
' window if it is showing.
Imports PureComponents

Partial Public Class FrmEinstLiefFelder
    Inherits System.Windows.Forms.Form


    Private Sub FrmEinstLiefFelder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        '.. Spaltenlayout sichern für LightGrid
        Dim val As String = ""
        ' The column order is turned into one string so it can be stored as a single program
        ' parameter.
        val = LightGrid_SaveColumnLayoutOrder(DGVFelder)
        Call FBSetProgrammParameter("LAYOUT_ARTIKEL", FBProgramParameterType.STRING, val, "APPPARAMETER", Nothing)

        '.. Formfelder (Settings) schreiben
        Call Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)

        If FrmVorschau.Visible = True Then
            ' Any exception from closing the preview is caught and ignored, so this form's own
            ' closing continues.
            Try
                FrmVorschau.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
