''' <summary>
''' Changes an operator's password in the JK_Operatorzy table, in this program's row
''' (Aplikacja = AssemblyName). The password is kept through JK_Kr.
''' </summary>
Public Class Form_Zmiana_Hasla

    ''' <summary>
    ''' Only hooks the shared JK_MouseEnter and JK_MouseLeave hover handlers onto both buttons, as
    ''' the SMTP settings form does.
    ''' </summary>
    Private Sub Form_Zmiana_Hasla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler Button_Zapisz.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zapisz.MouseLeave, AddressOf JK_MouseLeave
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_MouseLeave
    End Sub

    Private Sub Button_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click
        ' The new password and its repeat are compared exactly as typed, without trimming, while
        ' the operator name below is trimmed.
        If TextBox_Haslo_Nowe.Text <> TextBox_Haslo_Nowe2.Text Then
            Komunikat("Czerwone", "ICO_Uwaga", "Zmiana hasła", "Nowe hasło i jego powtórzenie różnią się.", "", "ICO_OK", "", "")
            Exit Sub
        End If
        ' The old password is part of the condition, so a wrong one changes no row.
        Dim Polecenie As New SqlClient.SqlCommand("UPDATE " & pom_shema & ".JK_Operatorzy SET Haslo = @Nowe WHERE Aplikacja = @Aplikacja AND Operator = @Operator AND Haslo = @Stare", Connection_Baza)
        ' Both passwords pass through JK_Kr in the same direction, so the old one is checked by
        ' matching its encoded form against the stored column, never by decoding the stored value.
        Polecenie.Parameters.AddWithValue("@Nowe", JK_Kr(TextBox_Haslo_Nowe.Text, True))
        Polecenie.Parameters.AddWithValue("@Aplikacja", My.Application.Info.AssemblyName)
        Polecenie.Parameters.AddWithValue("@Operator", TextBox_Operator.Text.Trim)
        Polecenie.Parameters.AddWithValue("@Stare", JK_Kr(TextBox_Haslo_Stare.Text, True))
        Try
            If Polecenie.ExecuteNonQuery() = 0 Then
                Komunikat("Czerwone", "ICO_Uwaga", "Zmiana hasła", "Błędny operator lub stare hasło.", "", "ICO_OK", "", "")
                Exit Sub
            End If
        Catch ex As Exception
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", Komunikat_Podziel(ex.Message), "", "ICO_OK", "", "")
            Exit Sub
        End Try
        Komunikat("Zielone", "ICO_Informacja", "Zmiana hasła", "Hasło zostało zmienione.", "", "ICO_OK", "", "")
        ' If the form was opened with ShowDialog, this closes it and returns OK; every failure
        ' path above leaves DialogResult unset, so the form stays open for another try.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
