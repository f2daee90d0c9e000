Imports System.Data.SqlClient

''' <summary>
''' Starts the SerwerSQL stand-in for the SQL tests (its own data folder, one SQL login) and stops it.
''' </summary>
Public Class Serwer_SQL
    Implements IDisposable

    ''' <summary>
    ''' The login and password are given to the server process at start. The connection strings, the
    ''' saved registry settings and the dialog input reuse them, so all of these must match.
    ''' </summary>
    Public Const Uzytkownik As String = "sa", Haslo As String = "Tajne1"
    ''' <summary>
    ''' The server process, kept so that Dispose can end it.
    ''' </summary>
    Private ReadOnly Proces As Process

    Public Sub New()
        ' Arguments are the server executable beside the tests, a new temp data folder named by a
        ' GUID so every fixture starts empty, and then the login and password. Output is
        ' redirected so the constructor can read the first line.
        Dim Start As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SerwerSQL.exe") & """ """ & IO.Path.Combine(IO.Path.GetTempPath(), "serwersql_" & Guid.NewGuid.ToString("N")) & """ " & Uzytkownik & " " & Haslo) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Proces = Process.Start(Start)
        ' ReadLine blocks until the server's first output line. Tests go on only once that line
        ' starts with "Gotowy".
        Assert.StartsWith("Gotowy", Proces.StandardOutput.ReadLine())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' WaitForExit after Kill makes sure the process has ended before the fixture is done.
        Proces.Kill()
        Proces.WaitForExit()
    End Sub
End Class

