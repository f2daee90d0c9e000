' A host program's part, and no more: a window on the library's Form_Pusta with its status bar.
Public Class Form_Przyklad
    Inherits Form_Pusta

    Public Sub New()
        Text = "Przykład - JKBiblioteka1"
        JK_Status_Bar.Visible = True
        TSMI_Opcje.Visible = True
        TSMI_UstawieniaSMTP.Visible = True
        TSMI_ZmianaHasla.Visible = True
        TSMI_ZmianaJezyka.Visible = True
        TSMI_DE.Visible = True
        TSMI_EN.Visible = True
        TSMI_RU.Visible = True
        TSB_Pomoc.Visible = True
    End Sub

    Private Sub Form_Przyklad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Ustal_Connection(Me)
        If Tag = False Then
            Close()
        Else
            Tabela_CDN_JK_Operatorzy()
        End If
    End Sub

End Class

Module Program
    Sub Main()
        Application.Run(New Form_Przyklad)
    End Sub
End Module
