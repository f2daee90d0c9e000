''' <summary>
''' Checks small helpers one at a time: comparisons, the DBNull default, comma to dot, the JK_Kr
''' encoding and its round trip, registry reads and writes, the interface language, voice prompts
''' and the hover background.
''' </summary>
Public Class Testy_Funkcje
    Inherits Test_Bazowy

    <Fact>
    Public Sub Pomocnicze_JK_MAX_MIN_Null_Przecinek_Kr()
        Assert.Equal(5, JK_MAX(3, 5))
        Assert.Equal(3, JK_MIN(3, 5))
        Assert.Equal("b", JK_MAX("a", "b"))
        Assert.Equal(0, JK_Null(DBNull.Value, 0))
        ' Only DBNull is replaced by the default. Nothing stays Nothing.
        Assert.Null(JK_Null(Nothing, 0))
        Assert.Equal("3.14", JK_Przecinek_To_Kropka("3,14"))
        ' Every comma becomes a dot, not just the first.
        Assert.Equal("1.000.5", JK_Przecinek_To_Kropka(CObj("1,000,5")))
        Assert.Equal("P6", JK_Kr("AB", True))
        ' Decoding an encoded string must give back the text, spaces included.
        Assert.Equal("haslo z odstepem", JK_Kr(JK_Kr("haslo z odstepem", True), False))
    End Sub

    <Fact>
    Public Sub Rejestr_zapisuje_odczytuje_i_dopisuje_tylko_brakujace()
        Assert.False(Rejestr_Czy_jest("Klucz"))
        Assert.Null(Rejestr_Odczytaj("Klucz"))
        Rejestr_Zapisz("Klucz", True)
        Assert.True(Rejestr_Czy_jest("Klucz"))
        Assert.Equal("True", Rejestr_Odczytaj("Klucz"))
        ' An existing key keeps its value. Only a missing key gets the default.
        Rejestr_CzyJest_DopiszJakNieMa("Klucz", "Inna")
        Rejestr_CzyJest_DopiszJakNieMa("Nowy", "Domyślna")
        Assert.Equal("True", Rejestr_Odczytaj("Klucz"))
        Assert.Equal("Domyślna", Rejestr_Odczytaj("Nowy"))
    End Sub

    <Fact>
    Public Sub Jezyk_interfejsu_zapisuje_wybor_a_Oddaj_zwraca_tekst()
        JK_Jezyk_Interfejsu_Ustaw(JK_Jezyk_Interfejsu_Enum.RU)
        Assert.Equal("RU", Rejestr_Odczytaj("Jezyk_Interfejsu"))
        ' With RU chosen, this key still comes back as the same text.
        Assert.Equal("Zamknij", JK_Jezyk_Interfejsu_Oddaj("Zamknij"))
    End Sub

    <Fact>
    Public Sub Powiedz_odtwarza_komunikaty_glosowe()
        JK_Powiedz(True)
        JK_Powiedz(False)
        JK_Powiedz_Co(Global.JK_Biblioteka_1.My.Resources.Resources.Rozpoczynam, True)
        ' Passes as long as no exception is thrown.
        JK_Powiedz_Co(Global.JK_Biblioteka_1.My.Resources.Resources.Zakokonczylem, False)
    End Sub

    <Fact>
    Public Sub Najechanie_myszka_zmienia_tlo_przycisku()
        Dim Przycisk As New Button
        JK_MouseEnter(Przycisk, EventArgs.Empty)
        Assert.NotNull(Przycisk.BackgroundImage)
        ' Each Tag value (none, True, False) must still leave a background image.
        For Each Znacznik In {Nothing, True, False}
            Przycisk.BackgroundImage = Nothing
            Przycisk.Tag = Znacznik
            JK_MouseLeave(Przycisk, EventArgs.Empty)
            Assert.NotNull(Przycisk.BackgroundImage)
        Next
    End Sub
End Class
