''' <summary>
''' A settings dialog that loads connection, update-source and extra parameters from a key/value
''' store into its controls, lets the user edit them, and writes them back on save. Load decides the
''' layout from the shared flags _Czy_Jest_SQL and _Wspolpraca_Z_Optima. It fills each field from
''' the stored value when Rejestr_Czy_jest finds the key, and from a built-in default otherwise.
''' With SQL present, Save stays disabled until Ustal_Connection_TEST succeeds, and Save writes each
''' group only under the same flags that governed loading. Run with the command line "AUTOINSTALL",
''' Load tests the connection and then saves and closes with no user action.
''' </summary>
Public Class Form_Log_Serwer
#Region "-----------------------------------------   Buttons X and Apply -----------------------------------------"
    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        Close()
    End Sub
#End Region

#Region "-----------------------------------------   Radio Buttons -----------------------------------------"
    Private Sub RadioButton_SQL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_SQL.CheckedChanged
        GroupBox1.Enabled = RadioButton_SQL.Checked
    End Sub

#Region "-----------------------------------------   Button_TestujSQL  -----------------------------------------"
    Private Sub Button_TestujSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TestujSQL.Click
        ' The test call runs on the UI thread and blocks it, so the progress bar is shown and both
        ' it and the form are repainted first; otherwise the bar would not appear until the test
        ' had finished.
        ProgressBar1.Visible = True
        ProgressBar1.Refresh()
        Refresh()

        ' Only a successful test enables Save, so settings typed in without a working connection
        ' cannot be stored through the button.
        Button_Zapisz.Enabled = Ustal_Connection_TEST(TextBox_Serwer.Text.Trim, _
                                                      RadioButton_NT.Checked(), _
                                                      TextBox_User.Text.Trim(), _
                                                      TextBox_Haslo.Text.Trim(), _
                                                      TextBox_Baza.Text.Trim, _
                                                      TextBox_Baza_KNF.Text.Trim, _
                                                      True) 'Pokazywanie informacji o sukcesie

        ProgressBar1.Visible = False
    End Sub
#End Region

#Region "-----------------------------------------   Button_Zapisz  -----------------------------------------"
    Private Sub Button_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click
        ' The SQL keys are written only when SQL is in use, because without it Load disposes the
        ' tabs holding these fields.
        If _Czy_Jest_SQL Then
            ' Splits "computer\instance" at the first backslash. For example,
            ' "localhost\cdn_optima" becomes instance "cdn_optima" and computer "localhost". A name
            ' with no backslash is the computer of a default instance, with an empty instance. Load
            ' joins the two parts back with "\".
            Dim Serwer() As String = Split(TextBox_Serwer.Text.Trim, "\", 2)
            Rejestr_Zapisz("Serwer_Instancja", If(Serwer.Length > 1, Serwer(1), ""))
            Rejestr_Zapisz("Serwer_Komputer", Serwer(0))
            Rejestr_Zapisz("Serwer_Baza", TextBox_Baza.Text.Trim)
            Rejestr_Zapisz("Serwer_Konfiguracja", TextBox_Baza_KNF.Text.Trim)
            Rejestr_Zapisz("Serwer_Integrated_Security", RadioButton_NT.Checked)
            Rejestr_Zapisz("Serwer_User", TextBox_User.Text.Trim)
            ' The password is stored after passing through JK_Kr with True, and Load passes the
            ' stored value through JK_Kr with False before showing it, so the two calls must stay
            ' paired.
            Rejestr_Zapisz("Serwer_Haslo", Module_JK_Funkcje.JK_Kr(TextBox_Haslo.Text.Trim, True))
        End If

        Rejestr_Zapisz("Serwer_WWW1", TextBox_Aktualizacja.Text.Trim)
        Rejestr_Zapisz("Serwer_WWW2", TextBox_UnPacker.Text.Trim)
        Rejestr_Zapisz("Serwer_Lokalny", TextBox_LL.Text.Trim)
        ' True means the local-path source was chosen, and Load reads True back as RadioButton_LL
        ' and anything else as RadioButton_WWW.
        Rejestr_Zapisz("Serwer_Rodzaj_Aktualizacji", RadioButton_LL.Checked)

        If _Czy_Jest_SQL Then
            Rejestr_Zapisz("Wspolpraca_Z_Optima", _Wspolpraca_Z_Optima)
            ' When cooperation is off, the operator and password keys are overwritten with empty
            ' strings, so no stale credentials remain stored.
            If _Wspolpraca_Z_Optima Then
                Rejestr_Zapisz("Nakladka_Operator", TextBox_Nakladka_Operator.Text.Trim)
                Rejestr_Zapisz("Nakladka_Haslo", Module_JK_Funkcje.JK_Kr(TextBox_Nakladka_Haslo.Text.Trim, True))
            Else
                Rejestr_Zapisz("Nakladka_Operator", "")
                Rejestr_Zapisz("Nakladka_Haslo", "")
            End If
        End If

        ' Each grid row becomes one stored entry, keyed by its description cell, so a row's
        ' description is its key name.
        For Each Wiersz As DataGridViewRow In DGV_Dodatkowe.Rows
            Rejestr_Zapisz(Wiersz.Cells("DGV_Dodatkowe_OPIS").Value, Wiersz.Cells("DGV_Dodatkowe_Wartosc").Value.ToString)
        Next

        Close()
    End Sub
#End Region

    ''' <summary>
    ''' The web-address group and the local-path box are enabled in opposite ways, so only the
    ''' inputs for the selected update source can be edited.
    ''' </summary>
    Private Sub RadioButton_WWW_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_WWW.CheckedChanged
        GroupBox2.Enabled = RadioButton_WWW.Checked
        TextBox_LL.Enabled = Not RadioButton_WWW.Checked
    End Sub


    Private Sub Form_Log_Serwer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler Button_Zapisz.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zapisz.MouseLeave, AddressOf JK_MouseLeave

        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_MouseLeave

        AddHandler Button_TestujSQL.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_TestujSQL.MouseLeave, AddressOf JK_MouseLeave

        #Region "--------------------------- SYSTEM BEZ SQL ----------------------------------"
        ' Without SQL there is no connection to test, so the test button is hidden and Save is
        ' enabled at once.
        If Not _Czy_Jest_SQL Then
            Button_TestujSQL.Visible = False
            Button_Zapisz.Enabled = True
        End If
        #End Region

        #Region "--------------------------- WSPÓŁPRACA ----------------------------------"
        ' Runs when either flag is off. It makes sure the parameter list exists and holds an entry
        ' keyed "NIP", since that entry is edited only through the grid. Each entry is a
        ' two-element array of key and default value, and the loop checks index 0 so that a second
        ' "NIP" is never added.
        If Not _Wspolpraca_Z_Optima Or Not _Czy_Jest_SQL Then
            'Sprawdź najpierw czy najważniejsze parametry dodatkowe zostały zdefiniowane, ponieważ nie pokazują się one na formie
            If IsNothing(DGV_Par_Dodatkowe) Then
                DGV_Par_Dodatkowe = New System.Collections.ArrayList
            End If

            Dim Par(1) As String ' Zapisz nowy do tmp
            Par(0) = "NIP"
            Par(1) = "wprowadź NIP firmy"
            Dim Jest_NIP As Boolean = False
            For Each Para In DGV_Par_Dodatkowe
                If Para(0) = "NIP" Then Jest_NIP = True
            Next
            If Not Jest_NIP Then DGV_Par_Dodatkowe.Add(Par)
        End If
        #End Region

        #Region "--------------------------- SERWER ----------------------------------"
        If _Czy_Jest_SQL Then
            If Rejestr_Czy_jest("Serwer_Komputer") Then
                TextBox_Serwer.Text = Rejestr_Odczytaj("Serwer_Komputer")
            Else
                TextBox_Serwer.Text = "localhost"
            End If

            ' The server box always gets a backslash, even when the stored instance is empty. For
            ' example, computer "srv" with instance "" gives "srv\", and Save's split gives back
            ' computer "srv" and instance "", so the stored pair survives the round trip.
            TextBox_Serwer.Text &= "\"

            If Rejestr_Czy_jest("Serwer_Instancja") Then
                TextBox_Serwer.Text &= Rejestr_Odczytaj("Serwer_Instancja")
            Else
                TextBox_Serwer.Text &= "cdn_optima"
            End If

            If Rejestr_Czy_jest("Serwer_Baza") Then
                TextBox_Baza.Text = Rejestr_Odczytaj("Serwer_Baza")
            Else
                TextBox_Baza.Text = "CDN_Demo"
            End If

            If Rejestr_Czy_jest("Serwer_Konfiguracja") Then
                TextBox_Baza_KNF.Text = Rejestr_Odczytaj("Serwer_Konfiguracja")
            Else
                TextBox_Baza_KNF.Text = "CDN_KNF_Konfiguracja"
            End If

            If Rejestr_Czy_jest("Serwer_Integrated_Security") Then
                ' An absent key defaults to Windows authentication, the same as a stored True.
                If Rejestr_Odczytaj("Serwer_Integrated_Security") = True Then
                    RadioButton_NT.Checked = True
                Else
                    RadioButton_SQL.Checked = True
                End If
            Else
                RadioButton_NT.Checked = True
            End If

            If Rejestr_Czy_jest("Serwer_User") Then
                TextBox_User.Text = Rejestr_Odczytaj("Serwer_User")
            Else
                TextBox_User.Text = ""
            End If

            If Rejestr_Czy_jest("Serwer_Haslo") Then
                TextBox_Haslo.Text = JK_Kr(Rejestr_Odczytaj("Serwer_Haslo"), False)
            Else
                TextBox_Haslo.Text = ""
            End If
        Else
            ' Without SQL the database and server tabs are disposed, which removes them from the
            ' dialog instead of just disabling them.
            TabPage_Bazy.Dispose()
            TabPage_Serwer.Dispose()
        End If

        #End Region

        If Rejestr_Czy_jest("Serwer_WWW1") Then
            TextBox_Aktualizacja.Text = Rejestr_Odczytaj("Serwer_WWW1")
        Else
            TextBox_Aktualizacja.Text = "ftp://ftp.vendor.example/Aplikacje/"
        End If

        If Rejestr_Czy_jest("Serwer_WWW2") Then
            TextBox_UnPacker.Text = Rejestr_Odczytaj("Serwer_WWW2")
        Else
            TextBox_UnPacker.Text = "ftp://ftp.vendor.example/Instalki_Inne/"
        End If

        If Rejestr_Czy_jest("Serwer_Lokalny") Then
            TextBox_LL.Text = Rejestr_Odczytaj("Serwer_Lokalny")
        Else
            TextBox_LL.Text = "\\folder\JK_Nakladki"
        End If

        If Rejestr_Czy_jest("Serwer_Rodzaj_Aktualizacji") Then
            If Rejestr_Odczytaj("Serwer_Rodzaj_Aktualizacji") = True Then
                RadioButton_LL.Checked = True
            Else
                RadioButton_WWW.Checked = True
            End If
        Else
            RadioButton_WWW.Checked = True
        End If


        If _Czy_Jest_SQL Then
            If Rejestr_Czy_jest("Wspolpraca_Z_Optima") Then
                ' A stored cooperation value replaces the shared flag, so the stored setting wins
                ' over the value in effect when the form opened.
                _Wspolpraca_Z_Optima = Rejestr_Odczytaj("Wspolpraca_Z_Optima")
                If _Wspolpraca_Z_Optima Then
                    TextBox_Nakladka_Operator.Text = Rejestr_Odczytaj("Nakladka_Operator")
                    TextBox_Nakladka_Haslo.Text = JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo"), False)
                Else
                    TextBox_Nakladka_Operator.Text = ""
                    TextBox_Nakladka_Haslo.Text = ""
                End If
            Else
                ' When no stored value exists, the current flag decides whether placeholder
                ' operator credentials are offered or the fields are left blank.
                If _Wspolpraca_Z_Optima = True Then
                    TextBox_Nakladka_Operator.Text = "ADMIN_NAKLADKA"
                    TextBox_Nakladka_Haslo.Text = "<HASLO_OPERATORA>"
                Else
                    TextBox_Nakladka_Operator.Text = ""
                    TextBox_Nakladka_Haslo.Text = ""
                End If
            End If

            TextBox_Nakladka_Operator.Enabled = _Wspolpraca_Z_Optima
            TextBox_Nakladka_Haslo.Enabled = _Wspolpraca_Z_Optima
            ' This test runs before the grid is filled below, so it sees the grid's visibility as
            ' it was at that moment.
            If DGV_Dodatkowe.Visible = False And _Wspolpraca_Z_Optima = False Then
                TabPage_Dodatkowe.Hide()
            End If
        Else
            TextBox_Nakladka_Operator.Visible = False
            Label_Nakladka_Operator.Visible = False

            TextBox_Nakladka_Haslo.Visible = False
            Label_Nakladka_Haslo.Visible = False

            ' With the operator fields hidden, the grid is docked to fill the space they leave.
            DGV_Dodatkowe.Dock = DockStyle.Fill

        End If

        ' Filling the grid comes after the NIP check above, so that entry is always included when
        ' the list was created or extended there.
        Odczytaj_I_Dodaj_Wiersz_Parametrow_Dodatkowych_Par()

        If _Czy_Jest_SQL Then
            ' Command() returns the program's command-line arguments, and only an exact
            ' "AUTOINSTALL" triggers this path. The test runs with False as its last argument, so
            ' no success message is shown, and then the save handler is called directly, which
            ' saves and closes the form whatever the test returned.
            If Command() = "AUTOINSTALL" Then
                ProgressBar1.Visible = True
                ProgressBar1.Refresh()
                Refresh()

                Button_Zapisz.Enabled = Ustal_Connection_TEST(TextBox_Serwer.Text.Trim, _
                                                              RadioButton_NT.Checked(), _
                                                              TextBox_User.Text.Trim(), _
                                                              TextBox_Haslo.Text.Trim(), _
                                                              TextBox_Baza.Text.Trim, _
                                                              TextBox_Baza_KNF.Text.Trim, _
                                                              False) 'Pokazywanie informacji o sukcesie

                ProgressBar1.Visible = False

                Button_Zapisz_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds one grid row per entry of DGV_Par_Dodatkowe. Each row shows the stored value for the
    ''' entry's key (index 0) when one exists, and the entry's default (index 1) otherwise. If the
    ''' list was never created, the grid is hidden instead.
    ''' </summary>
    Private Sub Odczytaj_I_Dodaj_Wiersz_Parametrow_Dodatkowych_Par()
        If Not IsNothing(DGV_Par_Dodatkowe) Then
            DGV_Dodatkowe.Visible = True
            For Each Wiersz In DGV_Par_Dodatkowe
                ' Rows.Add returns the index of the new row, and that index is used to reach its
                ' cells.
                Dim Nr_Wiersza As Integer = DGV_Dodatkowe.Rows.Add(1)
                DGV_Dodatkowe.Rows(Nr_Wiersza).Cells("DGV_Dodatkowe_OPIS").Value = Wiersz(0)
                If Rejestr_Czy_jest(Wiersz(0)) Then
                    DGV_Dodatkowe.Rows(Nr_Wiersza).Cells("DGV_Dodatkowe_Wartosc").Value = Rejestr_Odczytaj(Wiersz(0))
                Else
                    DGV_Dodatkowe.Rows(Nr_Wiersza).Cells("DGV_Dodatkowe_Wartosc").Value = Wiersz(1)
                End If
            Next
        Else
            DGV_Dodatkowe.Visible = False
        End If
    End Sub

#End Region

End Class
