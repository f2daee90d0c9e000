''' <summary>
''' SMTP settings read by JK_Wyslij_PoczteSMTP. Loads them from the registry or defaults, and Save
''' writes them back, as Form_Log_Serwer does with its values.
''' </summary>
Public Class Form_Poczta_SMTP_Ustawienia

    Private Sub Form_Poczta_SMTP_Ustawienia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler Button_Zapisz.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zapisz.MouseLeave, AddressOf JK_MouseLeave
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_MouseLeave

        ' As in JK_Wyslij_PoczteSMTP, SMTP is off until saved otherwise.
        CheckBox_Wylaczone.Checked = If(Rejestr_Odczytaj("SMTP_Wylaczone"), "True") = "True"
        If Rejestr_Czy_jest("SMTP_eMail") Then TextBox_eMail.Text = Rejestr_Odczytaj("SMTP_eMail")
        If Rejestr_Czy_jest("SMTP_Host") Then TextBox_Host.Text = Rejestr_Odczytaj("SMTP_Host")
        If Rejestr_Czy_jest("SMTP_port") Then TextBox_Port.Text = Rejestr_Odczytaj("SMTP_port") Else TextBox_Port.Text = "25"
        If Rejestr_Czy_jest("SMTP_Login") Then TextBox_Login.Text = Rejestr_Odczytaj("SMTP_Login")
        If Rejestr_Czy_jest("SMTP_Pass") Then
            ' Stored as 10 filler characters, the password and 8 more, three times through JK_Kr.
            Dim Pass As String = Mid(JK_Kr(JK_Kr(JK_Kr(Rejestr_Odczytaj("SMTP_Pass"), False), False), False), 11)
            TextBox_Haslo.Text = Mid(Pass, 1, Pass.Length - 8)
        End If
        CheckBox_Uwierzytelnianie.Checked = CStr(Rejestr_Odczytaj("SMTP_uwierzytelnienia_klienta")) = "TAK"
        CheckBox_SSL.Checked = CStr(Rejestr_Odczytaj("SMTP_SSL")) = "TAK"
    End Sub

    Private Sub Button_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click
        Rejestr_Zapisz("SMTP_Wylaczone", CheckBox_Wylaczone.Checked)
        Rejestr_Zapisz("SMTP_eMail", TextBox_eMail.Text.Trim)
        Rejestr_Zapisz("SMTP_Host", TextBox_Host.Text.Trim)
        Rejestr_Zapisz("SMTP_port", TextBox_Port.Text.Trim)
        Rejestr_Zapisz("SMTP_Login", TextBox_Login.Text.Trim)
        Rejestr_Zapisz("SMTP_Pass", JK_Kr(JK_Kr(JK_Kr(Wypelnienie(10) & TextBox_Haslo.Text & Wypelnienie(8), True), True), True))
        Rejestr_Zapisz("SMTP_uwierzytelnienia_klienta", IIf(CheckBox_Uwierzytelnianie.Checked, "TAK", "NIE"))
        Rejestr_Zapisz("SMTP_SSL", IIf(CheckBox_SSL.Checked, "TAK", "NIE"))
        Close()
    End Sub

    ''' <summary>
    ''' Random letters D to R: three passes of JK_Kr keep them printable.
    ''' </summary>
    Private Function Wypelnienie(ByVal _Ile As Integer) As String
        Dim Los As New Random
        Dim Tekst As String = ""
        For i As Integer = 1 To _Ile
            Tekst &= Chr(Los.Next(Asc("D"), Asc("R") + 1))
        Next
        Return Tekst
    End Function

End Class
