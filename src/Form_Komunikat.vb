' A dialog that closes with OK or Cancel, so the caller's ShowDialog receives that result. On load
' it attaches shared hover handlers to both buttons and sizes itself around Label1 and whichever
' buttons are visible. It also fills the shared JK_Poczta_ mail fields from the label text. Its
' send button overwrites those fields with a different subject and a user-description prompt, then
' calls JK_Wyslij_Poczte.
Imports System.Windows.Forms

Public Class Form_Komunikat
    Inherits Form_Pusta

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click      ' Nadanie wyniku
        ' Setting DialogResult is what ShowDialog hands back to the caller, so it must be set
        ' before Close.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click  ' Nadanie wyniku
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Form_Komunikat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load ' Ładowanie formy
        ' The handlers are attached at load time, so both buttons share the common hover behaviour
        ' from JK_Funkcje_Graficzne.
        AddHandler OK_Button.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter               ' Nadanie procedury odbierającej zdarzenie
        AddHandler OK_Button.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave               ' Nadanie procedury odbierającej zdarzenie

        AddHandler Cancel_Button.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter           ' Nadanie procedury odbierającej zdarzenie
        AddHandler Cancel_Button.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave           ' Nadanie procedury odbierającej zdarzenie

        ' Wysokość komunikatu i szerokość komunikatu, w zależności od tego czy jest więcej niż jeden przycisk
        Me.Height = Me.Label1.Height + 110
        ' A hidden button counts as zero width. For example, with a label width of 300, a visible
        ' OK button of width 100 and a hidden Cancel button, the sides compare 400 against 150, so
        ' the form width becomes 400.
        If Me.Label1.Width + 100 > IIf(Me.OK_Button.Visible = True, Me.OK_Button.Width, 0) + IIf(Me.Cancel_Button.Visible = True, Me.Cancel_Button.Width, 0) + 50 Then
            Me.Width = Me.Label1.Width + 100
        Else
            Me.Width = IIf(Me.OK_Button.Visible = True, Me.OK_Button.Width, 0) + IIf(Me.Cancel_Button.Visible = True, Me.Cancel_Button.Width, 0) + 50
        End If

        JK_Poczta_Adres_Do = "support@vendor.example"
        JK_Poczta_Temat = "Błąd w aplikacji : " & My.Application.Info.AssemblyName.Trim
        ' The label's CrLf breaks are swapped for JK_Poczta_CrLF, so a multi-line message keeps
        ' its line breaks in the mail body.
        JK_Poczta_Tresc = "Treść komunikatu : " & JK_Poczta_CrLF & JK_Poczta_CrLF & Replace(Label1.Text.Trim, ControlChars.CrLf, JK_Poczta_CrLF)

    End Sub
    Sub New()
        ' To połączenie jest wymagane przez projektanta.

        InitializeComponent()

        ' Dodaj wszelkie później inicjowanie po wywołaniu połączenia InitializeComponent.

        _TitleButton_Autor._Button_Nr = _TitleButton_Enum.Off
        _TitleButton_SprawdzAktualizacje._Button_Nr = _TitleButton_Enum.Off
        _TitleButton_Wyslij_Poczte._Button_Nr = _TitleButton_Enum.Off
        _TitleButton_Konfiguracja._Button_Nr = _TitleButton_Enum.Off
        _TitleButton_Pomoc._Button_Nr = _TitleButton_Enum.Off

    End Sub
    Private Sub Button_WyslijPoczte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_WyslijPoczte.Click

        JK_Poczta_Adres_Do = "support@vendor.example"
        JK_Poczta_Temat = "Komunikat z aplikacji : " & My.Application.Info.AssemblyName.Trim

        JK_Poczta_Tresc = "Treść komunikatu : " & JK_Poczta_CrLF & _
                          JK_Poczta_CrLF & _
                          Replace(Label1.Text.Trim, ControlChars.CrLf, JK_Poczta_CrLF) & _
                          JK_Poczta_CrLF & _
                          JK_Poczta_CrLF & _
                          "Dodatkowy opis użytkownika : "

        ' All mail fields and the footer flag are set before the send call, since it runs straight
        ' afterwards.
        JK_Poczta_Stopka = True

        JK_Wyslij_Poczte()

    End Sub

End Class
