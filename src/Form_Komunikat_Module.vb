Public Module Form_Komunikat_Module

    ''' <summary>
    ''' Shows the dialog modally and returns its result. The string arguments are keys. An unknown
    ''' or empty key leaves the image out, or for the background uses the blue gradient.
    ''' </summary>
    Public Function Komunikat(ByVal _Tlo As String, _
                              ByVal _Ikona As String, _
                              ByVal _Nazwa As String, _
                              ByVal _Tekst As String, _
                              ByVal _Button_OK As String, _
                              ByVal _Button_OK_ICO As String, _
                              ByVal _Button_Cancel As String, _
                              ByVal _Button_Cancel_ICO As String) As System.Windows.Forms.DialogResult

        ' Komunikat - zwraca wynik okna dialogowego

        Dim _Komunikat As Form_Komunikat
        Dim _Odp As System.Windows.Forms.DialogResult

        _Komunikat = New Form_Komunikat
        _Komunikat.Text = _Nazwa                ' Przypisanie nazwy
        ' Every "|" becomes a line break, so a literal "|" cannot be shown.
        _Komunikat.Label1.Text = Replace(_Tekst, "|", ControlChars.CrLf)    ' Przypisanie tresci

        Select Case _Tlo
            Case "Czerwone" : _Komunikat.BackgroundImage = My.Resources.Czerwony         ' Przypisanie koloru
            Case "Zielone" : _Komunikat.BackgroundImage = My.Resources.Zielony         ' Przypisanie koloru
            Case "Szare" : _Komunikat.BackgroundImage = My.Resources.Szary         ' Przypisanie koloru
            Case Else : _Komunikat.BackgroundImage = My.Resources.Grad_niebieski_Jasny31         ' Przypisanie koloru 
        End Select

        ' Przypisanie przycisku OK
        _Komunikat.OK_Button.Text = _Button_OK
        Select Case _Button_OK_ICO
            Case "ICO_OK" : _Komunikat.OK_Button.Image = My.Resources.OK           ' Przypisanie ikony OK
            Case "ICO_Zamknij" : _Komunikat.OK_Button.Image = My.Resources.ZAMKNIJ           ' Przypisanie ikony Zamknij
            Case "ICO_Zapisz" : _Komunikat.OK_Button.Image = My.Resources.ZAPISZ_OK           ' Przypisanie ikony Zapisz
            Case "ICO_Cofnij" : _Komunikat.OK_Button.Image = My.Resources.Cofnij           ' Przypisanie ikony Cofnij
            Case "ICO_Dodaj" : _Komunikat.OK_Button.Image = My.Resources.PLUS           ' Przypisanie ikony Plus
            Case Else : _Komunikat.OK_Button.Image = Nothing                                      ' Nic
        End Select
        ' Czy wystąpiła dana kombinacja
        _Komunikat.OK_Button.Visible = _Button_OK <> "" Or _Button_OK_ICO <> ""

        ' Przypisanie przycisku Cancel
        _Komunikat.Cancel_Button.Text = _Button_Cancel
        Select Case _Button_Cancel_ICO
            Case "ICO_OK" : _Komunikat.Cancel_Button.Image = My.Resources.OK           ' Przypisanie ikony OK
            Case "ICO_Zamknij" : _Komunikat.Cancel_Button.Image = My.Resources.ZAMKNIJ           ' Przypisanie ikony Zamknij
            Case "ICO_Zapisz" : _Komunikat.Cancel_Button.Image = My.Resources.ZAPISZ_OK           ' Przypisanie ikony Zapisz
            Case "ICO_Cofnij" : _Komunikat.Cancel_Button.Image = My.Resources.Cofnij           ' Przypisanie ikony Cofnij
            Case "ICO_Dodaj" : _Komunikat.Cancel_Button.Image = My.Resources.PLUS           ' Przypisanie ikony Plus
            Case Else : _Komunikat.Cancel_Button.Image = Nothing                            ' Nic
        End Select
        ' Czy wystąpiła dana kombinacja
        _Komunikat.Cancel_Button.Visible = _Button_Cancel <> "" Or _Button_Cancel_ICO <> ""

        Select Case _Ikona
            Case "ICO_Informacja" : _Komunikat.PictureBox1.Image = My.Resources.Informacja           ' Przypisanie Informacji
            Case "ICO_Uwaga" : _Komunikat.PictureBox1.Image = My.Resources.Uwaga           ' Przypisanie Uwagi
            Case "ICO_Pytanie" : _Komunikat.PictureBox1.Image = My.Resources.Pytanie           ' Przypisanie Pytania
            Case Else : _Komunikat.PictureBox1.Image = Nothing                                  ' Nic 
        End Select

        _Komunikat.TopMost = True                       ' Na wierzch
        _Odp = _Komunikat.ShowDialog()
        _Komunikat.Dispose()
        Return _Odp                                     ' Zwrócenie komunikatu

    End Function

    ''' <summary>
    ''' Puts "|" after every 100th character, then turns each CR LF pair into "|" so Komunikat shows
    ''' the text as lines. Line-break characters count toward the 100, and a pair split by an
    ''' inserted "|" is left unchanged. Nothing input throws on Length, and empty input returns "".
    ''' </summary>
    Public Function Komunikat_Podziel(ByVal _Tekst As String) As String
        ' Funkcja wstawiająca co 100 znaków znak | aby można było normalnie wyswietlać w komunikacie

        Dim _Napis As String

        _Napis = ""
        For _Zn As Integer = 1 To _Tekst.Length
            _Napis = _Napis & Mid(_Tekst, _Zn, 1)
            ' This is true only for multiples of 100: for 200, 2 = 2.0, but for 150, 1 <> 1.5. A
            ' 250-character text gets "|" after characters 100 and 200.
            If _Zn \ 100 = _Zn / 100 Then _Napis = _Napis & "|"
        Next _Zn

        _Napis = Replace(_Napis, ControlChars.CrLf, "|")        ' Podstawienie | w miejsce znaków końca linii

        Return _Napis

    End Function


End Module
