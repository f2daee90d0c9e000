''' <summary>
''' Tests the status, progress and help windows. In the status window, Dodaj_Opis adds rows, and the
''' prefixes #P and #C colour a row and are stripped from its text. A #C row also sets the error
''' flag and label. The filter checkbox follows the enabling of Zamknij, a double click splits long
''' text into lines, and the mail button joins all rows into JK_Poczta_Tresc. The progress window is
''' centred over its owner and disposed when hidden. The help window loads Nazwa_Pomoc.rtf from
''' Folder, or names the missing file.
''' </summary>
Public Class Testy_Status
    Inherits Test_Bazowy

    <Fact>
    Public Sub Okno_statusu_koloruje_bledy_filtruje_pokazuje_i_wysyla_wiersze()
        _Wspolpraca_Z_Optima = False
        Using Okno As New Form_Status, Odp As New Okna()
            Okno.Show()
            Okno.Dodaj_Opis("Zwykły")
            Okno.Dodaj_Opis("#PUwaga")
            Okno.Dodaj_Opis("#CBłąd")
            Okno.Dodaj_Opis("Stary")
            ' Zmien_Opis replaces the text of the last row, "Stary", instead of adding a row.
            Okno.Zmien_Opis("Nowy")
            Dim Wiersze = Okno.DGV_Status.Rows.Cast(Of DataGridViewRow).Select(Function(w) w.Cells(0)).ToList()
            ' Prefixes are stripped: "#PUwaga" is shown as "Uwaga".
            Assert.Equal({"Zwykły", "Uwaga", "Błąd", "Nowy"}, Wiersze.Select(Function(k) CStr(k.Value)))
            Assert.Equal(Color.Orange, Wiersze(1).Style.BackColor)
            Assert.Equal(Color.OrangeRed, Wiersze(2).Style.BackColor)
            ' The #C row sets Status_Blad and the warning label.
            Assert.True(Okno.Status_Blad)
            Assert.Equal("!!! UWAGA !!! Stwierdzono błędy!", Okno.Label1.Text)

            Assert.False(Okno.CheckBox1.Enabled)
            ' Zamknij is switched off and back on so that its Enabled change is raised; only then
            ' is the checkbox enabled.
            Okno.Button_Zamknij.Enabled = False
            Okno.Button_Zamknij.Enabled = True
            Assert.True(Okno.CheckBox1.Enabled)
            Okno.CheckBox1.Checked = True
            ' Checked, the filter shows only the two coloured rows.
            Assert.Equal({False, True, True, False}, Okno.DGV_Status.Rows.Cast(Of DataGridViewRow).Select(Function(w) w.Visible))
            Okno.CheckBox1.Checked = False
            Assert.True(Okno.DGV_Status.Rows.Cast(Of DataGridViewRow).All(Function(w) w.Visible))
            Assert.Empty(Application.OpenForms.OfType(Of JK_Progres))

            Dim Dlugi As String = New String("x"c, 150)
            Okno.Dodaj_Opis(Dlugi)
            ' The handler is private, so it is invoked by reflection. Column 0 and row 4 select
            ' the fifth row, the 150-character one.
            GetType(Form_Status).GetMethod("DGV_Status_CellMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Okno, {Okno.DGV_Status, New DataGridViewCellMouseEventArgs(0, 4, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))})
            ' 150 characters are shown as a line of 100 and a line of 50, separated by blank
            ' lines.
            Assert.Equal("Pozycja okna statusu|" & vbCrLf & vbCrLf & New String("x"c, 100) & vbCrLf & vbCrLf & New String("x"c, 50), Odp.Tekst())

            Okno.Button_WyslijPoczte.PerformClick()
            ' Rows are joined with %0D, a URL-encoded carriage return, after a header line. Each
            ' row is followed by %0D and appears without its prefix.
            Assert.Equal("Treść statusu : %0D%0DZwykły%0DUwaga%0DBłąd%0DNowy%0D" & Dlugi & "%0D", JK_Poczta_Tresc)
        End Using
    End Sub

    <Fact>
    Public Sub Okno_postepu_pokazuje_sie_nad_oknem_i_znika()
        Using Okno As New Form With {.Width = 600, .Height = 400}, Postep As New JK_Progres
            Okno.Show()
            JK_Progres_Pokaz(Okno, Postep)
            Assert.True(Postep.Visible)
            Assert.True(Postep.BackgroundWorker1.IsBusy)
            ' Centred horizontally: Okno.Left + (600 - Postep.Width) \ 2.
            Assert.Equal(Okno.Left + (Okno.Width - Postep.Width) \ 2, Postep.Left)
            JK_Progres_Ukryj(Postep)
            ' Ukryj disposes the window. The worker stops a little later, so the test polls for
            ' it.
            Assert.True(Postep.IsDisposed)
            Assert.True(Czekaj(Function() Not Postep.BackgroundWorker1.IsBusy))
        End Using
    End Sub

    <Fact>
    Public Sub Pomoc_pokazuje_plik_programu_albo_mowi_ktorego_brak()
        Dim Plik As String = IO.Path.Combine(Folder, Nazwa & "_Pomoc.rtf")
        IO.File.WriteAllText(Plik, "{\rtf1\ansi Tekst pomocy\par}")
        Using Okno As New Form_Pomoc
            Okno.Show()
            Assert.Equal("Tekst pomocy", Okno.RichTextBox_Pomoc.Text.Trim)
        End Using
        IO.File.Delete(Plik)
        Using Okno As New Form_Pomoc
            Okno.Show()
            ' The message joins Folder and the file name with "\" whatever path separator is in
            ' use.
            Assert.Equal("Brak pliku pomocy : " & Folder & "\" & Nazwa & "_Pomoc.rtf", Okno.RichTextBox_Pomoc.Text)
        End Using
    End Sub
End Class
