' SerwerSQL: a plain stand-in for Microsoft SQL Server, which can't be had on this machine, so that
' the library's SQL jobs run here. It answers the SQL Server Browser's instance look-up (UDP 1434)
' for any instance name, and speaks as much TDS 7.4 as Mono's SqlClient uses (PRELOGIN without
' encryption, LOGIN7 with one SQL login, SQL batches, sp_executesql calls). The SQL goes to SQLite,
' one database file per catalog, after the few rewrites the library's own statements need.
' Listens on this machine's loopback only.
'
' Start: mono SerwerSQL.exe <data folder> <user> <password> [tcp port]
Imports System.Net
Imports System.Net.Sockets

Public Module Serwer
    Public Folder As String
    Public Uzytkownik As String
    Public Haslo As String

    Public Sub Main(ByVal Argumenty As String())
        If Argumenty.Length < 3 Then
            Console.Error.WriteLine("Użycie: SerwerSQL.exe <folder danych> <użytkownik> <hasło> [port tcp]")
            Environment.Exit(2)
        End If
        Folder = Argumenty(0)
        Uzytkownik = Argumenty(1)
        Haslo = Argumenty(2)
        IO.Directory.CreateDirectory(Folder)
        Dim Nasluch As New TcpListener(IPAddress.Loopback, If(Argumenty.Length > 3, Integer.Parse(Argumenty(3)), 0))
        Nasluch.Start()
        Dim Port As Integer = CType(Nasluch.LocalEndpoint, IPEndPoint).Port
        Dim Przegladarka As New UdpClient(New IPEndPoint(IPAddress.Loopback, 1434))
        Dim Watek As New Threading.Thread(Sub() Odpowiadaj_Przegladarki(Przegladarka, Port)) With {.IsBackground = True}
        Watek.Start()
        Console.WriteLine("Gotowy na porcie " & Port)
        Do
            Dim Klient As TcpClient = Nasluch.AcceptTcpClient()
            Dim Obsluga As New Threading.Thread(Sub() Call New Polaczenie(Klient).Obsluz()) With {.IsBackground = True}
            Obsluga.Start()
        Loop
    End Sub

    ''' <summary>
    ''' SQL Server Browser: a CLNT_UCAST_INST (4) or CLNT_UCAST_EX (3) request gets SVR_RESP (5) with
    ''' the TCP port, whatever instance it names.
    ''' </summary>
    Private Sub Odpowiadaj_Przegladarki(ByVal _Gniazdo As UdpClient, ByVal _Port As Integer)
        Do
            Dim Nadawca As New IPEndPoint(IPAddress.Any, 0)
            Dim Zapytanie As Byte() = _Gniazdo.Receive(Nadawca)
            If Zapytanie.Length = 0 OrElse (Zapytanie(0) <> 3 And Zapytanie(0) <> 4) Then Continue Do
            Dim Instancja As String = If(Zapytanie(0) = 4, Encoding.ASCII.GetString(Zapytanie, 1, Zapytanie.Length - 1).TrimEnd(ChrW(0)), "MSSQLSERVER")
            Dim Opis As Byte() = Encoding.ASCII.GetBytes("ServerName;" & Dns.GetHostName() & ";InstanceName;" & Instancja & ";IsClustered;No;Version;15.0.2000.5;tcp;" & _Port & ";;")
            Dim Odpowiedz As New List(Of Byte) From {5, CByte(Opis.Length And &HFF), CByte(Opis.Length >> 8)}
            Odpowiedz.AddRange(Opis)
            _Gniazdo.Send(Odpowiedz.ToArray(), Odpowiedz.Count, Nadawca)
        Loop
    End Sub
End Module
