''' <summary>
''' Tests how Form_Log_Serwer saves and loads its registry settings. Without SQL it saves the update
''' source, a default address for Serwer_WWW1, and the NIP value from the DGV_Dodatkowe grid, but
''' writes no server keys. With a saved SQL login it loads the server, password and default
''' database. A server name without a backslash is saved as the computer with an empty instance, and
''' reopening the dialog shows a single NIP row.
''' </summary>
Public Class Testy_Ustawienia
    Inherits Test_Bazowy

    Private Shared Function Siatka(ByVal _Okno As Form_Log_Serwer) As DataGridView
        ' Controls.Find searches nested controls too, and Single throws unless exactly one grid
        ' has that name.
        Return _Okno.Controls.Find("DGV_Dodatkowe", True).Single()
    End Function

    <Fact>
    Public Sub Ustawienia_bez_SQL_zapisuja_zrodlo_aktualizacji_i_parametry_dodatkowe()
        ' With no SQL, the dialog writes no server keys, as the last assertion checks.
        _Czy_Jest_SQL = False
        Using Odp As New Okna()
            Odp.Akcja = Sub(f)
                            Dim Okno As Form_Log_Serwer = f
                            Okno.RadioButton_LL.Checked = True
                            Okno.TextBox_LL.Text = "/tmp/aktualizacje/"
                            ' Column 1 of the NIP row holds the value that is saved under the key
                            ' "NIP".
                            Siatka(Okno).Rows(0).Cells(1).Value = "123-456"
                            Okno.Button_Zapisz.PerformClick()
                        End Sub
            Assert.Equal(DialogResult.OK, New Form_Log_Serwer().ShowDialog())
        End Using
        Assert.Equal("True", Rejestr_Odczytaj("Serwer_Rodzaj_Aktualizacji"))
        Assert.Equal("/tmp/aktualizacje/", Rejestr_Odczytaj("Serwer_Lokalny"))
        ' A default update address is saved even though the local folder was chosen.
        Assert.Equal("ftp://ftp.vendor.example/Aplikacje/", Rejestr_Odczytaj("Serwer_WWW1"))
        Assert.Equal("123-456", Rejestr_Odczytaj("NIP"))
        Assert.False(Rejestr_Czy_jest("Serwer_Komputer"))
    End Sub

    <Fact>
    Public Sub Ustawienia_SQL_wczytuja_zapisane_polaczenie()
        Rejestr_Zapisz("Serwer_Komputer", "komputer")
        Rejestr_Zapisz("Serwer_Instancja", "instancja")
        Rejestr_Zapisz("Serwer_Integrated_Security", False)
        Rejestr_Zapisz("Serwer_User", "sa")
        Rejestr_Zapisz("Serwer_Haslo", JK_Kr("tajne", True))
        Rejestr_Zapisz("Wspolpraca_Z_Optima", False)
        Using Okno As New Form_Log_Serwer
            Okno.Show()
            ' The saved computer and instance are shown joined by a backslash.
            Assert.Equal("komputer\instancja", Okno.TextBox_Serwer.Text)
            Assert.True(Okno.RadioButton_SQL.Checked And Okno.GroupBox1.Enabled)
            Assert.Equal("tajne", Okno.TextBox_Haslo.Text)
            ' No Serwer_Baza is saved, so the dialog falls back to "CDN_Demo".
            Assert.Equal("CDN_Demo", Okno.TextBox_Baza.Text)
            Assert.False(Okno.TextBox_Nakladka_Operator.Enabled)
            ' Zapisz starts disabled; in Testy_SQL it becomes enabled after a passed connection
            ' test.
            Assert.False(Okno.Button_Zapisz.Enabled)
        End Using
        ' Loading the dialog copies the saved False into _Wspolpraca_Z_Optima.
        Assert.False(_Wspolpraca_Z_Optima)

        ' A server name with no backslash is a default instance: the whole name is the computer.
        Using Okno As New Form_Log_Serwer
            Okno.Show()
            Okno.TextBox_Serwer.Text = "serwer"
            ' Zapisz is enabled by hand, so saving happens without a connection test.
            Okno.Button_Zapisz.Enabled = True
            Okno.Button_Zapisz.PerformClick()
        End Using
        Assert.Equal("serwer", Rejestr_Odczytaj("Serwer_Komputer"))
        ' With no backslash the instance is saved as an empty string.
        Assert.Equal("", Rejestr_Odczytaj("Serwer_Instancja"))
    End Sub

    <Fact>
    Public Sub Ustawienia_otwarte_dwa_razy_pokazuja_jeden_wiersz_NIP()
        _Czy_Jest_SQL = False
        ' The second opening must not add a second NIP row to the grid.
        For i As Integer = 1 To 2
            Using Okno As New Form_Log_Serwer
                Okno.Show()
                Assert.Equal({"NIP"}, Siatka(Okno).Rows.Cast(Of DataGridViewRow).Select(Function(w) w.Cells(0).Value))
            End Using
        Next
    End Sub
End Class
