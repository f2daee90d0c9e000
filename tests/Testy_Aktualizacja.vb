''' <summary>
''' Tests the update check and download, plus the usage-log upload. The update tests write a version
''' file into a fresh temporary folder and name that folder in the registry, call JK_Update_Start,
''' then poll the rows of the newest visible Form_Status through Czekaj. The upload tests point the
''' vendor FTP address at Serwer_FTP and check the login, file name and line it received.
''' </summary>
Public Class Testy_Aktualizacja
    Inherits Test_Bazowy

    ''' <summary>
    ''' Unique for each test instance. The trailing slash is needed because file names are appended
    ''' to it directly.
    ''' </summary>
    Private ReadOnly Zrodlo As String = IO.Path.Combine(IO.Path.GetTempPath(), "aktualizacje_" & Guid.NewGuid.ToString("N")) & "/"

    ''' <summary>
    ''' The version file, the new version and the unpacker lie in a local folder, both addresses.
    ''' </summary>
    Private Sub Wersja_Na_Serwerze(ByVal _Wersja As String)
        IO.Directory.CreateDirectory(Zrodlo)
        IO.File.WriteAllText(Zrodlo & Nazwa & ".txt", _Wersja)
        Rejestr_Zapisz("Serwer_Rodzaj_Aktualizacji", True)
        Rejestr_Zapisz("Serwer_Lokalny", Zrodlo)
    End Sub

    Private Shared Function Okno_Statusu() As Form_Status
        ' Takes the last visible status window, so a hidden one is skipped. Throws if no status
        ' window is shown.
        Return Application.OpenForms.OfType(Of Form_Status).Last(Function(f) f.Visible)
    End Function

    Private Shared Function Wiersze(ByVal _Okno As Form_Status) As List(Of String)
        Return _Okno.DGV_Status.Rows.Cast(Of DataGridViewRow).Select(Function(w) CStr(w.Cells(0).Value)).ToList()
    End Function

    <Fact>
    Public Sub Aktualizacja_z_folderu_oferuje_nowa_wersje_i_pobiera_ja()
        ' The trailing CRLF checks that a line break after the version number is accepted.
        Wersja_Na_Serwerze(Nowsza & vbCrLf)
        ' These 11 characters are the download whose size shows as "Pobrano 11 bajtów".
        IO.File.WriteAllText(Zrodlo & Nazwa & ".7z", "nowa wersja")
        IO.File.WriteAllText(Zrodlo & "Instalka_7z.exe", "rozpakowanie")
        Dim Przycisk As New Button
        JK_Update_Start(False, Przycisk)
        Dim Okno = Okno_Statusu()
        ' Three rows: the current version, the check in progress, and the offer of the newer
        ' version.
        Assert.True(Czekaj(Function() Wiersze(Okno).Count = 3))
        Assert.Equal({"Obecna wersja " & My.Application.Info.Version.ToString, "Sprawdzam dostępność aktualizacji...", "Nowa wersja (" & Nowsza & ") gotowa do pobrania!"}, Wiersze(Okno))
        Assert.True(Okno.Button_Piorun.Enabled)
        Assert.True(Przycisk.Enabled)
        Using Odp As New Okna()
            ' The save dialog takes the file name the code offers, in the temporary folder.
            Dim Pobrany As String = IO.Path.Combine(IO.Path.GetTempPath(), Nazwa & ".7z")
            ' Removed first, so the later read can only see what this run downloaded.
            IO.File.Delete(Pobrany)
            IO.File.Delete(IO.Path.Combine(IO.Path.GetTempPath(), "Instalka_7z.exe"))
            ' Each modal window is accepted through its AcceptButton, so the Save As dialog keeps
            ' the name it offers.
            Odp.Akcja = Sub(f) f.AcceptButton.PerformClick()
            Okno.Button_Piorun.PerformClick()
            ' Eight rows after the first download. Skip(5) checks the last three.
            Assert.True(Czekaj(Function() Wiersze(Okno).Count = 8))
            Assert.Equal({"Pobrano 11 bajtów", "Pobrany plik zapisano w : " & Pobrany, "Czy pobrać program do rozpakowania aktualizacji?"}, Wiersze(Okno).Skip(5))
            Assert.Equal("nowa wersja", IO.File.ReadAllText(Pobrany))
            ' Then the unpacker, from the second address, once.
            Okno.Button_Piorun.PerformClick()
            ' The second click adds four more rows, 12 in total. The last row names the unpacker
            ' saved in the temporary folder.
            Assert.True(Czekaj(Function() Wiersze(Okno).Count = 12))
            Assert.Equal("Pobrany plik zapisano w : " & IO.Path.Combine(IO.Path.GetTempPath(), "Instalka_7z.exe"), Wiersze(Okno).Last())
            ' Exactly two Save As dialogs, one for each download.
            Assert.Equal({"Save As", "Save As"}, Odp.Teksty)
        End Using
        Okno.Close()
    End Sub

    <Fact>
    Public Sub Aktualizacja_mowi_o_aktualnej_wersji_i_o_bledzie_pustego_pliku()
        Wersja_Na_Serwerze("0.0.0.1")
        JK_Update_Start(False, Nothing)
        Dim Okno = Okno_Statusu()
        Assert.True(Czekaj(Function() Wiersze(Okno).Count = 3))
        Assert.Equal("Posiadasz aktualną wersję!", Wiersze(Okno).Last())
        Okno.Close()
        ' An empty version file yields the error row and sets Status_Blad.
        Wersja_Na_Serwerze("")
        JK_Update_Start(False, Nothing)
        Okno = Okno_Statusu()
        Assert.True(Czekaj(Function() Wiersze(Okno).Count = 3))
        Assert.Equal("Błąd: Proszę sprawdzić połączenie z internetem, spróbować później lub brak aktualizacji.", Wiersze(Okno).Last())
        Assert.True(Okno.Status_Blad)
        Okno.Close()
    End Sub

    <Fact>
    Public Sub Cicha_aktualizacja_pyta_tylko_o_nowsza_wersje()
        Wersja_Na_Serwerze("0.0.0.1")
        Using Odp As New Okna(DialogResult.Cancel)
            JK_Update_Start(True, Nothing)
            ' The condition never holds, so this just pumps messages for one second, giving any
            ' dialog time to appear.
            Czekaj(Function() False, 1)
            Assert.Empty(Odp.Teksty)
            Wersja_Na_Serwerze(Nowsza)
            JK_Update_Start(True, Nothing)
            Assert.True(Czekaj(Function() Odp.Teksty.Count = 1))
            Assert.StartsWith("Uwaga|Dostępna jest now wersja (" & Nowsza & ") programu!", Odp.Teksty(0))
        End Using
        ' A silent check leaves no status window visible.
        Assert.Empty(Application.OpenForms.OfType(Of Form_Status).Where(Function(f) f.Visible))
    End Sub

    <Fact>
    Public Sub Wysylka_logu_uzycia_zapisuje_wiersz_na_serwerze_FTP()
        _Czy_Jest_SQL = False
        Rejestr_Zapisz("NIP", "123-456-78-90")
        Rejestr_Zapisz("Nazwa", "Firma")
        Dim Serwer As New Serwer_FTP("ftp://ftp.vendor.example/")
        ' Serwer_FTP receives this request in place of the vendor server.
        JK_UploadFile(My.Application, My.Computer, My.User)
        ' Waits at most 5 seconds for the STOR to finish.
        Assert.True(Serwer.Koniec.WaitOne(5000))
        Assert.Equal("<ftp-upload-user>", Serwer.Login)
        Assert.Matches("^/?" & Nazwa & "_" & My.Application.Info.Version.ToString & "_[-0-9_.]+\.log$", Serwer.Plik)
        ' A single line: name, version, computer, OS, user, the time, then the NIP and name from
        ' the registry, each field ended by a semicolon.
        Assert.Matches("^" & Text.RegularExpressions.Regex.Escape(Nazwa & ";" & My.Application.Info.Version.ToString & ";" & My.Computer.Name & ";" & My.Computer.Info.OSFullName & ";" & My.User.Name & ";") & "\d{4}-\d\d-\d\d \d\d:\d\d:\d\d;123-456-78-90;Firma;$", Serwer.Tresc)
    End Sub

    <Fact>
    Public Sub Wysylka_logu_uzycia_bez_serwera_FTP_nie_przerywa_pracy()
        _Czy_Jest_SQL = False
        Using Odp As New Okna()
            JK_UploadFile(My.Application, My.Computer, My.User)
            ' When the upload fails, no message window is shown.
            Assert.Empty(Odp.Teksty)
        End Using
    End Sub
End Class
