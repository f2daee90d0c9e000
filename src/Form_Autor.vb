''' <summary>
''' Dialog that shows licence details and the author's contact links. On load, it gives both buttons
''' the same hover handlers. It shows the print button only when the licence report file sits beside
''' the executable. It then fills the labels from the licence values once JK_Licencja has been
''' called.
''' </summary>
Public Class Form_Autor

    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub

    Private Sub Form_Autor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler Me.Button_Drukuj.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Me.Button_Drukuj.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave

        AddHandler Me.Button_Zamknij.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Me.Button_Zamknij.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave

        ' Printing is offered only when Licencja.rpt exists in the application folder.
        Me.Button_Drukuj.Visible = FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Licencja.rpt")

        ' Called before the labels are filled, since they read the _Licencja_ values afterwards.
        JK_Licencja(_Wspolpraca_Z_Optima) ' Ustalenie licencji

        Me.Label1.Text = "licencja w wersji " + _Licencja_Wersja + " udzielona dla : "
        Me.Label_Licencja.Text = _Licencja_Text
        Me.Label_Data.Text = _Licencja_Data
    End Sub

    Private Sub Button_Drukuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drukuj.Click
        Drukuj_Raport("Licencja.rpt", "", Nothing)
    End Sub

    Private Sub LinkLabel_WWW_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_WWW.LinkClicked
        ' Any failure to open the link's text is ignored, so the form stays open.
        Try
            System.Diagnostics.Process.Start(Me.LinkLabel_WWW.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel_EMAIL_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_EMAIL.LinkClicked
        ' The shared mail fields are set before JK_Wyslij_Poczte is called, with the subject and
        ' body left empty.
        JK_Poczta_Adres_Do = Me.LinkLabel_EMAIL.Text.Trim
        JK_Poczta_Temat = ""
        JK_Poczta_Tresc = ""
        JK_Wyslij_Poczte()
    End Sub
End Class
