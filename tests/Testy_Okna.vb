''' <summary>
''' A host window on Form_Pusta, as a program derives its own; Wyslij hands it a window message.
''' </summary>
Public Class Okno_Hosta
    Inherits Form_Pusta

    Public Sub Wyslij(ByVal _Msg As Integer, ByVal _Punkt As System.Drawing.Point)
        ' Packs the point into lParam: Y in the high 16 bits, X masked to the low 16. For example,
        ' (300, 20) gives 20 * 65536 + 300 = 1311020.
        Dim Wiadomosc = Message.Create(Handle, _Msg, IntPtr.Zero, New IntPtr((_Punkt.Y << 16) Or (_Punkt.X And &HFFFF)))
        ' Handled at once by the form's own WndProc, without going through the message queue.
        WndProc(Wiadomosc)
    End Sub

    ''' <summary>
    ''' Middle of title-bar slot _Nr (1 = just left of the caption's own three buttons), on screen.
    ''' </summary>
    Public Function Srodek_Przycisku(ByVal _Nr As Integer) As System.Drawing.Point
        Dim Rozmiar = SystemInformation.CaptionButtonSize
        ' Counts slots leftward from the right frame edge, past the three caption buttons. With
        ' Left 0, Width 1000, frame 4 and button width 30, slot 1 gives X = 1000 - 4 - 120 + 15 =
        ' 891.
        Return New System.Drawing.Point(Left + Width - SystemInformation.FrameBorderSize.Width - (3 + _Nr) * Rozmiar.Width + Rozmiar.Width \ 2, Top + SystemInformation.FrameBorderSize.Height + Rozmiar.Height \ 2)
    End Function

    Public Function Pozycja_Menu(ByVal _Nazwa As String) As ToolStripItem
        ' Looks the item up by its Name. Gives Nothing if no item has that name.
        Return TSB_Konfig.DropDownItems(_Nazwa)
    End Function
End Class

