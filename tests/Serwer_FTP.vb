Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' A one-upload FTP server on this machine's loopback for the usage-log test: requests for the
''' address it is given are sent to it, and it notes the login, the password and the stored file's
''' name and text.
''' </summary>
Public Class Serwer_FTP
    Implements IWebRequestCreate

    ''' <summary>
    ''' Set by the newest constructor. Utworz reads the port from this field rather than from Me, so
    ''' the latest server takes every redirected request.
    ''' </summary>
    Private Shared Biezacy As Serwer_FTP
    ''' <summary>
    ''' Port 0 lets the system pick a free port. Utworz reads it back from LocalEndpoint.
    ''' </summary>
    Private ReadOnly Nasluch As New TcpListener(IPAddress.Loopback, 0)
    Public Login As String = ""
    Public Haslo As String = ""
    Public Plik As String = ""
    Public Tresc As String = ""
    ''' <summary>
    ''' Set right after STOR has read the whole upload, so a test that waits on it can then read
    ''' Plik and Tresc.
    ''' </summary>
    Public ReadOnly Koniec As New Threading.ManualResetEvent(False)

    Public Sub New(ByVal _Adres As String)
        Nasluch.Start()
        Biezacy = Me
        ' From here, WebRequest.Create for any URI that starts with _Adres goes through Utworz
        ' instead of the built-in FTP handler.
        WebRequest.RegisterPrefix(_Adres, Me)
        Dim Watek As New Threading.Thread(AddressOf Obsluz) With {.IsBackground = True}
        Watek.Start()
    End Sub

    Private Function Utworz(ByVal _Uri As Uri) As WebRequest Implements IWebRequestCreate.Create
        Dim Port As Integer = CType(Biezacy.Nasluch.LocalEndpoint, IPEndPoint).Port
        Return WebRequest.Create(New Uri("ftp://" & IPAddress.Loopback.ToString & ":" & Port & _Uri.AbsolutePath))
    End Function

    Private Sub Obsluz()
        ' Serves a single client connection. After that, the listener is stopped.
        Using Klient = Nasluch.AcceptTcpClient(), Strumien = Klient.GetStream(), Czytaj As New IO.StreamReader(Strumien), Pisz As New IO.StreamWriter(Strumien)
            Pisz.NewLine = vbCrLf
            Pisz.AutoFlush = True
            Pisz.WriteLine("220 localhost")
            Dim Dane As TcpListener = Nothing
            Do
                Dim Linia As String = Czytaj.ReadLine()
                If Linia Is Nothing Then Exit Do
                Dim Slowo As String = Linia.Split(" "c)(0).ToUpper
                ' Skips the command word and one space, so "USER jan" gives "jan". A command with
                ' no argument gives an empty string.
                Dim Reszta As String = Mid(Linia, Slowo.Length + 2)
                If Slowo = "USER" Then
                    Login = Reszta
                    Pisz.WriteLine("331 haslo")
                ElseIf Slowo = "PASS" Then
                    Haslo = Reszta
                    Pisz.WriteLine("230 OK")
                ElseIf Slowo = "PWD" Then
                    Pisz.WriteLine("257 ""/""")
                ElseIf Slowo = "CWD" Then
                    Pisz.WriteLine("250 OK")
                ElseIf Slowo = "PASV" Then
                    Dane = New TcpListener(IPAddress.Loopback, 0)
                    Dane.Start()
                    Dim Port As Integer = CType(Dane.LocalEndpoint, IPEndPoint).Port
                    ' The port goes out as two bytes, high then low. For example, 50001 becomes
                    ' 195,81, because 195 * 256 + 81 = 50001.
                    Pisz.WriteLine("227 Entering Passive Mode (" & IPAddress.Loopback.ToString.Replace(".", ",") & "," & Port \ 256 & "," & Port Mod 256 & ")")
                ElseIf Slowo = "STOR" Then
                    Plik = Reszta
                    Pisz.WriteLine("150 dalej")
                    ' Uses the data listener from the last PASV. The read ends when the client
                    ' closes the data connection.
                    Using Polaczenie = Dane.AcceptTcpClient(), Odczyt As New IO.StreamReader(Polaczenie.GetStream())
                        Tresc = Odczyt.ReadToEnd()
                    End Using
                    Dane.Stop()
                    Pisz.WriteLine("226 zapisano")
                    Koniec.Set()
                ElseIf Slowo = "QUIT" Then
                    Pisz.WriteLine("221 koniec")
                    Exit Do
                Else
                    ' Every other command, TYPE for example, simply gets 200.
                    Pisz.WriteLine("200 OK")
                End If
            Loop
        End Using
        Nasluch.Stop()
    End Sub
End Class
