''' <summary>
''' Checks for newer builds of the running program, downloads them, reports usage over FTP and keeps
''' its licence state. JK_Update_Start downloads a small version file with _WebClient1.
''' WebClient1_DownloadFileCompleted compares it with the running version and, in interactive mode,
''' wires Button_Piorun on the status window to Aktualizacja_Pobieranie, which fetches the .7z
''' archive through _WebClient2. The first _WebClient2 completion then swaps that button to
''' Unpaker_Pobieranie, which fetches the unpacker through the same client. _Status, _Wolajacy,
''' _Gdzie_Pobrac and _Unpaker are shared by all these handlers. JK_Licencja refreshes the licence
''' into registry values, which JK_Czy_Demo then checks by date.
''' </summary>
Public Module Module_JK_Update
    ''' <summary>
    ''' Control disabled while an update run is active and re-enabled when it ends; held as Object,
    ''' so Enabled is set late-bound.
    ''' </summary>
    Private _Wolajacy As Object
    ''' <summary>
    ''' Base prefixes for update files. File names are appended with no separator, so each value
    ''' must already end with one.
    ''' </summary>
    Private _Serwer1 As String = ""
    Private _Serwer2 As String = ""
    Private _Status As New Form_Status()
    Private _WebClient1 As New System.Net.WebClient()
    Private _WebClient2 As New System.Net.WebClient()
    Private _WebClient3 As New System.Net.WebClient()
    ''' <summary>
    ''' Starts as the temp folder; after a save dialog it holds the full chosen file path, which is
    ''' reused as the next dialog's InitialDirectory.
    ''' </summary>
    Private _Gdzie_Pobrac As String = My.Computer.FileSystem.SpecialDirectories.Temp
    ''' <summary>
    ''' True means the next _WebClient2 completion is the update archive, so the unpacker is offered
    ''' next; reset by every start.
    ''' </summary>
    Private _Unpaker As Boolean = True
    ''' <summary>
    ''' In silent mode no status window is shown and a newer version is only announced through a
    ''' dialog.
    ''' </summary>
    Private _Tryb_Cichy As Boolean = False


    Public Function Sprawdz_Wersje() As Boolean
        Dim _Wynik As Boolean = True
        Dim Tabelka As DataTable

        Tabelka = Tabela_Select("*", pom_shema & ".JK_Nakladki", "JK_Nakladki_Nazwa='" & My.Application.Info.AssemblyName & "'", "", False)
        ' Sprawdzam.. czy przypad pobranych rekordów nie przekracza 0... jak tak.. To porównuje je z obecną wersją..
        If Tabelka.Rows.Count > 0 Then
            ' Version compares numerically part by part, so "1.10" is newer than "1.9"; text with
            ' fewer than two numeric parts throws here.
            If New Version(CStr(Tabelka.Rows(0).Item("JK_Nakladki_Wersja")).Trim) > My.Application.Info.Version Then
                Dim Wynik As DialogResult
                Wynik = Komunikat("Czerwone", "ICO_Uwaga", "Uwaga!", "Używasz starej wersji nakładki (" & My.Application.Info.Version.ToString & ")!||Powino się używać nakładki w wersji " & Tabelka.Rows(0).Item("JK_Nakladki_Wersja") & "||Czy chcesz pobrać aktualizację?", "Tak", "ICO_OK", "Nie", "ICO_Zamknij")
                If Wynik = Windows.Forms.DialogResult.OK Then
                    ' Returns as soon as the async download starts, so the next message appears
                    ' while the check is still running.
                    JK_Update_Start(False, Nothing)
                    Komunikat("Czerwone", "ICO_Uwaga", "Uwaga!", "Po pobraniu zainstaluj nową wersję!", "", "ICO_OK", "", "")
                End If
                ' The outdated result holds whether or not the user agreed to download.
                _Wynik = False
            Else
                Tabela_WykonajPolecenie("UPDATE " & pom_shema & ".JK_Nakladki set " & " JK_Nakladki_Wersja='" & My.Application.Info.Version.ToString & "' where JK_Nakladki_Nazwa='" & My.Application.Info.AssemblyName & "'", False)
            End If
        Else
            ' No row yet for this assembly, so one is created with the running version.
            Tabela_WykonajPolecenie("INSERT INTO " & pom_shema & ".JK_Nakladki (JK_Nakladki_Nazwa, JK_Nakladki_Wersja) VALUES('" & My.Application.Info.AssemblyName & "','" & My.Application.Info.Version.ToString & "')", False)
        End If

        Return _Wynik
    End Function


    ''' <summary>
    ''' When Nothing is passed, _Wolajacy keeps whatever control an earlier call stored, and that
    ''' control is what gets disabled and re-enabled.
    ''' </summary>
    Public Sub JK_Update_Start(ByVal Czy_Tryb_Cichy As Boolean, ByRef Button_Wolajacy As Object)
        If IsNothing(Button_Wolajacy) = False Then
            _Wolajacy = Button_Wolajacy
            _Wolajacy.Enabled = False
        End If
        ' The registry flag points both prefixes at the local server; otherwise _Serwer1 (version
        ' file and archive) and _Serwer2 (unpacker) may differ.
        If Rejestr_Odczytaj("Serwer_Rodzaj_Aktualizacji") Then
            _Serwer1 = Rejestr_Odczytaj("Serwer_Lokalny")
            _Serwer2 = Rejestr_Odczytaj("Serwer_Lokalny")
        Else
            _Serwer1 = Rejestr_Odczytaj("Serwer_WWW1")
            _Serwer2 = Rejestr_Odczytaj("Serwer_WWW2")
        End If

        _Tryb_Cichy = Czy_Tryb_Cichy
        _Unpaker = True
        ' New clients each run, so the handlers attached below are the only ones on them; progress
        ' is tracked for _WebClient2 only.
        _WebClient1 = New System.Net.WebClient
        _WebClient2 = New System.Net.WebClient

        AddHandler _WebClient1.DownloadFileCompleted, AddressOf WebClient1_DownloadFileCompleted
        AddHandler _WebClient2.DownloadProgressChanged, AddressOf WebClient2_DownloadProgressChanged
        AddHandler _WebClient2.DownloadFileCompleted, AddressOf WebClient2_DownloadFileCompleted

        ' The status window is rebuilt each interactive run, so every handler writes to the latest
        ' one.
        If _Tryb_Cichy = False Then
            _Status = New Form_Status()
            _Status.DGV_Status.Rows.Clear()
            _Status.Text = JK_Jezyk_Interfejsu_Oddaj("Status aktualizacji")
            _Status.Show()
            _Status.TopMost = False
            _Status.Dodaj_Opis(JK_Jezyk_Interfejsu_Oddaj("Obecna wersja ") & My.Application.Info.Version.ToString)
            _Status.Dodaj_Opis_Jezyk("Sprawdzam dostępność aktualizacji...")
        End If

        ' Downloads prefix + assembly name + ".txt", e.g. prefix P and assembly App give P +
        ' "App.txt", saved as App.txt in temp, the exact path the completion handler reads back.
        _WebClient1.DownloadFileAsync(New Uri(_Serwer1 & My.Application.Info.AssemblyName & ".txt"), My.Computer.FileSystem.SpecialDirectories.Temp & "\" & My.Application.Info.AssemblyName & ".txt")
    End Sub

    ''' <summary>
    ''' Click handler of Button_Piorun. On OK it disables the window's buttons and starts the
    ''' archive download; on cancel it restores the close button and the caller.
    ''' </summary>
    Private Sub Aktualizacja_Pobieranie(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsNothing(_Wolajacy) = False Then
            _Wolajacy.Enabled = False
        End If
        Dim SFD As New SaveFileDialog
        SFD.FileName = My.Application.Info.AssemblyName & ".7z"
        SFD.InitialDirectory = _Gdzie_Pobrac
        SFD.Filter = "7-Zip (*.7z)|*.7z"
        If SFD.ShowDialog = DialogResult.OK Then
            ' From here _Gdzie_Pobrac is a file path, which the completion handler reports back as
            ' the save location.
            _Gdzie_Pobrac = SFD.FileName
            _Status.Button_Zamknij.Enabled = False
            _Status.Button_Piorun.Enabled = False
            _Status.Label1.Text = ""

            _Status.Dodaj_Opis_Jezyk("Podczas pobierania można normalnie pracować na nakładce.")
            _Status.Dodaj_Opis_Jezyk("Pobiearanie uaktualnienia...")
            ' Starts the byte counter at zero before any progress event arrives.
            _Status.Dodaj_Opis_Jezyk("Pobrano 0 bajtów")

            _WebClient2.DownloadFileAsync(New Uri(_Serwer1 & My.Application.Info.AssemblyName & ".7z"), _Gdzie_Pobrac)
        Else
            _Status.Button_Zamknij.Enabled = True
            _Status.Button_Piorun.Enabled = False
            _Status.Label1.Text = ""

            _Status.Dodaj_Opis_Jezyk("Pobieranie aktualizacji anulowano.")
            If IsNothing(_Wolajacy) = False Then
                _Wolajacy.Enabled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same flow as the archive download but for the unpacker from _Serwer2. It goes through
    ''' _WebClient2 again, so the same progress and completion handlers fire; _Unpaker is already
    ''' False, so no further swap happens.
    ''' </summary>
    Private Sub Unpaker_Pobieranie(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsNothing(_Wolajacy) = False Then
            _Wolajacy.Enabled = False
        End If
        Dim SFD As New SaveFileDialog
        SFD.FileName = "Instalka_7z.exe"
        SFD.InitialDirectory = _Gdzie_Pobrac
        SFD.Filter = "Aplikacja (*.exe)|*.exe"
        If SFD.ShowDialog = DialogResult.OK Then
            _Gdzie_Pobrac = SFD.FileName
            _Status.Button_Zamknij.Enabled = False
            _Status.Button_Piorun.Enabled = False
            _Status.Label1.Text = ""

            _Status.Dodaj_Opis_Jezyk("Podczas pobierania można normalnie pracować na nakładce.")
            _Status.Dodaj_Opis_Jezyk("Pobiearanie aplikacji do rozpakowania uaktualnienia...")
            _Status.Dodaj_Opis_Jezyk("Pobrano 0 bajtów")

            _WebClient2.DownloadFileAsync(New Uri(_Serwer2 & "Instalka_7z.exe"), _Gdzie_Pobrac)
        Else
            _Status.Button_Zamknij.Enabled = True
            _Status.Button_Piorun.Enabled = False
            _Status.Label1.Text = ""

            _Status.Dodaj_Opis_Jezyk("Pobieranie anulowano.")
            If IsNothing(_Wolajacy) = False Then
                _Wolajacy.Enabled = True
            End If
        End If
    End Sub


    Private Sub WebClient2_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        ' Only bytes received are shown, with no total or percentage.
        _Status.Zmien_Opis(JK_Jezyk_Interfejsu_Oddaj("Pobrano ") & e.BytesReceived & JK_Jezyk_Interfejsu_Oddaj(" bajtów"))
    End Sub



    ''' <summary>
    ''' Runs for both the archive and the unpacker, whether they succeeded or failed; _Unpaker tells
    ''' the two apart.
    ''' </summary>
    Private Sub WebClient2_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If IsNothing(e.Error) = False Then
            _Status.Dodaj_Opis(e.Error.Message)
        Else
            ' Reports the path chosen in the save dialog, which holds the file just written.
            _Status.Dodaj_Opis(JK_Jezyk_Interfejsu_Oddaj("Pobrany plik zapisano w : ") & _Gdzie_Pobrac)
        End If
        _Status.Button_Zamknij.Enabled = True

        _Status.Label1.Text = ""
        If IsNothing(_Wolajacy) = False Then
            _Wolajacy.Enabled = True
        End If

        ' Tu się dzieje jak się czeka aktualizację..
        If _Unpaker = True Then
            ' Cleared first so that the unpacker's own completion does not offer the unpacker
            ' again.
            _Unpaker = False
            _Status.Dodaj_Opis_Jezyk("Czy pobrać program do rozpakowania aktualizacji?")
            _Status.Button_Zamknij.Enabled = True
            _Status.Button_Piorun.Visible = True
            _Status.Button_Piorun.Enabled = True
            _Status.Label1.Text = JK_Jezyk_Interfejsu_Oddaj("Kliknij aby ropocząć pobieranie programu")

            ' Aktualizacja_Pobieranie was attached when the newer version was found; without
            ' removing it, one click would open both save dialogs.
            RemoveHandler _Status.Button_Piorun.Click, AddressOf Aktualizacja_Pobieranie
            AddHandler _Status.Button_Piorun.Click, AddressOf Unpaker_Pobieranie
        End If

    End Sub


    ''' <summary>
    ''' Reads the downloaded version file and decides what to offer, by window in interactive mode
    ''' or by dialog in silent mode.
    ''' </summary>
    Private Sub WebClient1_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' A failed download leaves no version, so the error below is shown instead of an old or missing file being read.
        Dim _Wersja As String = If(IsNothing(e.Error), My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & My.Application.Info.AssemblyName & ".txt"), "").Trim
        If _Tryb_Cichy = False Then
            ' Empty means a failed download or an empty file; both give the same message.
            If (_Wersja = "") Then
                _Status.Dodaj_Opis_Jezyk("#CBłąd: Proszę sprawdzić połączenie z internetem, spróbować później lub brak aktualizacji.")
                _Status.Label1.Text = ""
                _Status.Button_Zamknij.Enabled = True
            Else
                If (New Version(_Wersja) > My.Application.Info.Version) Then
                    _Status.Dodaj_Opis(JK_Jezyk_Interfejsu_Oddaj("Nowa wersja (") & _Wersja & JK_Jezyk_Interfejsu_Oddaj(") gotowa do pobrania!"))
                    _Status.Button_Zamknij.Enabled = True
                    _Status.Button_Piorun.Visible = True
                    _Status.Button_Piorun.Enabled = True
                    _Status.Label1.Text = JK_Jezyk_Interfejsu_Oddaj("Kliknij aby ropocząć pobieranie aktualizacji")
                    ' From now on a click on Button_Piorun starts the archive download.
                    AddHandler _Status.Button_Piorun.Click, AddressOf Aktualizacja_Pobieranie
                Else
                    _Status.Dodaj_Opis_Jezyk("Posiadasz aktualną wersję!")
                    _Status.Button_Zamknij.Enabled = True
                End If
            End If
        Else
            ' AndAlso keeps an empty string away from New Version, which would throw on it.
            If _Wersja <> "" AndAlso New Version(_Wersja) > My.Application.Info.Version Then
                Dim Wynik As DialogResult
                Wynik = Komunikat("Czerwone", "ICO_Uwaga", "Uwaga", "Dostępna jest now wersja (" & _Wersja & ") programu!||Pamiętaj aby zawsze używać najnowszej wersji programu.||Nową wersję możesz pobrać klikająć przycisk pobierz.", "Pobierz aktualizację", "", "", "ICO_OK")
                If Wynik = Windows.Forms.DialogResult.OK Then
                    ' Restarts interactively with a new Button as caller, so that Button replaces
                    ' the earlier control in _Wolajacy.
                    JK_Update_Start(False, New Button())
                End If
            End If
        End If

        ' Runs in every branch, re-enabling whichever control _Wolajacy holds at this point.
        If IsNothing(_Wolajacy) = False Then
            _Wolajacy.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same body as WebClient1_DownloadFileCompleted and reads the same temp file, so a change to
    ''' one must be mirrored in the other.
    ''' </summary>
    Private Sub WebClient3_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' A failed download leaves no version, so the error below is shown instead of an old or missing file being read.
        Dim _Wersja As String = If(IsNothing(e.Error), My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & My.Application.Info.AssemblyName & ".txt"), "").Trim

        If _Tryb_Cichy = False Then
            If (_Wersja = "") Then
                _Status.Dodaj_Opis_Jezyk("#CBłąd: Proszę sprawdzić połączenie z internetem, spróbować później lub brak aktualizacji.")
                _Status.Label1.Text = ""
                _Status.Button_Zamknij.Enabled = True
            Else
                If (New Version(_Wersja) > My.Application.Info.Version) Then
                    _Status.Dodaj_Opis(JK_Jezyk_Interfejsu_Oddaj("Nowa wersja (") & _Wersja & JK_Jezyk_Interfejsu_Oddaj(") gotowa do pobrania!"))
                    _Status.Button_Zamknij.Enabled = True
                    _Status.Button_Piorun.Visible = True
                    _Status.Button_Piorun.Enabled = True
                    _Status.Label1.Text = JK_Jezyk_Interfejsu_Oddaj("Kliknij aby ropocząć pobieranie aktualizacji")
                    AddHandler _Status.Button_Piorun.Click, AddressOf Aktualizacja_Pobieranie
                Else
                    _Status.Dodaj_Opis_Jezyk("Posiadasz aktualną wersję!")
                    _Status.Button_Zamknij.Enabled = True
                End If
            End If
        Else
            If _Wersja <> "" AndAlso New Version(_Wersja) > My.Application.Info.Version Then
                Dim Wynik As DialogResult
                Wynik = Komunikat("Czerwone", "ICO_Uwaga", "Uwaga", "Dostępna jest now wersja (" & _Wersja & ") programu!||Pamiętaj aby zawsze używać najnowszej wersji programu.||Nową wersję możesz pobrać klikająć przycisk pobierz.", "Pobierz aktualizację", "", "", "ICO_OK")
                If Wynik = Windows.Forms.DialogResult.OK Then
                    JK_Update_Start(False, New Button())
                End If
            End If
        End If

        If IsNothing(_Wolajacy) = False Then
            _Wolajacy.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Builds one semicolon-separated line (assembly;version;computer;OS;user;timestamp;company
    ''' fields) and uploads it as a text file over FTP. The arguments are Object, so their members
    ''' are late-bound. Any exception ends the upload silently.
    ''' </summary>
    Public Sub JK_UploadFile(ByVal _My_Application As Object, ByVal _My_Computer As Object, ByVal _My_User As Object)
        Try
            Dim Log_Nazwa As String
            Dim ftpRequest As System.Net.FtpWebRequest
            Dim stm As System.IO.Stream
            Dim Log_Wartosc As String = ""

            '*********************************************************
            'Tworzenie pliku z danymi do uploadu.

            'Nazwa Programu, Wersja Programu
            Log_Wartosc = Log_Wartosc & _My_Application.Info.AssemblyName.Trim & ";"
            Log_Wartosc += _My_Application.Info.Version.ToString.Trim & ";"
            'Nazwa Komputera, Wersja Systemu
            Log_Wartosc += _My_Computer.Name.ToString.Trim & ";"
            Log_Wartosc += _My_Computer.Info.OSFullName.ToString.Trim & ";"
            'Uzytkownik
            Log_Wartosc = Log_Wartosc & _My_User.Name.Trim & ";"

            'Data - transfer
            Log_Wartosc += Format(Now, "yyyy-MM-dd HH:mm:ss") & ";"

            'Nazwa Firmy - SQL
            '*******************************************************************************
            Dim Firma_Tabela As DataTable = Nothing
            ' With SQL and Optima, company data comes from three Fir_Numer rows sorted by number;
            ' otherwise the registry supplies the NIP and name.
            If _Czy_Jest_SQL = True Then
                If _Wspolpraca_Z_Optima = True Then
                    Firma_Tabela = Tabela_Select("Fir_Wartosc", "CDN.Firma", "Fir_Numer=1101 or Fir_Numer=1156 or Fir_Numer=1157", "Fir_Numer", False)
                    If IsNothing(Firma_Tabela) = False Then
                        If Firma_Tabela.Rows.Count > 0 Then
                            Log_Wartosc = Log_Wartosc & Firma_Tabela.Rows(0).Item("Fir_Wartosc") & ";"
                            ' Needs all three rows. With fewer, Rows(1) or Rows(2) throws, and the
                            ' Catch ends the method with nothing sent.
                            Log_Wartosc += (Firma_Tabela.Rows(1).Item("Fir_Wartosc").ToString.Trim & " " & Firma_Tabela.Rows(2).Item("Fir_Wartosc")).ToString.Trim & ";"
                        End If
                    End If
                Else
                    Log_Wartosc = Log_Wartosc & Rejestr_Odczytaj("NIP") & ";" & Rejestr_Odczytaj("Nazwa") & ";"
                End If
            Else
                Log_Wartosc = Log_Wartosc & Rejestr_Odczytaj("NIP") & ";" & Rejestr_Odczytaj("Nazwa") & ";"
            End If


            '*******************************************************************************
            Log_Nazwa = ""
            Log_Nazwa = Log_Nazwa & _My_Application.Info.AssemblyName.Trim & "_"
            Log_Nazwa = Log_Nazwa & _My_Application.Info.Version.ToString.Trim & "_"
            ' The file name is assembly_version_ plus the time in yyyy-MM-dd_HH.mm.ss form, using
            ' dots instead of the colons used inside the log line.
            Log_Nazwa = Log_Nazwa & Format(Now, "yyyy-MM-dd_HH.mm.ss")

            ftpRequest = CType(System.Net.WebRequest.Create(New Uri("ftp://ftp.vendor.example/" & Log_Nazwa & ".log")), System.Net.FtpWebRequest)
            ftpRequest.Credentials = New System.Net.NetworkCredential("<ftp-upload-user>", "<ftp-password>")
            ftpRequest.KeepAlive = True
            ' Two-second timeout; a slow server ends in the Catch.
            ftpRequest.Timeout = 2000
            ftpRequest.Method = System.Net.WebRequestMethods.Ftp.UploadFile
            ftpRequest.UseBinary = False
            ' The character count matches the byte count because the loop below writes exactly one
            ' byte per character.
            ftpRequest.ContentLength = Log_Wartosc.Length

            Dim buffer() As Byte
            ReDim buffer(Log_Wartosc.Length - 1)

            Dim i As Integer
            For i = 1 To Log_Wartosc.Length
                ' Asc gives each character's ANSI code, so letters in a single-byte code page fit
                ' one byte. A code above 255 would overflow the Byte, and the upload would be
                ' dropped by the Catch.
                buffer(i - 1) = Asc(Mid$(Log_Wartosc, i, 1))
            Next

            stm = ftpRequest.GetRequestStream
            stm.Write(buffer, 0, Log_Wartosc.Length)

            stm.Close()
            stm.Dispose()
        Catch ex As Exception
            'Nic nie robimy i wychodzimy...
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the licence at most once every seven days, or sooner once it has expired. It
    ''' downloads an FTP file keyed by the tax number, caches it encoded in the registry and parses
    ''' it into the _Licencja_ globals. If the download fails, it parses the cached copy, or falls
    ''' back to demo values when there is none.
    ''' </summary>
    Public Sub JK_Licencja(ByVal Wspolpraca_Z_Optima As Boolean)
        Dim WykonajLicencje As Boolean = False
        Dim MyFtpRequest As System.Net.FtpWebRequest
        Dim MyFtpResponse As System.Net.FtpWebResponse
        Dim MyFtpResponseStream As System.IO.Stream
        Dim MyFtpResponseStreamReader As System.IO.StreamReader
        Dim Kod_Licencji As String

        If Rejestr_Czy_jest("Parametry1") = True Then
            Dim Czy_Przekroczona_Data As Boolean = True

            Try
                ' An unreadable date, such as "DEMO", leaves the flag at True and forces a fetch.
                Czy_Przekroczona_Data = (CDate(_Licencja_Data.Trim) < CDate(Format(Now.Date, "yyyy-MM-dd")))
            Catch ex As Exception

            End Try

            ' Takes the first ten characters of the decoded last-check time, written by
            ' Now.ToString, as its date. Or evaluates both sides, and a value CDate can't read
            ' throws out of the method because this line is outside a Try.
            If CDate(Mid(JK_Kr(CStr(Rejestr_Odczytaj("Parametry1")), False), 1, 10)).AddDays(7) < Now Or Czy_Przekroczona_Data = True Then
                'Jak data sprawdzenia + 7 dni jest < obecnej..
                WykonajLicencje = True
            End If
        Else
            WykonajLicencje = True
        End If

        If WykonajLicencje = True Then
            Try
                Kod_Licencji = ""

                Dim Firma_Tabela As DataTable = Nothing

                If _Czy_Jest_SQL = True Then
                    If Wspolpraca_Z_Optima = True Then
                        Firma_Tabela = Tabela_Select("Fir_Wartosc", "CDN.Firma", "Fir_Numer=1101 or Fir_Numer=1156 or Fir_Numer=1157", "Fir_Numer", False)
                        If IsNothing(Firma_Tabela) = False Then
                            If Firma_Tabela.Rows.Count > 0 Then
                                ' Dashes and spaces are removed, so "123-456-78-90" becomes
                                ' "1234567890".
                                Kod_Licencji += Replace(Replace(Firma_Tabela.Rows(0).Item("Fir_Wartosc"), "-", ""), " ", "")
                            End If
                        End If
                    Else
                        Kod_Licencji += Replace(Replace(Rejestr_Odczytaj("NIP"), "-", ""), " ", "")
                    End If
                Else
                    Kod_Licencji += Replace(Replace(Rejestr_Odczytaj("NIP"), "-", ""), " ", "")
                End If

                ' Fetches <code>_<assembly>.txt, e.g. "1234567890_App.txt".
                MyFtpRequest = System.Net.FtpWebRequest.Create(New Uri("ftp://ftp.vendor.example/" & Kod_Licencji & "_" & My.Application.Info.AssemblyName.Trim & ".txt"))
                MyFtpRequest.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
                MyFtpRequest.Timeout = 2000
                MyFtpRequest.Credentials = New System.Net.NetworkCredential("<ftp-license-user>", "<ftp-password>")

                MyFtpResponse = CType(MyFtpRequest.GetResponse(), System.Net.FtpWebResponse)
                MyFtpResponseStream = CType(MyFtpResponse.GetResponseStream(), System.IO.Stream)
                MyFtpResponseStreamReader = New System.IO.StreamReader(CType(MyFtpResponseStream, System.IO.Stream))

                ' The text is stored encoded and decoded again below, so the fresh and cached
                ' paths parse identical text.
                Rejestr_Zapisz("Parametry", JK_Kr(MyFtpResponseStreamReader.ReadToEnd.ToString, True))
                Rejestr_Zapisz("Parametry1", JK_Kr(Now.ToString, True))

                Dim Licencja As String = JK_Kr(Rejestr_Odczytaj("Parametry"), False)

                ' The layout is "<edition> <number>;<text><space><10-char date>", or only
                ' "<text><space><date>" without a ';'. For "PRO 2;Abc " plus a date: edition "PRO
                ' 2", number "2", text "Abc" (the part after ';' minus its last 11 characters),
                ' date " " plus the date.
                If InStr(Licencja, ";") <> 0 Then
                    _Licencja_Wersja = Mid(Licencja, 1, InStr(Licencja, ";") - 1)
                    ' With no space, InStr returns 0, so the number becomes the whole edition
                    ' string.
                    _Licencja_WersjaNr = Mid(_Licencja_Wersja, InStr(_Licencja_Wersja, " ") + 1)
                    _Licencja_Text = Mid(Licencja, InStr(Licencja, ";") + 1, Len(Mid(Licencja, InStr(Licencja, ";") + 1)) - 11)
                Else
                    _Licencja_Wersja = "STANDARD"
                    _Licencja_WersjaNr = 0
                    _Licencja_Text = Mid(Licencja, 1, Len(Licencja) - 11)
                End If
                ' Takes the last 11 characters, the separator and date; the leading separator is
                ' removed by Trim wherever the date is read.
                _Licencja_Data = Mid(Licencja, Len(Licencja) - 10)

                ' An expired licence keeps its edition but gets the demo text.
                If CDate(_Licencja_Data.Trim) < CDate(Format(Now.Date, "yyyy-MM-dd")) Then
                    _Licencja_Text = "Licencja wygasła! Program w wersji DEMO!"
                End If

                MyFtpResponseStreamReader.Close()
                MyFtpResponse.Close()
            Catch ex As Exception
                ' Parses the cached copy the same way, but an expired date does not replace the
                ' text here; JK_Czy_Demo still judges by the date.
                If Rejestr_Czy_jest("Parametry") = True Then
                    Dim Licencja As String = JK_Kr(Rejestr_Odczytaj("Parametry"), False)
                    If InStr(Licencja, ";") <> 0 Then
                        _Licencja_Wersja = Mid(Licencja, 1, InStr(Licencja, ";") - 1)
                        _Licencja_WersjaNr = Mid(_Licencja_Wersja, InStr(_Licencja_Wersja, " ") + 1)
                        _Licencja_Text = Mid(Licencja, InStr(Licencja, ";") + 1, Len(Mid(Licencja, InStr(Licencja, ";") + 1)) - 11)
                    Else
                        _Licencja_Wersja = "STANDARD"
                        _Licencja_WersjaNr = 0
                        _Licencja_Text = Mid(Licencja, 1, Len(Licencja) - 11)
                    End If
                    _Licencja_Data = Mid(Licencja, Len(Licencja) - 10)
                Else
                    _Licencja_Wersja = "STANDARD"
                    _Licencja_WersjaNr = 0
                    _Licencja_Text = "Wersja NIE jest zarejestrowana !"
                    ' CDate can't read "DEMO", so JK_Czy_Demo and the next JK_Licencja both treat
                    ' it as expired.
                    _Licencja_Data = "DEMO"
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the licence date is before today or can't be read, and shows Form_Autor
    ''' modally first. A date equal to today still counts as valid.
    ''' </summary>
    Public Function JK_Czy_Demo() As Boolean
        Dim Czy_Przekroczona_Data As Boolean
        Dim Formaaa As Form_Autor
        Try
            Czy_Przekroczona_Data = (CDate(_Licencja_Data.Trim) < CDate(Format(Now.Date, "yyyy-MM-dd")))
        Catch ex As Exception
            Czy_Przekroczona_Data = True
        End Try

        If Czy_Przekroczona_Data = True Then
            Formaaa = New Form_Autor()
            Formaaa.ShowDialog()
        End If

        Return Czy_Przekroczona_Data
    End Function

End Module
