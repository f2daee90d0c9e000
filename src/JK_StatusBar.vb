''' <summary>
''' Event handlers for a status bar's buttons and menu items. Each handler opens a form, switches
''' the interface language, prepares and sends a mail, starts an update or opens a web address. The
''' mail handler works through shared JK_Poczta_ values that must be set before JK_Wyslij_Poczte
''' runs. TSMI_Opcje_Call is overridable, so derived classes can replace what the options item does.
''' </summary>
Public Class JK_StatusBar

    Private Sub TSB_Autor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Autor.Click
        Dim Form1 As New Form_Autor
        Form1.ShowDialog(Me)
    End Sub

    Private Sub TSMI_Konfiguracja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_Konfiguracja.Click
        Dim Form_Log_Serwer As New Form_Log_Serwer
        ' ShowDialog is modal, so the restart notice appears only after this form closes.
        Form_Log_Serwer.ShowDialog(Me)

        '=============== KOMUNIKAT INFORMACYJNY ========================
        Call Komunikat("Czerwone", "ICO_Uwaga", "Uwaga", "Aby zmiany zostały wprowadzone uruchom ponownie aplikację!", "", "ICO_OK", "", "")
    End Sub

    Private Sub TSMI_ZmianaHasla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_ZmianaHasla.Click
        Dim Form1 As New Form_Zmiana_Hasla
        Form1.ShowDialog(Me)
    End Sub

    Private Sub TSMI_PL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_PL.Click
        JK_Jezyk_Interfejsu_Ustaw(JK_Jezyk_Interfejsu_Enum.PL)
    End Sub

    Private Sub TSMI_DE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_DE.Click
        JK_Jezyk_Interfejsu_Ustaw(JK_Jezyk_Interfejsu_Enum.DE)
    End Sub

    Private Sub TSMI_EN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_EN.Click
        ' The EN item selects the US value of the enum, not an EN one.
        JK_Jezyk_Interfejsu_Ustaw(JK_Jezyk_Interfejsu_Enum.US)
    End Sub

    Private Sub TSMI_RU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_RU.Click
        JK_Jezyk_Interfejsu_Ustaw(JK_Jezyk_Interfejsu_Enum.RU)
    End Sub

    Private Sub TSB_Pomoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Pomoc.Click
        Dim FORM_POMOC As New Form_Pomoc
        ' Show is non-modal, unlike the other forms here, so help can stay open while the owner is
        ' used.
        FORM_POMOC.Show(Me)
    End Sub

    Private Sub TSMI_Opcje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_Opcje.Click
        Call TSMI_Opcje_Call()
    End Sub

    Private Sub TSMI_Poczta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_Poczta.Click

        ' The four JK_Poczta_ values are assigned before JK_Wyslij_Poczte, which takes no
        ' arguments. The body ends with two JK_Poczta_CrLF, leaving room for text after the label.
        JK_Poczta_Adres_Do = "aplikacje@vendor.example"
        JK_Poczta_Temat = "Zgłoszenie dotyczące aplikacjiLog  : " & My.Application.Info.AssemblyName.Trim
        JK_Poczta_Tresc = "Treść zgłoszenia : " & JK_Poczta_CrLF & JK_Poczta_CrLF
        JK_Poczta_Stopka = True
        JK_Wyslij_Poczte()

    End Sub

    Private Sub TSMI_Aktualizacja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_Aktualizacja.Click
        ' Passes False and the clicked menu item itself to JK_Update_Start.
        JK_Update_Start(False, TSMI_Aktualizacja)
    End Sub

    Private Sub TSMI_WWW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_WWW.Click
        Try
            ' Any exception from Process.Start is caught and ignored, so a failed start leaves no
            ' message.
            Process.Start("www.vendor.example")
        Catch ex As Exception

        End Try
    End Sub

    Public Overridable Sub TSMI_Opcje_Call()
        ' The message parts are separated by '|' characters.
        Dim Tresc As String = "Aby zmienić to okno należy użyć :|"
        Tresc &= "Protected Overrides Sub TSMI_Opcje_Call|"
        Tresc &= "   ...|"
        Tresc &= "End Sub"

        Call Komunikat("Czerwone", "ICO_Uwaga", "Uwaga", Tresc, "", "ICO_OK", "", "")

    End Sub

    Private Sub TSP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSP1.Click

    End Sub

    Private Sub TSMI_UstawieniaSMTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_UstawieniaSMTP.Click
        '======================= USTAWIENIA PARAMETROW UZYTKOWNIKA =========================
        Dim Form1 As New Form_Poczta_SMTP_Ustawienia
        ' Called with no owner, unlike the other dialogs here that pass Me.
        Form1.ShowDialog()

    End Sub
End Class
