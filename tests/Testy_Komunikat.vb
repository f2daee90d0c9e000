''' <summary>
''' Tests the Komunikat dialog through Okna. Akcja reads the shown dialog before answering, because
''' it is gone afterwards. The tests also cover the OK and mail buttons of a Form_Komunikat shown
''' directly, and how Komunikat_Podziel splits long text.
''' </summary>
Public Class Testy_Komunikat
    Inherits Test_Bazowy

    <Fact>
    Public Sub Komunikat_zwraca_wynik_okna_z_tekstem_i_przyciskami()
        Dim Stan As String = ""
        Using Odp As New Okna(DialogResult.Cancel)
            ' The dialog is disposed once it closes, so it is read while shown.
            Odp.Akcja = Sub(f)
                            Dim Okno As Form_Komunikat = f
                            ' Records the OK text, whether both buttons are visible, and whether
                            ' the Cancel button and the picture have images.
                            Stan = Okno.OK_Button.Text & " " & (Okno.OK_Button.Visible And Okno.Cancel_Button.Visible) & " " & (Not IsNothing(Okno.Cancel_Button.Image)) & " " & (Not IsNothing(Okno.PictureBox1.Image))
                            Odp.Zamknij(f)
                        End Sub
            Dim Wynik = Komunikat("Zielone", "ICO_Pytanie", "Pytanie", "Pierwsza|Druga", "Tak", "ICO_OK", "Nie", "ICO_Zamknij")
            Assert.Equal(DialogResult.Cancel, Wynik)
            ' The "|" in the text argument becomes a line break in the label. Okna notes the title
            ' and text as "title|text".
            Assert.Equal("Pytanie|Pierwsza" & vbCrLf & "Druga", Odp.Teksty.Single())
            Assert.Equal("Tak True True True", Stan)
        End Using
    End Sub

    <Fact>
    Public Sub Komunikat_bez_tekstu_i_ikony_ukrywa_przycisk_a_nieznany_klucz_nie_daje_obrazka()
        Dim Stan As String = ""
        Using Odp As New Okna()
            Odp.Akcja = Sub(f)
                            Dim Okno As Form_Komunikat = f
                            Stan = Okno.OK_Button.Visible & " " & Okno.Cancel_Button.Visible & " " & IsNothing(Okno.PictureBox1.Image)
                            ' Cancel is pressed directly, so the result is Cancel even though
                            ' Okna's answer defaults to OK.
                            Okno.Cancel_Button.PerformClick()
                        End Sub
            ' Empty OK text and icon hide the OK button, and an unknown icon key leaves the
            ' picture empty.
            Assert.Equal(DialogResult.Cancel, Komunikat("", "ICO_Nieznana", "T", "x", "", "", "", "ICO_OK"))
            Assert.Equal("False True True", Stan)
        End Using
    End Sub

    <Fact>
    Public Sub Przycisk_OK_zamyka_z_wynikiem_OK_a_przycisk_poczty_przygotowuje_zgloszenie()
        Dim Okno As New Form_Komunikat
        Okno.Label1.Text = "Linia 1" & vbCrLf & "Linia 2"
        Okno.Show()
        ' Shown without ShowDialog, so only DialogResult is checked.
        Okno.OK_Button.PerformClick()
        Assert.Equal(DialogResult.OK, Okno.DialogResult)

        _Wspolpraca_Z_Optima = False
        Okno = New Form_Komunikat
        Okno.Label1.Text = "Linia 1" & vbCrLf & "Linia 2"
        Okno.Show()
        Okno.Button_WyslijPoczte.PerformClick()
        Assert.Equal("support@vendor.example", JK_Poczta_Adres_Do)
        Assert.Equal("Komunikat z aplikacji : " & Nazwa, JK_Poczta_Temat)
        ' Each line break becomes %0D: two before the text, one between its lines, two after it.
        Assert.Equal("Treść komunikatu : %0D%0DLinia 1%0DLinia 2%0D%0DDodatkowy opis użytkownika : ", JK_Poczta_Tresc)
        Assert.True(JK_Poczta_Stopka)
        Okno.Close()
    End Sub

    <Fact>
    Public Sub Komunikat_Podziel_wstawia_kreske_co_100_znakow_i_w_miejsce_konca_linii()
        Dim Tekst As String = New String("a"c, 250) & vbCrLf & "b"
        ' 250 characters split into 100, 100 and 50. The CRLF also becomes "|".
        Assert.Equal(New String("a"c, 100) & "|" & New String("a"c, 100) & "|" & New String("a"c, 50) & "|b", Komunikat_Podziel(Tekst))
    End Sub
End Class
