' Lets the user change their own login name and password, both kept as program parameters in the
' "APPPARAMETER" store. On load, the form fills its fields from that store and writes a log entry.
' Each "change" button unlocks its inputs and shows a hidden save button, so a save can only
' happen after its change click. Each save writes the value back and locks the inputs again.
Imports PureComponents.EntrySet.Controls

Public Class FrmEinstAllgBenutzer

    Private Sub FrmEinstAllgBenutzer_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Formularfeld laden und einsetzen
        Pure_Formularfelder_Laden(Me, "APPPARAMETER", Nothing, Nothing)

        Protokoll.WriteEntry("Modul Einstellungen Benutzer wurde aufgerufen", 999)
    End Sub

    Private Sub CmdAnmeldenameChange_Click(sender As Object, e As EventArgs) Handles cmdAnmeldenameChange.Click

        Meldung = "Sicher, dass Sie den Anmeldename ändern wollen?"

        ' No is the default button, so pressing Enter cancels; only Yes unlocks the field.
        Dim reply As DialogResult = MessageBox.Show(Meldung, "Anmeldename ändern?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If reply = DialogResult.No Then
            Exit Sub
        Else
            cmdAnmeldenameSave.Visible = True

            txtSLAnmeldename.ReadOnly = False
            txtSLAnmeldename.Focus()
        End If


    End Sub

    Private Sub CmdPassWordChange_Click(sender As Object, e As EventArgs) Handles cmdPassWordChange.Click

        lblPasswordNew1.Enabled = True
        lblPasswordNew2.Enabled = True
        lblPasswordOld.Enabled = True
        txtPasswordNew1.Enabled = True
        txtPasswordNew2.Enabled = True
        txtPasswordOld.Enabled = True

        cmdPasswordSave.Visible = True

        txtPasswordOld.Focus()


    End Sub

    Private Sub CmdAnmeldenameSave_Click(sender As Object, e As EventArgs) Handles cmdAnmeldenameSave.Click
        ' The field text is written as it stands, even if it is empty.
        FBSetProgrammParameter("SLANMELDENAME", FBProgramParameterType.STRING, txtSLAnmeldename.Text, "APPPARAMETER", Nothing)

        txtSLAnmeldename.ReadOnly = True
        cmdAnmeldenameSave.Visible = False
    End Sub

    Private Sub CmdPasswordSave_Click(sender As Object, e As EventArgs) Handles cmdPasswordSave.Click


        'Prüfen, ob altes Kennwort richtig ist

        If FBGetProgrammParameter("SLKENNWORT", FBProgramParameterType.PASSWORD, "APPPARAMETER", Nothing).ToString <> txtPasswordOld.Text Then
            ' The stored password is read back as text and compared with the old-password entry;
            ' on a mismatch nothing is written.
            MessageBox.Show("Das alte Kennwort stimmt nicht!")
            txtPasswordOld.Focus()
            Exit Sub
        End If

        'Prüfen, ob neue Kennwörter gleich sind

        If txtPasswordNew1.Text <> txtPasswordNew2.Text Then
            MessageBox.Show("Das neue Kennwort wurde nicht in beiden Feldern gleich eingegeben.")
            txtPasswordNew1.Focus()
            Exit Sub
        End If

        ' Reached only after both checks pass; the lock-down below undoes CmdPassWordChange_Click.
        FBSetProgrammParameter("SLKENNWORT", FBProgramParameterType.PASSWORD, txtPasswordNew1.Text, "APPPARAMETER", Nothing)

        lblPasswordNew1.Enabled = False
        lblPasswordNew2.Enabled = False
        lblPasswordOld.Enabled = False
        txtPasswordNew1.Enabled = False
        txtPasswordNew2.Enabled = False
        txtPasswordOld.Enabled = False

        cmdPasswordSave.Visible = False

    End Sub
End Class
