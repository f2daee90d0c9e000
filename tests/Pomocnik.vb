Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal windows the library opens while a test runs: notes each one (a message's
''' title and text) and closes it (Zamknij), or hands it to Akcja, which may fill it in and press
''' its buttons.
''' </summary>
Public Class Okna
    Implements IDisposable

    Public ReadOnly Teksty As New List(Of String)
    Public ReadOnly Pokazane As New List(Of Form)
    Public Wynik As DialogResult
    Public Akcja As Action(Of Form)
    Private WithEvents Zegar As New System.Windows.Forms.Timer With {.Interval = 50}

    Public Sub New(Optional ByVal _Wynik As DialogResult = DialogResult.OK, Optional ByVal _Akcja As Action(Of Form) = Nothing)
        Wynik = _Wynik
        Akcja = _Akcja
        Zegar.Start()
    End Sub

    Private Sub Zegar_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Zegar.Tick
        For Each Okno As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not Okno.Modal OrElse Not Okno.Visible OrElse Pokazane.Contains(Okno) Then Continue For
            Pokazane.Add(Okno)
            If TypeOf Okno Is Form_Komunikat Then
                Teksty.Add(Okno.Text & "|" & CType(Okno, Form_Komunikat).Label1.Text)
            Else
                Teksty.Add(Okno.Text)
            End If
            ' Run outside the tick, so a window the answer opens is answered by a later tick.
            Dim Tu As Form = Okno
            Okno.BeginInvoke(New MethodInvoker(Sub() If Akcja Is Nothing Then Zamknij(Tu) Else Akcja(Tu)))
        Next
    End Sub

    ''' <summary>
    ''' A message gets the test's answer; any other window is cancelled.
    ''' </summary>
    Public Sub Zamknij(ByVal _Okno As Form)
        _Okno.DialogResult = If(TypeOf _Okno Is Form_Komunikat, Wynik, DialogResult.Cancel)
    End Sub

    Public Function Tekst() As String
        Return String.Join(vbLf, Teksty)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Zegar.Dispose()
    End Sub
End Class

''' <summary>
''' Each test starts with no saved settings; the program folder and name are the runner's.
''' </summary>
Public MustInherit Class Test_Bazowy
    Protected Shared ReadOnly Folder As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location)
    Protected Shared ReadOnly Nazwa As String = Reflection.Assembly.GetEntryAssembly().GetName().Name
    ' A version newer than the program's that sorts lower as text ("12.0.0.0" against "2.9.3.0").
    Protected Shared ReadOnly Nowsza As String = (My.Application.Info.Version.Major + 10) & ".0.0.0"

    Protected Sub New()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\" & Nazwa, False)
        _Czy_Jest_SQL = True
        _Wspolpraca_Z_Optima = True
        DGV_Par_Dodatkowe = Nothing
    End Sub

    ''' <summary>
    ''' Lets the windows work until the condition holds, for at most the given seconds.
    ''' </summary>
    Protected Shared Function Czekaj(ByVal _Warunek As Func(Of Boolean), Optional ByVal _Sekund As Integer = 10) As Boolean
        Dim Koniec As Date = Now.AddSeconds(_Sekund)
        While Not _Warunek() And Now < Koniec
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return _Warunek()
    End Function
End Class
