''' <summary>
''' A report window whose constructor sets five title buttons, leaving only
''' _TitleButton_Wyslij_Poczte at On2; Drukuj_Raport creates, fills and shows it.
''' </summary>
Public Class Form_Drukuj
    Sub New()

        ' to wywołanie jest wymagane przez Projektanta.
        InitializeComponent()

        ' Dodaj wszelkie inicjowanie po wywołaniu InitializeComponent().
        _TitleButton_Autor._Button_Nr = _TitleButton_Enum.Off
        _TitleButton_SprawdzAktualizacje._Button_Nr = _TitleButton_Enum.Off
        _TitleButton_Wyslij_Poczte._Button_Nr = _TitleButton_Enum.On2
        _TitleButton_Konfiguracja._Button_Nr = _TitleButton_Enum.Off
        _TitleButton_Pomoc._Button_Nr = _TitleButton_Enum.Off

    End Sub
    Private Sub Form_Drukuj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each load resets the shared JK_Poczta_Adres_Do to empty and JK_Poczta_Stopka to False.
        JK_Poczta_Adres_Do = ""
        JK_Poczta_Stopka = False

    End Sub
    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

End Class
