''' <summary>
''' Tests the licence logic: reading a cached licence from the registry, the DEMO fallback, the
''' Autor window, and Drukuj_Raport with and without a report file. Each test stores its settings
''' first. Report tests check the text of the Form_Drukuj viewer.
''' </summary>
Public Class Testy_Licencja
    Inherits Test_Bazowy

    ''' <summary>
    ''' Both values are stored encoded with JK_Kr: the licence under Parametry and the time of the
    ''' last check under Parametry1.
    ''' </summary>
    Private Shared Sub Zapamietana_Licencja(ByVal _Licencja As String, ByVal _Sprawdzono As String)
        Rejestr_Zapisz("Parametry", JK_Kr(_Licencja, True))
        Rejestr_Zapisz("Parametry1", JK_Kr(_Sprawdzono, True))
    End Sub

    <Fact>
    Public Sub Okno_Autor_pokazuje_licencje_drukuje_umowe_i_otwiera_adres()
        _Wspolpraca_Z_Optima = False
        ' The part before ";" is the edition, with number 2. The part after it is the company and
        ' expiry date. The year-2000 check time is long past.
        Zapamietana_Licencja("PREMIUM 2;Firma Testowa 2099-12-31", "2000-01-01 00:00:00")
        ' A Licencja.rpt in the program folder shows the print button. Once it is deleted, the
        ' second window hides it.
        IO.File.WriteAllText(IO.Path.Combine(Folder, "Licencja.rpt"), "raport")
        Rejestr_Zapisz("Serwer_Integrated_Security", True)
        Using Okno As New Form_Autor
            Okno.Show()
            Assert.Equal("licencja w wersji PREMIUM 2 udzielona dla : ", Okno.Label1.Text)
            Assert.Equal("Firma Testowa", Okno.Label_Licencja.Text)
            Assert.Equal("2099-12-31", Okno.Label_Data.Text.Trim)
            Assert.Equal(2, _Licencja_WersjaNr)
            Okno.Button_Drukuj.PerformClick()
            Dim Podglad = Application.OpenForms.OfType(Of Form_Drukuj).Single()
            Assert.Contains("Licencja.rpt", Podglad.CrystalReportViewer1.Text)
            Podglad.Close()
            ' The handler is private, so it is called through reflection, with Nothing as its
            ' event arguments.
            GetType(Form_Autor).GetMethod("LinkLabel_EMAIL_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Okno, {Okno, Nothing})
            Assert.Equal("biuro@softhouse.example", JK_Poczta_Adres_Do)
        End Using
        IO.File.Delete(IO.Path.Combine(Folder, "Licencja.rpt"))
        Using Okno As New Form_Autor
            Okno.Show()
            Assert.False(Okno.Button_Drukuj.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Licencja_bez_serwera_i_zapamietanej_to_DEMO()
        _Wspolpraca_Z_Optima = False
        ' A preset value, to show that JK_Licencja replaces it with DEMO.
        _Licencja_Data = "2099-12-31"
        JK_Licencja(False)
        Assert.Equal("DEMO", _Licencja_Data)
        Assert.Equal("Wersja NIE jest zarejestrowana !", _Licencja_Text)
        Assert.Equal("STANDARD", _Licencja_Wersja)
        Using Odp As New Okna()
            ' In DEMO, JK_Czy_Demo returns True and opens the Autor window once.
            Assert.True(JK_Czy_Demo())
            Assert.Equal("Autor", Odp.Tekst())
        End Using
    End Sub

    <Fact>
    Public Sub Licencja_zapamietana_gdy_serwer_odmawia_a_swieza_nie_pyta_serwera()
        Zapamietana_Licencja("Firma Bez Wersji 2099-12-31", "2000-01-01 00:00:00")
        JK_Licencja(False)
        ' With no ";" in the licence, the edition is STANDARD and the whole name before the date
        ' is the licence text.
        Assert.Equal("STANDARD", _Licencja_Wersja)
        Assert.Equal("Firma Bez Wersji", _Licencja_Text)
        Using Odp As New Okna()
            Assert.False(JK_Czy_Demo())
            Assert.Empty(Odp.Teksty)
        End Using
        ' Checked today and not expired: the cached values stay as they are.
        Zapamietana_Licencja("Inna Firma 2099-12-31", Format(Now, "yyyy-MM-dd HH:mm:ss"))
        JK_Licencja(False)
        Assert.Equal("Firma Bez Wersji", _Licencja_Text)
    End Sub

    <Fact>
    Public Sub Drukuj_Raport_pokazuje_plik_formule_i_parametry_a_bez_pliku_komunikat()
        IO.File.WriteAllText(IO.Path.Combine(Folder, "Raport_Testowy.rpt"), "raport")
        Rejestr_Zapisz("Serwer_Integrated_Security", False)
        Rejestr_Zapisz("Serwer_Haslo", JK_Kr("tajne", True))
        ' Each parameter is a name-value pair. The viewer lists them as "name = value" after the
        ' path and the selection formula.
        Drukuj_Raport("Raport_Testowy.rpt", "{Tabela.Pole} = 1", New Object() {New Object() {"Od", "2024-01-01"}, New Object() {"Ile", 5}})
        Dim Podglad = Application.OpenForms.OfType(Of Form_Drukuj).Single()
        Assert.True(Podglad.CrystalReportViewer1.Visible)
        Assert.Equal("Raport: " & Folder & "\Raport_Testowy.rpt" & vbCrLf & "Formuła wyboru: {Tabela.Pole} = 1" & vbCrLf & "Od = 2024-01-01" & vbCrLf & "Ile = 5", Podglad.CrystalReportViewer1.Text)
        Podglad.Close()
        Using Odp As New Okna()
            Drukuj_Raport("Brak.rpt", "", Nothing)
            ' A missing file gives only an error message, with no viewer opened.
            Assert.Equal("Błąd|Brak pliku raportu : Brak.rpt.", Odp.Tekst())
            Assert.Empty(Application.OpenForms.OfType(Of Form_Drukuj))
        End Using
    End Sub
End Class
