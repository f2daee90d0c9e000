Imports System.Net.Sockets

''' <summary>
''' A one-message SMTP server on this machine's loopback for the mail tests: it notes the commands,
''' the decoded login and password, and the message.
''' </summary>
Public Class Serwer_SMTP
    ''' <summary>
    ''' Port 0 lets the system pick a free port. The constructor publishes it in Port so the mail
    ''' settings can point at it.
    ''' </summary>
    Private ReadOnly Nasluch As New TcpListener(Net.IPAddress.Loopback, 0)
    ''' <summary>
    ''' Holds each line the main loop reads. The two AUTH LOGIN replies and the DATA body are read
    ''' elsewhere, so they are not added.
    ''' </summary>
    Public ReadOnly Polecenia As New List(Of String)
    Public Login As String = ""
    Public Haslo As String = ""
    Public Wiadomosc As String = ""
    Public ReadOnly Koniec As New Threading.ManualResetEvent(False)
    Public ReadOnly Port As Integer

    Public Sub New()
        Nasluch.Start()
        Port = CType(Nasluch.LocalEndpoint, Net.IPEndPoint).Port
        Dim Watek As New Threading.Thread(AddressOf Obsluz) With {.IsBackground = True}
        Watek.Start()
    End Sub

    Private Shared Function Z_Base64(ByVal _Tekst As String) As String
        Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(_Tekst))
    End Function

    Private Sub Obsluz()
        Using Klient = Nasluch.AcceptTcpClient(), Strumien = Klient.GetStream(), Czytaj As New IO.StreamReader(Strumien), Pisz As New IO.StreamWriter(Strumien)
            Pisz.NewLine = vbCrLf
            Pisz.AutoFlush = True
            Pisz.WriteLine("220 localhost")
            Do
                Dim Linia As String = Czytaj.ReadLine()
                If Linia Is Nothing Then Exit Do
                Polecenia.Add(Linia)
                Dim Slowo As String = Linia.Split(" "c)(0).ToUpper
                If Slowo = "EHLO" Then
                    ' Multi-line reply. The hyphen marks a continuation line, and only AUTH LOGIN
                    ' is offered, so the client logs in through the exchange below.
                    Pisz.WriteLine("250-localhost" & vbCrLf & "250 AUTH LOGIN")
                ElseIf Slowo = "AUTH" Then
                    ' Each challenge is answered by one base64 line from the client: first the
                    ' login, then the password.
                    Pisz.WriteLine("334 VXNlcm5hbWU6")
                    Login = Z_Base64(Czytaj.ReadLine())
                    Pisz.WriteLine("334 UGFzc3dvcmQ6")
                    Haslo = Z_Base64(Czytaj.ReadLine())
                    Pisz.WriteLine("235 OK")
                ElseIf Slowo = "DATA" Then
                    Pisz.WriteLine("354 dalej")
                    Linia = Czytaj.ReadLine()
                    ' Body lines are collected, each ended with LF, up to the line holding a
                    ' single dot. That dot is not kept.
                    While Linia <> "."
                        Wiadomosc &= Linia & vbLf
                        Linia = Czytaj.ReadLine()
                    End While
                    Pisz.WriteLine("250 OK")
                ElseIf Slowo = "QUIT" Then
                    Pisz.WriteLine("221 koniec")
                    Exit Do
                Else
                    Pisz.WriteLine("250 OK")
                End If
            Loop
        End Using
        Nasluch.Stop()
        ' Set only after QUIT or a closed connection, so all the noted values are complete when a
        ' test wakes.
        Koniec.Set()
    End Sub
End Class
