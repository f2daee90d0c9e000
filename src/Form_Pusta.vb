''' <summary>
''' A base window for other forms: it picks the interface language from a registry value, adds five
''' custom buttons to the title bar and links menu items to the about, options, mail, update, help
''' and settings actions. The constructor gives each title button its owner, icon and slot. WndProc
''' then redraws those buttons after each non-client paint, activate or mouse-leave message, and
''' uses the same hit test, JK_TitleBarButton_Button_Click, both to hold back mouse-down and to run
''' the action on mouse-up. On every repaint the caption and the text of buttons and group boxes are
''' passed through JK_Jezyk_Interfejsu_Oddaj, while derived forms supply their own behaviour through
''' the overridable _TitleButton_Konfiguracja_Call and the _Form_Opcje field.
''' </summary>
Public Class Form_Pusta
    'Zmienne publiczne
    Public _TitleButton_Autor As JK_Title_Button
    Public _TitleButton_SprawdzAktualizacje As JK_Title_Button
    Public _TitleButton_Wyslij_Poczte As JK_Title_Button
    Public _TitleButton_Konfiguracja As JK_Title_Button
    Public _TitleButton_Pomoc As JK_Title_Button
    ''' <summary>
    ''' Starts as an empty new Form that TSMI_Opcje_Call shows modally, so a derived form puts its
    ''' own options form here; the warning in TSMI_Opcje_Call appears only if this is set to
    ''' Nothing.
    ''' </summary>
    Public _Form_Opcje As New Form

#Region "INICJALIZACJA"
    ''' <summary>
    ''' The registry value Jezyk_Interfejsu chooses the language: if it is missing or its text is
    ''' blank, PL is used; otherwise the trimmed text is parsed as a JK_Jezyk_Interfejsu_Enum member
    ''' name, so "DE" gives DE, and a name that is not a member makes Enum.Parse throw, so the form
    ''' is not built. The language is set before InitializeComponent, and the title buttons are
    ''' configured after it.
    ''' </summary>
    Public Sub New()
        ' Pobranie informacji o języku interfejsu
        If JK_Rejestry.Rejestr_Czy_jest("Jezyk_Interfejsu") = True Then
            'Jeżeli pusty to ma być język domyślny
            If JK_Rejestry.Rejestr_Odczytaj("Jezyk_Interfejsu").ToString.Trim = "" Then
                JK_Jezyk_Interfejsu_Ustaw(JK_Jezyk_Interfejsu_Enum.PL)
            Else
                JK_Jezyk_Interfejsu_Ustaw(CType([Enum].Parse(GetType(JK_Jezyk_Interfejsu_Enum), JK_Rejestry.Rejestr_Odczytaj("Jezyk_Interfejsu").ToString.Trim), JK_Jezyk_Interfejsu_Enum))
            End If
        Else
            JK_Jezyk_Interfejsu_Ustaw(JK_Jezyk_Interfejsu_Enum.PL)
        End If
        InitializeComponent()

        ' Dodanie przycisków na pasek tytułu
        _TitleButton_Autor._Wolajacy = Me
        _TitleButton_Autor._Ikona = My.Resources.ZENTEZO_IC
        ' The _Button_Nr values 1 to 5 give each title-bar button its slot. WndProc treats Off (0) as
        ' "no button", so a button left Off is neither drawn nor hit-tested on mouse-down.
        _TitleButton_Autor._Button_Nr = 1

        _TitleButton_SprawdzAktualizacje._Wolajacy = Me
        _TitleButton_SprawdzAktualizacje._Ikona = My.Resources.Szukaj_Aktualizacji
        _TitleButton_SprawdzAktualizacje._Button_Nr = 2

        _TitleButton_Wyslij_Poczte._Wolajacy = Me
        _TitleButton_Wyslij_Poczte._Ikona = My.Resources.koperta_zamknieta_16x16x32bit
        _TitleButton_Wyslij_Poczte._Button_Nr = 3

        _TitleButton_Konfiguracja._Wolajacy = Me
        _TitleButton_Konfiguracja._Ikona = My.Resources.KONFIGURACJA_16x16
        _TitleButton_Konfiguracja._Button_Nr = 4

        _TitleButton_Pomoc._Wolajacy = Me
        _TitleButton_Pomoc._Ikona = My.Resources.POMOC16x16
        _TitleButton_Pomoc._Button_Nr = 5


        'Przekazuję referencję do przycisku aktualizacji
        _Button_Aktualizacji = _TitleButton_SprawdzAktualizacje

    End Sub