''' <summary>
''' Through IClassFixture, xUnit makes one Serwer_SQL for all tests in this class and hands it to
''' each constructor. Each test instance names its own database, so tests sharing the server do not
''' meet each other's tables.
''' </summary>
Public Class Testy_SQL
    Inherits Test_Bazowy
    Implements IClassFixture(Of Serwer_SQL)

    ''' <summary>
    ''' The first 8 hex characters of a new GUID give a name such as CDN_Test_1a2b3c4d.
    ''' </summary>
    Private ReadOnly Baza As String = "CDN_Test_" & Guid.NewGuid.ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Ends in "/" because file names are appended to it directly, as in the constructor and the
    ''' AUTOINSTALL test.
    ''' </summary>
    Private ReadOnly Aktualizacje As String = IO.Path.Combine(IO.Path.GetTempPath(), "aktualizacje_" & Guid.NewGuid.ToString("N")) & "/"

    Public Sub New(ByVal _Serwer As Serwer_SQL)
        ' The update check after connecting finds the current version in a local folder.
        IO.Directory.CreateDirectory(Aktualizacje)
        ' The file is named after Nazwa and holds the version that the check compares with.
        IO.File.WriteAllText(Aktualizacje & Nazwa & ".txt", "0.0.0.1")
    End Sub

    ''' <summary>
    ''' The test's own SQL, straight to the stand-in.
    ''' </summary>
    Private Function Zapytaj(ByVal _Sql As String) As Object
        ' Opens a connection to the test's own catalog with the SQL login, bypassing the program's
        ' helpers. Every call opens and disposes a connection of its own.
        Using Polaczenie As New SqlConnection("Data Source=localhost\cdn_optima;Initial Catalog=" & Baza & ";user id=" & Serwer_SQL.Uzytkownik & ";password=" & Serwer_SQL.Haslo)
            Polaczenie.Open()
            ' ExecuteScalar gives the first column of the first row, or Nothing when a statement
            ' such as CREATE or INSERT returns no rows.
            Return New SqlCommand(_Sql, Polaczenie).ExecuteScalar()
        End Using
    End Function

    Private Sub Firma()
        ' CREATE TABLE fails if the table already exists, so each test creates it at most once in
        ' its database. Polacz and the company-data test rely on these rows.
        Zapytaj("CREATE TABLE CDN.Firma (Fir_Numer int, Fir_Wartosc nvarchar(100)); INSERT INTO CDN.Firma VALUES (1101, '123-456-78-90'), (1156, 'Firma '), (1157, 'Testowa')")
    End Sub

    ''' <summary>
    ''' The settings the dialog saves for a SQL login, as Form_Log_Serwer's Save writes them.
    ''' </summary>
    Private Sub Ustawienia(ByVal _Haslo As String)
        ' Computer and instance are saved apart; the dialog shows them joined by a backslash.
        Rejestr_Zapisz("Serwer_Komputer", "localhost")
        Rejestr_Zapisz("Serwer_Instancja", "cdn_optima")
        Rejestr_Zapisz("Serwer_Baza", Baza)
        ' The configuration catalog gets its own "_KNF" name, so queries sent to it see a
        ' separate, empty catalog.
        Rejestr_Zapisz("Serwer_Konfiguracja", Baza & "_KNF")
        Rejestr_Zapisz("Serwer_Integrated_Security", False)
        Rejestr_Zapisz("Serwer_User", Serwer_SQL.Uzytkownik)
        ' The password is saved as JK_Kr(…, True) produces it, the same form the dialog writes and
        ' the program reads back.
        Rejestr_Zapisz("Serwer_Haslo", JK_Kr(_Haslo, True))
        Rejestr_Zapisz("Wspolpraca_Z_Optima", True)
        Rejestr_Zapisz("Nakladka_Operator", "ADMIN_NAKLADKA")
        Rejestr_Zapisz("Nakladka_Haslo", JK_Kr("haslo", True))
        ' The local update source points at the folder where the constructor wrote the version
        ' file.
        Rejestr_Zapisz("Serwer_Rodzaj_Aktualizacji", True)
        Rejestr_Zapisz("Serwer_Lokalny", Aktualizacje)
    End Sub

    ''' <summary>
    ''' Creates CDN.Firma and saves correct settings. It then runs Ustal_Connection on a new Form
    ''' and requires no message and a True Tag, leaving the helpers connected for the test that
    ''' follows.
    ''' </summary>
    Private Function Polacz() As Form
        Firma()
        Ustawienia(Serwer_SQL.Haslo)
        Dim Okno As New Form
        Using Odp As New Okna()
            Ustal_Connection(Okno)
            Assert.Empty(Odp.Teksty)
        End Using
        ' Ustal_Connection reports success through the form's Tag.
        Assert.True(Okno.Tag)
        Return Okno
    End Function

    <Fact>
    Public Sub Ustawienia_testuja_polaczenie_zapisuja_je_a_Ustal_Connection_laczy_i_zapisuje_nakladke()
        Firma()
        Using Odp As New Okna()
            ' Message boxes are closed. On its first pass the settings dialog has Zapisz disabled,
            ' so the lambda fills in the fields, runs the SQL test and takes the form off
            ' Odp.Pokazane. On the next pass Zapisz is enabled after the passed test, and the else
            ' branch saves.
            Odp.Akcja = Sub(f)
                            If TypeOf f Is Form_Komunikat Then Odp.Zamknij(f) : Exit Sub
                            Dim Okno As Form_Log_Serwer = f
                            If Not Okno.Button_Zapisz.Enabled Then
                                Okno.TextBox_Serwer.Text = "localhost\cdn_optima"
                                Okno.RadioButton_SQL.Checked = True
                                Okno.TextBox_User.Text = Serwer_SQL.Uzytkownik
                                Okno.TextBox_Haslo.Text = Serwer_SQL.Haslo
                                Okno.TextBox_Baza.Text = Baza
                                Okno.TextBox_Baza_KNF.Text = Baza
                                Okno.RadioButton_LL.Checked = True
                                Okno.TextBox_LL.Text = Aktualizacje
                                Okno.Button_TestujSQL.PerformClick()
                                Odp.Pokazane.Remove(f)
                            Else
                                Okno.Button_Zapisz.PerformClick()
                            End If
                        End Sub
            Assert.Equal(DialogResult.OK, New Form_Log_Serwer().ShowDialog())
            ' The first text comes from the dialog itself; the second is the result of the
            ' connection test.
            Assert.Equal({"Ustalenie parametrów początkowych", "Test połączenia SQL|Test połączenia przebiegł pomyślnie."}, Odp.Teksty.Take(2))
            Assert.Equal("localhost", Rejestr_Odczytaj("Serwer_Komputer"))
            Assert.Equal("cdn_optima", Rejestr_Odczytaj("Serwer_Instancja"))
            Assert.Equal("False", Rejestr_Odczytaj("Serwer_Integrated_Security"))

            Dim Okno_Hosta As New Form
            Ustal_Connection(Okno_Hosta)
            ' Connecting with the settings just saved adds exactly one more text, for three in
            ' all.
            Assert.Equal(3, Odp.Teksty.Count)
            Assert.True(Okno_Hosta.Tag)
        End Using
        ' After connecting, CDN.JK_Nakladki holds the program name and its running version; the
        ' query joins the two with ||.
        Assert.Equal(Nazwa & "|" & My.Application.Info.Version.ToString, Tabela_WykonajPolecenie_Scalar("SELECT JK_Nakladki_Nazwa || '|' || JK_Nakladki_Wersja FROM CDN.JK_Nakladki", False))
        Assert.Equal(My.Application.Info.Version.ToString, Rejestr_Odczytaj("Wersja"))
    End Sub

    <Fact>
    Public Sub Ustal_Connection_bez_polaczenia_wraca_do_ustawien_a_po_rezygnacji_zamyka()
        ' With a wrong password the connection fails and the settings dialog opens. No action is
        ' set, so nothing is saved and the closing error follows, in the order the assertion
        ' lists.
        Ustawienia("zle haslo")
        Using Odp As New Okna()
            Dim Okno As New Form
            Ustal_Connection(Okno)
            Assert.False(Okno.Tag)
            Assert.Equal({"Połączenie z SQL|Połączenie z serwerem SQL NIE powiodło się." & vbCrLf & vbCrLf & "Ustal poprawne połączenie.", "Ustalenie parametrów początkowych", "Błąd|Bez poprawnego ustalenia połączenia z SQL dalsza praca nie jest mozliwa!"}, Odp.Teksty)
        End Using
    End Sub

    <Fact>
    Public Sub Ustal_Connection_po_zmianie_wersji_i_rezygnacji_z_ustawien_zamyka_bez_laczenia()
        Ustawienia(Serwer_SQL.Haslo)
        Rejestr_Zapisz("Wersja", "0.0.0.0")
        Using Odp As New Okna()
            Dim Okno As New Form
            Ustal_Connection(Okno)
            Assert.False(Okno.Tag)
            Assert.Equal({"Ustalenie parametrów początkowych", "Błąd|Bez poprawnego ustalenia połączenia z SQL dalsza praca nie jest mozliwa!"}, Odp.Teksty)
        End Using
        Assert.Equal("0.0.0.0", Rejestr_Odczytaj("Wersja"))
    End Sub

    <Fact>
    Public Sub Test_polaczenia_ze_zlym_haslem_mowi_o_bledzie_logowania()
        Using Odp As New Okna()
            ' The test call returns False, and its message carries the server's own login error
            ' text.
            Assert.False(Ustal_Connection_TEST("localhost\cdn_optima", False, Serwer_SQL.Uzytkownik, "zle", Baza, Baza, True))
            Assert.StartsWith("Test połączenia SQL|Test połączenia NIE przebiegł pomyślnie." & vbCrLf & vbCrLf & "Login failed for user 'sa'.", Odp.Tekst())
        End Using
    End Sub

    <Fact>
    Public Sub Pomocnicze_SQL_wykonuja_polecenia_i_zwracaja_wyniki()
        Polacz()
        ' -1 is the value ExecuteNonQuery reports for a statement such as CREATE TABLE.
        Assert.Equal(-1, Tabela_WykonajPolecenie("CREATE TABLE CDN.Towary ([ID] [int] IDENTITY(1,1) NOT NULL, [Nazwa] [nvarchar](50) NULL, CONSTRAINT [PK_Towary] PRIMARY KEY CLUSTERED ([ID] Asc)) ON [PRIMARY]", False))
        ' The returned value is the new identity: IDENTITY(1,1) gives 1, then 2.
        Assert.Equal(1, Tabela_Insert("CDN.Towary", "Nazwa", "N'Śruba'", "ID", "ID", False))
        Assert.Equal(2, Tabela_Insert("CDN.Towary", "Nazwa", "N'Nakrętka'", "ID", "ID", False))
        ' The text is passed as the parameter @_P1_Text, and one row is affected.
        Assert.Equal(1, Tabela_WykonajPolecenie_P1("UPDATE CDN.Towary SET Nazwa = @_P1_Text WHERE ID = 2", False, "Podkładka"))
        Dim Tabela = Tabela_Select("ID, Nazwa", "CDN.Towary", "ID > 0", "ID desc", False)
        ' Sorting by ID desc puts row 2 ("Podkładka", as just updated) before row 1.
        Assert.Equal({"Podkładka", "Śruba"}, Tabela.Rows.Cast(Of DataRow).Select(Function(w) w("Nazwa")))
        Assert.Equal(2, Tabela_WykonajPolecenie_Scalar("SELECT count(*) FROM CDN.Towary", False))
        Assert.Equal("Śruba", CType(Tabela_WykonajPolecenie_ExecuteReader("SELECT Nazwa FROM CDN.Towary WHERE ID = 1", False), DataTable).Rows(0)(0))
        ' On success Message returns its third argument; on failure it returns the fourth.
        Assert.Equal("OK", Tabela_WykonajPolecenie_Message("DELETE FROM CDN.Towary WHERE ID = 1", False, "OK", "Błąd"))
        ' Message_Ex returns "" on success and the error text on failure.
        Assert.Equal("", Tabela_WykonajPolecenie_Message_Ex("DELETE FROM CDN.Towary WHERE ID = 2", False))
        ' The configuration database is a catalog of its own.
        Assert.Equal(0, Tabela_Select("*", "sys.objects", "", "", True).Rows.Count)
    End Sub

    <Fact>
    Public Sub Bledy_SQL_pokazuje_Komunikat_i_zwraca_nic()
        Polacz()
        Using Odp As New Okna()
            ' On failure each helper records a message and returns Nothing, or 0 in
            ' Tabela_WykonajPolecenie's case. The first message quotes the statement it built.
            Assert.Null(Tabela_Select("*", "CDN.Brak", "", "", False))
            Assert.Equal(0, Tabela_WykonajPolecenie("DELETE FROM CDN.Brak", False))
            Assert.Null(Tabela_WykonajPolecenie_Scalar("SELECT x FROM CDN.Brak", False))
            Assert.Null(Tabela_Insert("CDN.Brak", "a", "1", "a", "a", False))
            Assert.Equal(4, Odp.Teksty.Count)
            Assert.StartsWith("Błąd|", Odp.Teksty(0))
            Assert.Contains("SELECT * FROM CDN.Brak", Odp.Teksty(0))
            ' Both Message forms return text instead of showing it, so the count stays at 4.
            Assert.Equal("Błąd", Tabela_WykonajPolecenie_Message("DELETE FROM CDN.Brak", False, "OK", "Błąd"))
            Assert.Contains("no such table", Tabela_WykonajPolecenie_Message_Ex("DELETE FROM CDN.Brak", False))
            Assert.Equal(4, Odp.Teksty.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Sprawdz_Wersje_poprawia_starsza_a_przy_nowszej_ostrzega()
        Polacz()
        ' An older stored version is raised to the running one, and the check passes.
        Tabela_WykonajPolecenie("UPDATE CDN.JK_Nakladki SET JK_Nakladki_Wersja = '0.0.0.1'", False)
        Assert.True(Sprawdz_Wersje())
        Assert.Equal(My.Application.Info.Version.ToString, Tabela_WykonajPolecenie_Scalar("SELECT JK_Nakladki_Wersja FROM CDN.JK_Nakladki", False))
        ' With a newer stored version the check shows a warning and fails. The action takes the
        ' Cancel button's image before closing the box, and the stored value is left as it was.
        Tabela_WykonajPolecenie("UPDATE CDN.JK_Nakladki SET JK_Nakladki_Wersja = '" & Nowsza & "'", False)
        Dim Ikona_Nie As Image = Nothing
        Using Odp As New Okna(DialogResult.Cancel)
            Odp.Akcja = Sub(f)
                            Ikona_Nie = CType(f, Form_Komunikat).Cancel_Button.Image
                            Odp.Zamknij(f)
                        End Sub
            Assert.False(Sprawdz_Wersje())
            Assert.NotNull(Ikona_Nie)
            Assert.StartsWith("Uwaga!|Używasz starej wersji nakładki (" & My.Application.Info.Version.ToString & ")!", Odp.Tekst())
        End Using
        Assert.Equal(Nowsza, Tabela_WykonajPolecenie_Scalar("SELECT JK_Nakladki_Wersja FROM CDN.JK_Nakladki", False))
    End Sub

    <Fact>
    Public Sub Operatorzy_i_zmiana_hasla()
        Polacz()
        ' Called twice to check it can be repeated: there is still one operator row, with the
        ' password "admin".
        Tabela_CDN_JK_Operatorzy()
        Tabela_CDN_JK_Operatorzy()
        Dim Haslo = Function() Tabela_WykonajPolecenie_Scalar("SELECT Haslo FROM CDN.JK_Operatorzy WHERE Operator = 'Admin' AND Aplikacja = '" & Nazwa & "'", False)
        Assert.Equal(1, Tabela_WykonajPolecenie_Scalar("SELECT count(*) FROM CDN.JK_Operatorzy", False))
        Assert.Equal(JK_Kr("admin", True), Haslo())
        ' Three attempts: a wrong old password, then a repeat that differs, then a correct change.
        ' Only the third returns OK and changes the stored password from admin to nowe.
        For Each Proba In {({"zle", "nowe", "nowe"}), ({"admin", "nowe", "inne"}), ({"admin", "nowe", "nowe"})}
            Using Odp As New Okna()
                Odp.Akcja = Sub(f)
                                If TypeOf f Is Form_Komunikat Then Odp.Zamknij(f) : Exit Sub
                                Dim Okno As Form_Zmiana_Hasla = f
                                Okno.TextBox_Operator.Text = "Admin"
                                Okno.TextBox_Haslo_Stare.Text = Proba(0)
                                Okno.TextBox_Haslo_Nowe.Text = Proba(1)
                                Okno.TextBox_Haslo_Nowe2.Text = Proba(2)
                                Okno.Button_Zapisz.PerformClick()
                                ' If Zapisz did not close the dialog with OK, Zamknij is clicked
                                ' so that ShowDialog returns Cancel.
                                If Okno.DialogResult <> DialogResult.OK Then Okno.Button_Zamknij.PerformClick()
                            End Sub
                Dim Wynik = New Form_Zmiana_Hasla().ShowDialog()
                ' The first text is dropped, leaving only the result message of this attempt.
                Odp.Teksty.RemoveAt(0)
                Select Case Proba(2)
                    Case "inne" : Assert.Equal("Zmiana hasła|Nowe hasło i jego powtórzenie różnią się.", Odp.Tekst())
                    Case Else : If Proba(0) = "zle" Then Assert.Equal("Zmiana hasła|Błędny operator lub stare hasło.", Odp.Tekst()) Else Assert.Equal("Zmiana hasła|Hasło zostało zmienione.", Odp.Tekst())
                End Select
                Assert.Equal(If(Proba(0) = "admin" And Proba(2) = "nowe", DialogResult.OK, DialogResult.Cancel), Wynik)
            End Using
            Assert.Equal(JK_Kr(If(Proba(2) = "nowe" And Proba(0) = "admin", "nowe", "admin"), True), Haslo())
        Next
    End Sub

    <Fact>
    Public Sub Dane_firmy_z_CDN_Firma_w_licencji_poczcie_i_logu_bez_bledow()
        Polacz()
        Using Odp As New Okna()
            ' With company rows in CDN.Firma, the licence, mail and upload routines must run
            ' without any message.
            JK_Licencja(True)
            JK_Poczta_Stopka = True
            JK_Wyslij_Poczte()
            JK_UploadFile(My.Application, My.Computer, My.User)
            Assert.Empty(Odp.Teksty)
        End Using
        Assert.Equal("DEMO", _Licencja_Data)
    End Sub

    <Fact>
    Public Sub Przyklad_z_AUTOINSTALL_zapisuje_ustawienia_laczy_sie_i_zaklada_operatorow()
        Firma()
        ' The version file for the program Przyklad, read by its update check.
        IO.File.WriteAllText(Aktualizacje & "Przyklad.txt", "0.0.0.1")
        ' The example's own settings, from an older version, so the settings dialog opens.
        Using Klucz = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Przyklad")
            ' Values are written directly under Przyklad's own key as strings. Here the
            ' configuration catalog is the same as Baza.
            For Each Para In {({"Wersja", "0.0.0.0"}), ({"Serwer_Komputer", "localhost"}), ({"Serwer_Instancja", "cdn_optima"}), ({"Serwer_Baza", Baza}), ({"Serwer_Konfiguracja", Baza}), ({"Serwer_Integrated_Security", "False"}), ({"Serwer_User", Serwer_SQL.Uzytkownik}), ({"Serwer_Haslo", JK_Kr(Serwer_SQL.Haslo, True)}), ({"Serwer_Rodzaj_Aktualizacji", "True"}), ({"Serwer_Lokalny", Aktualizacje}), ({"Wspolpraca_Z_Optima", "True"}), ({"Nakladka_Operator", "ADMIN_NAKLADKA"}), ({"Nakladka_Haslo", JK_Kr("haslo", True)})}
                Klucz.SetValue(Para(0), Para(1))
            Next
            ' Flushed so the separate process reads the values.
            Klucz.Flush()
        End Using
        Dim Przyklad = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(Folder, "Przyklad.exe") & """ AUTOINSTALL") With {.UseShellExecute = False})
        Try
            ' CDN.JK_Operatorzy does not exist until the program creates it, so a SqlException
            ' counts as "not yet". The wait ends once one operator row for Przyklad is there.
            Assert.True(Czekaj(Function()
                                   Try
                                       Return Zapytaj("SELECT count(*) FROM CDN.JK_Operatorzy WHERE Aplikacja = 'Przyklad'") = 1
                                   Catch ex As SqlException
                                       Return False
                                   End Try
                               End Function, 60))
            Assert.Equal("Przyklad", Zapytaj("SELECT JK_Nakladki_Nazwa FROM CDN.JK_Nakladki"))
            ' The program must still be running after setting itself up.
            Assert.False(Przyklad.HasExited)
        Finally
            ' Kill sits in Finally, so the process does not outlive the test even when an
            ' assertion fails.
            Przyklad.Kill()
        End Try
    End Sub
End Class
