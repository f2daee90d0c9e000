Public Class Testy_Komunikat
    Inherits Test_Bazowy

    <Fact>
    Public Sub Komunikat_zwraca_wynik_okna_z_tekstem_i_przyciskami()
        Using Odp As New Okna(DialogResult.Cancel)
            Dim Wynik = Komunikat("Zielone", "ICO_Pytanie", "Pytanie", "Pierwsza|Druga", "Tak", "ICO_OK", "Nie", "ICO_Zamknij")
            Assert.Equal(DialogResult.Cancel, Wynik)
            Assert.Equal("Pytanie|Pierwsza" & vbCrLf & "Druga", Odp.Teksty.Single())
            Dim Okno As Form_Komunikat = Odp.Pokazane.Single()
            Assert.Equal("Tak", Okno.OK_Button.Text)
            Assert.NotNull(Okno.Cancel_Button.Image)
            Assert.NotNull(Okno.PictureBox1.Image)
        End Using
    End Sub
End Class