#End Region


#Region "PASEK TYTUŁU ORAZ WINDOWS MESSAGE"
    ''' <summary>
    ''' Extends the default handling of three kinds of non-client message so the five title-bar
    ''' buttons are drawn and can be used; every other message goes straight to the base form.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef _Message As System.Windows.Forms.Message)
        ' ------------------------------------------------------------------
        ' PRZESŁONIĘCIE WNDPROC
        ' L.P. Dz m/d/r opis zmian
        ' 1. 01 01/09/2010
        '    - utworzenie
        ' -------------------------------------------------------------------------------------------
        Const WM_NCLBUTTONUP As Integer = &HA2
        Const WM_NCLBUTTONDOWN As Integer = &HA1
        Const WM_NCPAINT As Integer = &H85
        Const WM_NCACTIVATE As Integer = &H86
        Const WM_NCMOUSELEAVE As Integer = &H2A2
        Dim _Skip As Boolean


        Select Case _Message.Msg
            ' Base handling runs first so the standard frame is drawn, then each button that is
            ' not Off is drawn on top of it; drawing before the base call would be painted over.
            Case WM_NCPAINT, WM_NCACTIVATE, WM_NCMOUSELEAVE
                'Paint the windows LAST, so that it goes over all styles.

                MyBase.WndProc(_Message)

                If _TitleButton_Autor._Button_Nr <> _TitleButton_Enum.Off Then
                    JK_TitleBarButton_DrawButton(_TitleButton_Autor)
                End If
                If _TitleButton_SprawdzAktualizacje._Button_Nr <> _TitleButton_Enum.Off Then
                    JK_TitleBarButton_DrawButton(_TitleButton_SprawdzAktualizacje)
                End If
                If _TitleButton_Wyslij_Poczte._Button_Nr <> _TitleButton_Enum.Off Then
                    JK_TitleBarButton_DrawButton(_TitleButton_Wyslij_Poczte)
                End If
                If _TitleButton_Konfiguracja._Button_Nr <> _TitleButton_Enum.Off Then
                    JK_TitleBarButton_DrawButton(_TitleButton_Konfiguracja)
                End If

                If _TitleButton_Pomoc._Button_Nr <> _TitleButton_Enum.Off Then
                    JK_TitleBarButton_DrawButton(_TitleButton_Pomoc)
                End If


            Case WM_NCLBUTTONDOWN
                ' _Skip stays True only when no active button is under the cursor; if any button
                ' reports a hit, base WndProc is not called, so Windows does not start its own
                ' non-client handling of the press, such as moving the window.
                _Skip = True
                If _TitleButton_Autor._Button_Nr <> _TitleButton_Enum.Off Then
                    If JK_TitleBarButton_Button_Click(_TitleButton_Autor, _Message) = True Then _Skip = False
                End If
                If _TitleButton_SprawdzAktualizacje._Button_Nr <> _TitleButton_Enum.Off Then
                    If JK_TitleBarButton_Button_Click(_TitleButton_SprawdzAktualizacje, _Message) = True Then _Skip = False
                End If
                If _TitleButton_Wyslij_Poczte._Button_Nr <> _TitleButton_Enum.Off Then
                    If JK_TitleBarButton_Button_Click(_TitleButton_Wyslij_Poczte, _Message) = True Then _Skip = False
                End If
                If _TitleButton_Konfiguracja._Button_Nr <> _TitleButton_Enum.Off Then
                    If JK_TitleBarButton_Button_Click(_TitleButton_Konfiguracja, _Message) = True Then _Skip = False
                End If
                If _TitleButton_Pomoc._Button_Nr <> _TitleButton_Enum.Off Then
                    If JK_TitleBarButton_Button_Click(_TitleButton_Pomoc, _Message) = True Then _Skip = False
                End If
                If _Skip = True Then MyBase.WndProc(_Message)

            Case WM_NCLBUTTONUP
                ' Buttons are tested in slot order and only the first hit acts. The about dialog
                ' is modal and disposed afterwards, while help opens modeless with this form as
                ' owner. A release outside every button goes to the base form.
                If JK_TitleBarButton_Button_Click(_TitleButton_Autor, _Message) = True Then
                    Dim frm As New Form_Autor
                    frm.ShowDialog(Me)
                    frm.Dispose()
                ElseIf JK_TitleBarButton_Button_Click(_TitleButton_SprawdzAktualizacje, _Message) = True Then
                    JK_Update_Start(False, _TitleButton_SprawdzAktualizacje)
                ElseIf JK_TitleBarButton_Button_Click(_TitleButton_Wyslij_Poczte, _Message) = True Then
                    ' The shared mail fields are not set here, so JK_Wyslij_Poczte is called with
                    ' whatever values TSMI_Poczta_Click or other code last stored in them.
                    JK_Wyslij_Poczte()
                ElseIf JK_TitleBarButton_Button_Click(_TitleButton_Konfiguracja, _Message) = True Then
                    ' Goes through the overridable method so a derived form can replace the
                    ' configuration action.
                    _TitleButton_Konfiguracja_Call()
                ElseIf JK_TitleBarButton_Button_Click(_TitleButton_Pomoc, _Message) = True Then
                    Dim frm As New JK_Biblioteka_1.Form_Pomoc
                    frm.Show(Me)
                Else
                    MyBase.WndProc(_Message)
                End If
            Case Else
                'Pass along all other messages.
                MyBase.WndProc(_Message)
        End Select

    End Sub
    ''' <summary>
    ''' Default configuration action: it only shows a warning that a derived form has to override
    ''' this method.
    ''' </summary>
    Public Overridable Sub _TitleButton_Konfiguracja_Call()
        '-----------------------------------------------------
        Dim _Str As String
        _Str = "Aby zmienić to okno należy użyć :|"
        _Str = _Str & "Protected Overrides Sub _TitleButton_Konfiguracja_Call|"
        _Str = _Str & "   ...|"
        _Str = _Str & "End Sub"
        Komunikat("Czerwone", "ICO_Uwaga", "Uwaga", _Str, "", "ICO_OK", "", "")
    End Sub

#End Region

#Region "JĘZYK INTERFEJSU"

    Private Sub Form_Pusta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    ''' <summary>
    ''' Runs on every paint, not once at load, so the caption is passed through
    ''' JK_Jezyk_Interfejsu_Oddaj each time the form repaints.
    ''' </summary>
    Private Sub Form_Pusta_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' --------------------------------------------------------------------------
        ' PAINT - zmiana języka interfejsu
        ' L.P.  Dz  m/d/r   Opis zmian
        ' 1.    01  07/10/2015
        '       - utworzenie
        ' --------------------------------------------------------------------------        
        Me.Text = JK_Jezyk_Interfejsu_Oddaj(Me.Text)
    End Sub
    ''' <summary>
    ''' A second handler of the same Paint event; it walks the control tree so button and group box
    ''' captions follow the chosen language on each repaint.
    ''' </summary>
    Public Sub Form_Paint_Jezyk() Handles Me.Paint
        ' -----------------------------------------------------------------------------------
        ' PAINT_JEZYK
        ' L.P. Dz  m/d/r   Opis zmian
        ' 1.   01  02/20/2015
        '      - utworzenie
        ' -----------------------------------------------------------------------------------
        ' Zmiana języka interfejsu
        Wszystkie_Formanty(Me)
    End Sub
    ''' <summary>
    ''' Recursive walk over _Formant.Controls. Only Buttons and GroupBoxes are translated, and only
    ''' their children are walked, so a button inside a Panel or TabPage is not reached. Blank
    ''' captions are left unchanged. Any exception thrown while translating one control is ignored,
    ''' so the walk continues with the next control.
    ''' </summary>
    Private Sub Wszystkie_Formanty(ByVal _Formant As System.Windows.Forms.Control)
        ' -----------------------------------------------------------------------------------
        ' WSZYSTKIE_FORMANTY
        ' L.P. Dz    m/d/r        Opis zmian
        ' 1.   01    02/20/2015
        '      - utworzenie
        ' -----------------------------------------------------------------------------------
        Dim _Formant_K As System.Windows.Forms.Control

        For Each _Formant_K In _Formant.Controls
            'Obsługujemy jedynie buttony i grupy
            If TypeOf _Formant_K Is System.Windows.Forms.Button Or TypeOf _Formant_K Is System.Windows.Forms.GroupBox Then
                Try
                    If _Formant_K.Text.Trim <> "" Then
                        _Formant_K.Text = JK_Jezyk_Interfejsu_Oddaj(_Formant_K.Text)
                    End If
                Catch ex As System.Exception
                End Try
                If _Formant_K.Controls.Count > 0 Then
                    Wszystkie_Formanty(_Formant_K)
                End If
            End If
        Next

    End Sub
#End Region


    Private Sub TSB_Autor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Autor.Click
        Dim frm As New Form_Autor
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Server settings are edited in a modal dialog that is disposed afterwards; the message that
    ''' follows tells the user the changes apply only after the application is restarted.
    ''' </summary>
    Private Sub TSMI_Konfiguracja_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMI_Konfiguracja.Click
        Dim frm As New Form_Log_Serwer
        frm.ShowDialog(Me)
        frm.Dispose()
        Komunikat("Czerwone", "ICO_Uwaga", "Uwaga", "Aby zmiany zostały wprowadzone uruchom ponownie aplikację!", "", "ICO_OK", "", "")
    End Sub

    Private Sub TSMI_ZmianaHasla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_ZmianaHasla.Click
        Dim frm As New Form_Zmiana_Hasla
        frm.ShowDialog(Me)
    End Sub

    Private Sub TSMI_PL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_PL.Click
        JK_Jezyk_Interfejsu_Ustaw(JK_Jezyk_Interfejsu_Enum.PL)
    End Sub

    Private Sub TSMI_DE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_DE.Click
        JK_Jezyk_Interfejsu_Ustaw(JK_Jezyk_Interfejsu_Enum.DE)
    End Sub

    ''' <summary>
    ''' The English menu item selects the US enum value.
    ''' </summary>
    Private Sub TSMI_EN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_EN.Click
        JK_Jezyk_Interfejsu_Ustaw(JK_Jezyk_Interfejsu_Enum.US)
    End Sub

    Private Sub TSMI_RU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_RU.Click
        JK_Jezyk_Interfejsu_Ustaw(JK_Jezyk_Interfejsu_Enum.RU)
    End Sub

    Private Sub TSB_Pomoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Pomoc.Click
        Dim frm As New Form_Pomoc
        frm.Show(Me)
    End Sub

    Private Sub TSMI_Opcje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_Opcje.Click
        TSMI_Opcje_Call()
    End Sub

    ''' <summary>
    ''' The shared mail fields are filled first because JK_Wyslij_Poczte takes no arguments. The
    ''' subject ends with the trimmed assembly name, and the body starts with a label followed by
    ''' two JK_Poczta_CrLF breaks.
    ''' </summary>
    Private Sub TSMI_Poczta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_Poczta.Click
        JK_Poczta_Adres_Do = "aplikacje@producent.example"
        JK_Poczta_Temat = "Zgłoszenie dotyczące aplikacjiLog  : " & My.Application.Info.AssemblyName.Trim
        JK_Poczta_Tresc = "Treść zgłoszenia : " & JK_Poczta_CrLF & JK_Poczta_CrLF
        JK_Poczta_Stopka = True
        JK_Wyslij_Poczte()
    End Sub

    Private Sub TSMI_Aktualizacja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_Aktualizacja.Click
        ' Passes the menu item, where the title-bar path passes _TitleButton_SprawdzAktualizacje.
        JK_Update_Start(False, TSMI_Aktualizacja)
    End Sub

    Private Sub TSMI_WWW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_WWW.Click
        ' Process.Start hands the address to the shell to open; any failure, such as no handler
        ' for the address, is ignored.
        Try
            System.Diagnostics.Process.Start("www.producent.example")
        Catch ex As System.Exception
        End Try
    End Sub
    ''' <summary>
    ''' Public so that derived forms as well as the menu can open the options window; it is shown
    ''' modally without an owner.
    ''' </summary>
    Public Sub TSMI_Opcje_Call()
        ' -----------------------------------------------------------------------------------------
        ' OPCJE
        ' Przemianować formatkę :_Form_Opcje
        ' L.P. Dz  m/d/r   Opis zmian
        ' 1.   01  06/13/2009
        '      - utworzenie
        ' 2.   02  09/21/2013
        '      - modyfikacja do 64 bit
        ' -----------------------------------------------------------------------------------------
        Dim _Str As String
        If IsNothing(_Form_Opcje) = True Then
            _Str = "Aby zmienić to okno należy podstawić|"
            _Str = _Str & "pod zmienną _Form_Opcje|"
            _Str = _Str & "obiekt (formatkę) opcji."
            Komunikat("Czerwone", "ICO_Uwaga", "Uwaga", _Str, "", "ICO_OK", "", "")
            Exit Sub
        End If
        _Form_Opcje.ShowDialog()
    End Sub

    Private Sub TSP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSP1.Click

    End Sub

    Private Sub TSMI_UstawieniaSMTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_UstawieniaSMTP.Click
        Dim Frm As New Form_Poczta_SMTP_Ustawienia
        Frm.ShowDialog()
    End Sub
End Class
