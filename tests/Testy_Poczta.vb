''' <summary>
''' Tests sending mail over SMTP. Ustaw_SMTP fills in and saves the SMTP settings dialog through the
''' action of Okna. JK_Wyslij_PoczteSMTP then sends an RTF body to a local Serwer_SMTP, which
''' records the login, the commands and the message for the checks. The second test first sends
''' before any settings are saved in it, and checks the registry flag and the JK_Poczta_* fields. It
''' then saves a port that is not a number and expects the failed send to be reported as a Błąd
''' text.
''' </summary>
Public Class Testy_Poczta
    Inherits Test_Bazowy

    ''' <summary>
    ''' The action receives the opened dialog as f. It turns sending back on, fills in the host,
    ''' port and login with authentication, and clicks Zapisz. The port is a string, so a caller can
    ''' pass a value that is not a number.
    ''' </summary>
    Private Shared Sub Ustaw_SMTP(ByVal _Odp As Okna, ByVal _Port As String)
        _Odp.Akcja = Sub(f)
                         Dim Okno As Form_Poczta_SMTP_Ustawienia = f
                         Okno.CheckBox_Wylaczone.Checked = False
                         Okno.TextBox_eMail.Text = "nadawca@firma.example"
                         Okno.TextBox_Host.Text = "localhost"
                         Okno.TextBox_Port.Text = _Port
                         Okno.TextBox_Login.Text = "uzytkownik"
                         Okno.TextBox_Haslo.Text = "Haslo123"
                         Okno.CheckBox_Uwierzytelnianie.Checked = True
                         Okno.Button_Zapisz.PerformClick()
                     End Sub
        ' ShowDialog returns only after the action's Zapisz click closes the dialog, and saving
        ' must close it with OK.
        Assert.Equal(DialogResult.OK, New Form_Poczta_SMTP_Ustawienia().ShowDialog())
    End Sub

    <Fact>
    Public Sub Poczta_SMTP_wysyla_z_zapisanymi_ustawieniami_i_HTML_z_RTF()
        Dim Serwer As New Serwer_SMTP
        Using Odp As New Okna()
            Ustaw_SMTP(Odp, Serwer.Port.ToString)
            ' Cleared so that no later form reaches a lambda whose cast only fits the settings
            ' dialog.
            Odp.Akcja = Nothing
            JK_Wyslij_PoczteSMTP("", "a@firma.example;b@firma.example", "c@firma.example", "Temat", "{\rtf1\ansi Witaj {\b swiecie}\par}", True)
            ' The first recorded text is tolerated, but the send itself must add no message.
            Assert.Empty(Odp.Teksty.Skip(1))
        End Using
        ' The send and the server run apart, so the test waits up to 10 s for the server's end
        ' signal before reading what it recorded.
        Assert.True(Serwer.Koniec.WaitOne(10000))
        Assert.Equal("uzytkownik", Serwer.Login)
        Assert.Equal("Haslo123", Serwer.Haslo)
        Assert.Contains("MAIL FROM:<nadawca@firma.example>", Serwer.Polecenia)
        ' Three recipients: two from the semicolon-separated list and one from the third argument.
        Assert.Equal(3, Serwer.Polecenia.Where(Function(p) p.StartsWith("RCPT TO:")).Count())
        Assert.Contains("Subject: Temat", Serwer.Wiadomosc)
        Assert.Contains("text/html", Serwer.Wiadomosc)
        ' The body is quoted-printable: soft line breaks end in "=".
        Assert.Contains("Witaj <strong>swiecie</strong>", Serwer.Wiadomosc.Replace("=" & vbLf, ""))

        ' Saved settings load back into the dialog, the password among them.
        Using Okno As New Form_Poczta_SMTP_Ustawienia
            ' Show raises Load, which is where the dialog reads the saved settings back.
            Okno.Show()
            Assert.Equal("Haslo123", Okno.TextBox_Haslo.Text)
            Assert.Equal(Serwer.Port.ToString, Okno.TextBox_Port.Text)
            Assert.False(Okno.CheckBox_Wylaczone.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub Poczta_SMTP_wylaczona_przygotowuje_mailto_a_blad_wysylki_pokazuje()
        ' Set to True first, so the assertion below shows that this path resets it.
        JK_Poczta_Stopka = True
        JK_Wyslij_PoczteSMTP("", "a@firma.example", "", "Temat", "Treść", False)
        ' No SMTP settings are saved here, so sending is marked off and the addressee, subject and
        ' body stay in the JK_Poczta_* fields.
        Assert.Equal("True", Rejestr_Odczytaj("SMTP_Wylaczone"))
        Assert.Equal("a@firma.example", JK_Poczta_Adres_Do)
        Assert.Equal("Temat", JK_Poczta_Temat)
        Assert.Equal("Treść", JK_Poczta_Tresc)
        Assert.False(JK_Poczta_Stopka)

        Using Odp As New Okna()
            Ustaw_SMTP(Odp, "brak")
            Odp.Akcja = Nothing
            JK_Wyslij_PoczteSMTP("", "a@firma.example", "", "Temat", "Treść", False)
            ' Two texts: the first, then the send error caused by the port "brak".
            Assert.Equal(2, Odp.Teksty.Count)
            Assert.StartsWith("Błąd|", Odp.Teksty(1))
        End Using
    End Sub
End Class
