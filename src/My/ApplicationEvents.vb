Namespace My
    ' Ein Ausnahmefehler, den nichts abfängt, wird protokolliert und, wenn auf der Mail-Seite
    ' eingestellt, gemailt; danach endet das Programm.
    Partial Friend Class MyApplication
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Ausnahmefehler_Melden(e.Exception)
            MessageBox.Show("Ein unerwarteter Fehler ist aufgetreten:" & vbNewLine & e.Exception.Message & vbNewLine & "Das Programm wird beendet.",
                            "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Programm_Beenden()
        End Sub

        ' Normales Ende (das Hauptfenster schließt FrmSplashScreen, das Startformular): nach dem
        ' FormClosing des Hauptfensters, das seine Lage speichert, wird aufgeräumt.
        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown
            Programm_Beenden()
        End Sub
    End Class
End Namespace
