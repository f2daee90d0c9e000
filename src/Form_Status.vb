''' <summary>
''' Collects processing messages as rows of a one-column status grid and lets the user review,
''' filter, print or mail them once work ends. Callers append rows with Dodaj_Opis or rewrite the
''' newest row with Zmien_Opis, and the _Jezyk variants first pass the text through
''' JK_Jezyk_Interfejsu_Oddaj. A leading "#C" or "#P" in appended text sets the row's colour and is
''' removed from the text, and "#C" also sets Status_Blad and shows a warning label. Enabling the
''' close button marks the end of processing: it reveals the mail button and unlocks the checkbox
''' filter, which relies on those row colours.
''' </summary>
Public Class Form_Status
    Public Czy_Drukowanie As Boolean = False
    ''' <summary>
    ''' Set by the first "#C" message and never cleared in this class, so after processing it tells
    ''' whether any error row was added.
    ''' </summary>
    Public Status_Blad As Boolean = False

    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub
    Public Sub Zmien_Opis_Jezyk(ByVal Tekst As String)
        Zmien_Opis(JK_Jezyk_Interfejsu_Oddaj(Tekst))
    End Sub
    Public Sub Zmien_Opis(ByVal Tekst As String)
        'Zmiana opisu ostatniego wiersza
        DGV_Status.Rows(DGV_Status.RowCount - 1).Cells("DGV_COLUMN_OPIS").Value = Tekst
        DGV_Status.Refresh()
        DGV_Status.FirstDisplayedScrollingRowIndex = DGV_Status.RowCount - 1
    End Sub
    Public Sub Dodaj_Opis_Jezyk(ByVal Tekst As String)
        Dodaj_Opis(JK_Jezyk_Interfejsu_Oddaj(Tekst))
    End Sub
    Public Sub Dodaj_Opis(ByVal Tekst As String)
        ' The worker is started only when idle, because RunWorkerAsync on a busy BackgroundWorker
        ' throws.
        If BackgroundWorker1.IsBusy = False Then
            BackgroundWorker1.RunWorkerAsync()
        End If

        'Stworzenie nowego wiersza
        Dim Nr_Wiersza As Integer = DGV_Status.Rows.Add
        '
        'Pierwsze dwa znaki tekstu oznaczają status przetwarzania
        '#C - błąd, tło wiersza OrangeRed
        '
        If Mid(Tekst, 1, 2) = "#C" Then
            ' Mid is 1-based, so for "#CBrak pliku" the row turns OrangeRed and Mid(Tekst, 3)
            ' leaves "Brak pliku". Text shorter than two characters matches neither marker and is
            ' shown unchanged.
            Dim Komorka As DataGridViewCell
            Komorka = DGV_Status.Rows(Nr_Wiersza).Cells("DGV_COLUMN_OPIS")
            Komorka.Style.BackColor = Color.OrangeRed
            Komorka.Style.ApplyStyle(Komorka.Style)
            ' Only the marker is stripped; a "#P" after it stays in the text of this error row.
            Tekst = Mid(Tekst, 3)
            Label1.Text = JK_Jezyk_Interfejsu_Oddaj("!!! UWAGA !!! Stwierdzono błędy!")
            Label1.Visible = True
            Me.Refresh()
            Status_Blad = True
            '#P - ostrzeżenie, tło wiersza Orange
        ElseIf Mid(Tekst, 1, 2) = "#P" Then
            Dim Komorka As DataGridViewCell
            Komorka = DGV_Status.Rows(Nr_Wiersza).Cells("DGV_COLUMN_OPIS")
            Komorka.Style.BackColor = Color.Orange
            Komorka.Style.ApplyStyle(Komorka.Style)
            Tekst = Mid(Tekst, 3)
            Me.Refresh()
        End If

        DGV_Status.Rows(Nr_Wiersza).Cells("DGV_COLUMN_OPIS").Value = Tekst
        ' Scrolls so that the newest message stays in view.
        DGV_Status.FirstDisplayedScrollingRowIndex = Nr_Wiersza
        DGV_Status.Refresh()
    End Sub
    Private Sub Form_Status_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Refresh()
    End Sub
    Private Sub Form_Status_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_MouseLeave
        Me.Button_Drukuj.Visible = False
        Label1.Text = ""
        CheckBox1.Enabled = False

    End Sub
    Private Sub Button_Zamknij_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.EnabledChanged
        ' Cancellation is requested only when the worker supports it, because CancelAsync throws
        ' otherwise.
        If Button_Zamknij.Enabled = True Then
            Button_WyslijPoczte.Visible = True
            Form_Status_ResizeEnd(sender, e)
            If BackgroundWorker1.WorkerSupportsCancellation Then
                BackgroundWorker1.CancelAsync()
            End If
            CheckBox1.Enabled = True

        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim Progres As New JK_Progres
        Dim row As DataGridViewRow
        If CheckBox1.Checked = True Then
            JK_Progres_Pokaz(Me, Progres)
            ' The grid is hidden while row visibility changes, so it does not repaint once for
            ' every row.
            DGV_Status.Visible = False
            For Each row In DGV_Status.Rows
                ' A row stays visible only if its cell was coloured by a "#C" or "#P" marker. Any
                ' other row is hidden.
                row.Visible = (row.Cells("DGV_COLUMN_OPIS").Style.BackColor = Color.Orange) Or _
                          (row.Cells("DGV_COLUMN_OPIS").Style.BackColor = Color.OrangeRed)
            Next
            DGV_Status.Visible = True
            DGV_Status.Refresh()
            JK_Progres_Ukryj(Progres)
        Else
            JK_Progres_Pokaz(Me, Progres)
            DGV_Status.Visible = False
            For Each row In DGV_Status.Rows
                row.Visible = True
            Next
            DGV_Status.Visible = True
            DGV_Status.Refresh()
            JK_Progres_Ukryj(Progres)
        End If
    End Sub
    Private Sub Button_Drukuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drukuj.Click


        ' The report path is the application folder, a backslash, the assembly name and
        ' "_Status.rtf".
        Drukuj_Raport(My.Application.Info.DirectoryPath & _
                      "\" & My.Application.Info.AssemblyName & _
                      "_Status.rtf", "", Nothing)

    End Sub
    Private Sub DGV_Status_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV_Status.CellMouseDoubleClick
        Dim TEXT1 As String
        Dim TEXT2 As String
        Dim ZNAK1 As String
        TEXT1 = DGV_Status.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        TEXT2 = "||"
        For lp As Integer = 1 To TEXT1.Length
            ZNAK1 = Mid(TEXT1, lp, 1)
            TEXT2 = TEXT2 & ZNAK1
            ' lp / 100 equals lp \ 100 only when lp is a multiple of 100, so "||" follows every
            ' hundredth character. For example, 250 characters get separators after characters 100
            ' and 200, plus the leading one.
            If lp / 100 = lp \ 100 Then TEXT2 = TEXT2 & "||"
        Next
        ' Each CRLF pair is then turned into a single "|".
        TEXT2 = Replace(TEXT2, vbCrLf, "|")
        Komunikat("Szare", "ICO_Informacja", "Pozycja okna statusu", TEXT2, "", "", "", "ICO_OK")

    End Sub
    Sub New()


        ' To wywołanie jest wymagane przez projektanta.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        '
        ' Usuwanie przycisków tytułowych
        _TitleButton_Autor._Button_Nr = _TitleButton_Enum.Off
        ' These calls come after InitializeComponent, so they override whatever title buttons the
        ' designer set up.
        _TitleButton_SprawdzAktualizacje._Button_Nr = _TitleButton_Enum.Off
        _TitleButton_Wyslij_Poczte._Button_Nr = _TitleButton_Enum.Off
        _TitleButton_Konfiguracja._Button_Nr = _TitleButton_Enum.Off
        _TitleButton_Pomoc._Button_Nr = _TitleButton_Enum.Off
    End Sub
    Private Sub Form_Status_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

    End Sub
    Dim Sekund As Integer = 0
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

    End Sub
    Private Sub Button_WyslijPoczte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_WyslijPoczte.Click
        JK_Poczta_Adres_Do = "aplikacje@producent.example"
        JK_Poczta_Temat = "Log statusu z aplikacji : " & My.Application.Info.AssemblyName.Trim
        JK_Poczta_Tresc = "Treść statusu : " & JK_Poczta_CrLF & JK_Poczta_CrLF
        Dim DGR As DataGridViewRow
        For Each DGR In DGV_Status.Rows
            ' Every row is added, including rows the filter has hidden, each trimmed and ended
            ' with JK_Poczta_CrLF.
            JK_Poczta_Tresc = JK_Poczta_Tresc & DGR.Cells("DGV_COLUMN_OPIS").Value.ToString.Trim & JK_Poczta_CrLF
        Next

        JK_Wyslij_Poczte()
    End Sub
End Class