Public Class Testy_Okna
    Inherits Test_Bazowy

    Private Shared Function Otwarte(Of T As Form)() As List(Of T)
        ' A snapshot, so closing forms while iterating is possible.
        Return Application.OpenForms.OfType(Of T).ToList()
    End Function

    <Fact>
    Public Sub Form_Pusta_czyta_jezyk_z_ustawien()
        ' A blank value is replaced by PL, a known code like DE is kept, and an unknown code makes
        ' the constructor throw.
        Rejestr_Zapisz("Jezyk_Interfejsu", " ")
        Using Okno As New Form_Pusta
            Assert.Equal("PL", Rejestr_Odczytaj("Jezyk_Interfejsu"))
        End Using
        Rejestr_Zapisz("Jezyk_Interfejsu", "DE")
        Using Okno As New Form_Pusta
            Assert.Equal("DE", Rejestr_Odczytaj("Jezyk_Interfejsu"))
        End Using
        Rejestr_Zapisz("Jezyk_Interfejsu", "XX")
        Assert.Throws(Of ArgumentException)(Function() New Form_Pusta)
    End Sub

    <Fact>
    Public Sub Przyciski_paska_tytulu_dzialaja_po_kliknieciu()
        Const WM_NCLBUTTONUP As Integer = &HA2
        Const WM_NCLBUTTONDOWN As Integer = &HA1
        Const WM_NCPAINT As Integer = &H85
        _Wspolpraca_Z_Optima = False
        Using Okno As New Okno_Hosta, Odp As New Okna()
            Okno.Show()
            Okno.Wyslij(WM_NCPAINT, System.Drawing.Point.Empty)
            ' Down then up over slot 1 opens the Autor window.
            Okno.Wyslij(WM_NCLBUTTONDOWN, Okno.Srodek_Przycisku(1))
            Okno.Wyslij(WM_NCLBUTTONUP, Okno.Srodek_Przycisku(1))
            Assert.Equal("Autor", Odp.Tekst())
            ' Slot 4 shows a message naming the method a host should override.
            Okno.Wyslij(WM_NCLBUTTONUP, Okno.Srodek_Przycisku(4))
            Assert.Contains("Protected Overrides Sub _TitleButton_Konfiguracja_Call", Odp.Teksty.Last())
            ' Slot 5 opens the help window.
            Okno.Wyslij(WM_NCLBUTTONUP, Okno.Srodek_Przycisku(5))
            Assert.Single(Otwarte(Of Form_Pomoc))
            Otwarte(Of Form_Pomoc).Single().Close()
            ' The update check reads the version file from a local folder; the mail button opens no window.
            IO.File.WriteAllText(IO.Path.Combine(Folder, Nazwa & ".txt"), "0.0.0.1")
            Rejestr_Zapisz("Serwer_Rodzaj_Aktualizacji", True)
            Rejestr_Zapisz("Serwer_Lokalny", Folder & "/")
            Okno.Wyslij(WM_NCLBUTTONUP, Okno.Srodek_Przycisku(2))
            Dim Status = Otwarte(Of Form_Status).Last(Function(f) f.Visible)
            Assert.True(Czekaj(Function() Status.DGV_Status.RowCount = 3))
            Assert.Equal("Posiadasz aktualną wersję!", Status.DGV_Status.Rows(2).Cells(0).Value)
            Status.Close()
            ' Slot 3 is the mail button.
            Okno.Wyslij(WM_NCLBUTTONUP, Okno.Srodek_Przycisku(3))
            ' A slot whose button is off, and a point off every slot, open nothing.
            Okno._TitleButton_Autor._Button_Nr = _TitleButton_Enum.Off
            Okno.Wyslij(WM_NCLBUTTONUP, Okno.Srodek_Przycisku(1))
            Okno.Wyslij(WM_NCLBUTTONUP, Okno.Srodek_Przycisku(7))
            ' Still only the Autor window and the configuration message: the mail button, the
            ' disabled slot and slot 7 noted nothing.
            Assert.Equal(2, Odp.Teksty.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Menu_paska_stanu_otwiera_okna_programu()
        Using Okno As New Okno_Hosta, Odp As New Okna()
            Okno.Show()
            Okno.Pozycja_Menu("TSMI_Konfiguracja").PerformClick()
            Okno.Pozycja_Menu("TSMI_UstawieniaSMTP").PerformClick()
            Okno.Pozycja_Menu("TSMI_ZmianaHasla").PerformClick()
            ' Gives the options window a title, so Okna can note it.
            Okno._Form_Opcje.Text = "Opcje"
            Okno.Pozycja_Menu("TSMI_Opcje").PerformClick()
            ' The configuration dialog is followed by its restart message, then the SMTP, password
            ' and options windows, in click order.
            Assert.Equal({"Ustalenie parametrów początkowych", "Uwaga|Aby zmiany zostały wprowadzone uruchom ponownie aplikację!", "Ustawienia poczty SMTP", "Zmiana hasła", "Opcje"}, Odp.Teksty)
            Okno._Form_Opcje = Nothing
            Okno.Pozycja_Menu("TSMI_Opcje").PerformClick()
            ' With no options window set, a message explains what to substitute.
            Assert.StartsWith("Uwaga|Aby zmienić to okno należy podstawić", Odp.Teksty.Last())

            _Wspolpraca_Z_Optima = False
            Okno.Pozycja_Menu("TSMI_Poczta").PerformClick()
            ' The subject is checked exactly as the program builds it.
            Assert.Equal("Zgłoszenie dotyczące aplikacjiLog  : " & Nazwa, JK_Poczta_Temat)
            Okno.Pozycja_Menu("TSMI_WWW").PerformClick()
            IO.File.WriteAllText(IO.Path.Combine(Folder, Nazwa & ".txt"), "0.0.0.1")
            Rejestr_Zapisz("Serwer_Rodzaj_Aktualizacji", True)
            Rejestr_Zapisz("Serwer_Lokalny", Folder & "/")
            Okno.Pozycja_Menu("TSMI_Aktualizacja").PerformClick()
            Dim Status = Otwarte(Of Form_Status).Last(Function(f) f.Visible)
            Assert.True(Czekaj(Function() Status.DGV_Status.RowCount = 3))
            ' The menu item is enabled again once the check has finished.
            Assert.True(Okno.Pozycja_Menu("TSMI_Aktualizacja").Enabled)
            Status.Close()
            Okno.TSB_Pomoc.PerformClick()
            Assert.Single(Otwarte(Of Form_Pomoc))
            Otwarte(Of Form_Pomoc).Single().Close()
        End Using
    End Sub

    <Fact>
    Public Sub JK_StatusBar_daje_to_samo_menu_dowolnemu_oknu()
        _Wspolpraca_Z_Optima = False
        ' A plain Form hosting JK_StatusBar gets the same menu as a window derived from
        ' Form_Pusta.
        Using Okno As New Form, Pasek As New JK_StatusBar, Odp As New Okna()
            Okno.Controls.Add(Pasek)
            Okno.Show()
            Pasek.TSB_Autor.PerformClick()
            Pasek.TSMI_Opcje_Call()
            Assert.Equal("Autor", Odp.Teksty(0))
            ' With no options window on the bar, the message names TSMI_Opcje_Call as the method
            ' to override.
            Assert.Contains("Protected Overrides Sub TSMI_Opcje_Call", Odp.Teksty(1))
        End Using
    End Sub

    <Fact>
    Public Sub Jezyk_wybrany_z_menu_czyta_nastepne_okno()
        Using Okno As New Okno_Hosta
            Okno.TSMI_DE.Visible = True
            ' The choice is written to the registry, where the next Form_Pusta reads it: DE stays
            ' DE.
            Okno.TSMI_DE.PerformClick()
        End Using
        Using Okno As New Form_Pusta
            Assert.Equal("DE", Rejestr_Odczytaj("Jezyk_Interfejsu"))
        End Using
        Using Pasek As New JK_StatusBar
            Pasek.TSMI_EN.Visible = True
            Pasek.TSMI_EN.PerformClick()
        End Using
        Using Okno As New Form_Pusta
            ' The EN menu item saves the code US.
            Assert.Equal("US", Rejestr_Odczytaj("Jezyk_Interfejsu"))
        End Using
    End Sub
End Class
