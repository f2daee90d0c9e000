' Part of the SerwerSQL stand-in: one client connection, TDS 7.4 messages in and out (MS-TDS).
Imports System.Net.Sockets
Imports Mono.Data.Sqlite

Public Class Polaczenie
    Private Const DONE_MORE As Short = 1, DONE_ERROR As Short = 2, DONE_COUNT As Short = &H10, DONE_ATTN As Short = &H20
    Private Const TOKEN_DONE As Byte = &HFD, TOKEN_DONEPROC As Byte = &HFE, TOKEN_DONEINPROC As Byte = &HFF
    ' SQL_Latin1_General_CP1_CI_AS; text goes out as NVARCHAR, so it only has to be valid.
    Private Shared ReadOnly Sortowanie As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private ReadOnly Klient As TcpClient
    Private ReadOnly Strumien As NetworkStream
    Private Rozmiar_Pakietu As Integer = 4096
    Private Baza As SqliteConnection

    Public Sub New(ByVal _Klient As TcpClient)
        Klient = _Klient
        Strumien = _Klient.GetStream()
    End Sub

    Public Sub Obsluz()
        Try
            Do
                Dim Typ As Byte
                Dim Dane As Byte() = Czytaj_Wiadomosc(Typ)
                If Dane Is Nothing Then Exit Do
                Select Case Typ
                    Case &H12 : Wyslij(Prelogin())
                    Case &H10 : If Not Zaloguj(Dane) Then Exit Do
                    Case 1 : Wykonaj(Encoding.Unicode.GetString(Dane, Naglowki(Dane), Dane.Length - Naglowki(Dane)), New List(Of SqliteParameter), False)
                    Case 3 : Rpc(Dane)
                    Case 6 : Wyslij(New Odpowiedz().Done(TOKEN_DONE, DONE_ATTN, 0, 0))
                    ' Any other message type ends the session, unlike SQL Server, which also takes
                    ' transaction manager requests (type 14).
                    Case Else : Exit Do
                End Select
            Loop
        Catch ex As IO.IOException
        Finally
            Klient.Close()
            If Baza IsNot Nothing Then Baza.Dispose()
        End Try
    End Sub

#Region "Pakiety"
    Private Function Czytaj(ByVal _Ile As Integer) As Byte()
        Dim Bufor(_Ile - 1) As Byte
        Dim Jest As Integer = 0
        While Jest < _Ile
            Dim n As Integer = Strumien.Read(Bufor, Jest, _Ile - Jest)
            If n = 0 Then Return Nothing
            Jest += n
        End While
        Return Bufor
    End Function

    ''' <summary>
    ''' A whole message: the packets up to the one whose status has the end-of-message bit.
    ''' </summary>
    Private Function Czytaj_Wiadomosc(ByRef _Typ As Byte) As Byte()
        Dim Dane As New IO.MemoryStream
        Do
            Dim Naglowek As Byte() = Czytaj(8)
            If Naglowek Is Nothing Then Return Nothing
            _Typ = Naglowek(0)
            Dim Tresc As Byte() = Czytaj(Naglowek(2) * 256 + Naglowek(3) - 8)
            If Tresc Is Nothing Then Return Nothing
            Dane.Write(Tresc, 0, Tresc.Length)
            If (Naglowek(1) And 1) = 1 Then Return Dane.ToArray()
        Loop
    End Function

    ''' <summary>
    ''' Sends a tabular response (type 4), cut into packets of the negotiated size.
    ''' </summary>
    Private Sub Wyslij(ByVal _Odpowiedz As Odpowiedz)
        Dim Dane As Byte() = _Odpowiedz.ToArray()
        Dim Pozycja As Integer = 0
        Dim Numer As Integer = 1
        Do
            Dim Ile As Integer = Math.Min(Rozmiar_Pakietu - 8, Dane.Length - Pozycja)
            Dim Ostatni As Boolean = Pozycja + Ile >= Dane.Length
            Dim Pakiet(Ile + 7) As Byte
            Pakiet(0) = 4
            Pakiet(1) = If(Ostatni, CByte(1), CByte(0))
            Pakiet(2) = CByte((Ile + 8) >> 8)
            Pakiet(3) = CByte((Ile + 8) And &HFF)
            Pakiet(6) = CByte(Numer Mod 256)
            Array.Copy(Dane, Pozycja, Pakiet, 8, Ile)
            Strumien.Write(Pakiet, 0, Pakiet.Length)
            Pozycja += Ile
            Numer += 1
            If Ostatni Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Where the request proper starts, past ALL_HEADERS (its first DWORD is its own length).
    ''' </summary>
    Private Shared Function Naglowki(ByVal _Dane As Byte()) As Integer
        Return BitConverter.ToInt32(_Dane, 0)
    End Function
#End Region

#Region "Logowanie"
    ''' <summary>
    ''' PRELOGIN answer: version, encryption not supported, instance accepted, no MARS.
    ''' </summary>
    Private Function Prelogin() As Odpowiedz
        Dim O As New Odpowiedz
        Dim Opcje As Byte()() = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Dim Tokeny As Byte() = {0, 1, 2, 4}
        Dim Pozycja As Integer = Opcje.Length * 5 + 1
        For i As Integer = 0 To Opcje.Length - 1
            O.Bajt(Tokeny(i)).Bajt(CByte(Pozycja >> 8)).Bajt(CByte(Pozycja And &HFF)).Bajt(0).Bajt(CByte(Opcje(i).Length))
            Pozycja += Opcje(i).Length
        Next
        O.Bajt(&HFF)
        For Each Opcja In Opcje
            O.Bajty(Opcja)
        Next
        Return O
    End Function

    ''' <summary>
    ''' LOGIN7: the user and password must be the ones the server was started with; the catalog
    ''' names the SQLite file.
    ''' </summary>
    Private Function Zaloguj(ByVal _Dane As Byte()) As Boolean
        Dim Tekst = Function(_Pole As Integer) Encoding.Unicode.GetString(_Dane, BitConverter.ToUInt16(_Dane, _Pole), BitConverter.ToUInt16(_Dane, _Pole + 2) * 2)
        Dim Uzytkownik As String = Tekst(40)
        Dim Zakryte As Byte() = Encoding.Unicode.GetBytes(Tekst(44))
        For i As Integer = 0 To Zakryte.Length - 1
            Dim b As Integer = Zakryte(i) Xor &HA5
            Zakryte(i) = CByte(((b << 4) Or (b >> 4)) And &HFF)
        Next
        Dim O As New Odpowiedz
        If Uzytkownik <> Serwer.Uzytkownik Or Encoding.Unicode.GetString(Zakryte) <> Serwer.Haslo Then
            O.Blad(18456, 14, "Login failed for user '" & Uzytkownik & "'.")
            Wyslij(O.Done(TOKEN_DONE, DONE_ERROR, 0, 0))
            Return False
        End If
        Dim Katalog As String = Tekst(68)
        ' With no catalog it opens master.db, and any named catalog becomes a SQLite file in the
        ' data folder, which SQLite creates when missing; SQL Server instead uses the login's
        ' default database and refuses a login to one that does not exist.
        If Katalog = "" Then Katalog = "master"
        Baza = New SqliteConnection("Data Source=" & IO.Path.Combine(Serwer.Folder, Katalog & ".db") & ";Version=3")
        Baza.Open()
        Rozmiar_Pakietu = BitConverter.ToInt32(_Dane, 8)
        O.Zmiana(1, Katalog, "master")
        O.Bajt(&HE3).Krotki(8).Bajt(7).Bajt(5).Bajty(Sortowanie).Bajt(0)
        O.Zmiana(4, Rozmiar_Pakietu.ToString, "4096")
        Dim Nazwa As Byte() = Encoding.Unicode.GetBytes("SerwerSQL")
        O.Bajt(&HAD).Krotki(CShort(10 + Nazwa.Length)).Bajt(1).Bajty(New Byte() {&H74, 0, 0, 4}).Bajt(CByte(Nazwa.Length \ 2)).Bajty(Nazwa).Bajty(New Byte() {15, 0, 7, &HD0})
        Wyslij(O.Done(TOKEN_DONE, 0, 0, 0))
        Return True
    End Function
#End Region

#Region "Polecenia"
    ''' <summary>
    ''' sp_executesql (ProcID 10 or by name): the statement, the declarations, then the values.
    ''' </summary>
    Private Sub Rpc(ByVal _Dane As Byte())
        Dim p As Integer = Naglowki(_Dane)
        Dim Dlugosc As Integer = BitConverter.ToUInt16(_Dane, p)
        p += 2
        Dim Procedura As String
        If Dlugosc = &HFFFF Then
            Procedura = If(BitConverter.ToUInt16(_Dane, p) = 10, "sp_executesql", "#" & BitConverter.ToUInt16(_Dane, p))
            p += 2
        Else
            Procedura = Encoding.Unicode.GetString(_Dane, p, Dlugosc * 2)
            p += Dlugosc * 2
        End If
        p += 2
        Dim Wartosci As New List(Of SqliteParameter)
        While p < _Dane.Length
            Dim Nazwa As String = Encoding.Unicode.GetString(_Dane, p + 1, _Dane(p) * 2)
            p += 1 + _Dane(p) * 2
            Wartosci.Add(New SqliteParameter(Nazwa, Wartosc(_Dane, p)))
        End While
        ' Only sp_executesql is run; SQL Server would call any stored procedure by name or ID,
        ' while here anything else gets error 2812.
        If Procedura.ToLower <> "sp_executesql" Or Wartosci.Count = 0 Then
            Wyslij(New Odpowiedz().Blad(2812, 16, "Could not find stored procedure '" & Procedura & "'.").Done(TOKEN_DONEPROC, DONE_ERROR, 0, 0))
            Exit Sub
        End If
        ' The second value, the parameter declarations, is skipped unparsed, so values keep the
        ' types they arrived with, unlike SQL Server, which converts them to the declared types.
        Wykonaj(CStr(Wartosci(0).Value), Wartosci.Skip(2).ToList(), True)
    End Sub

    ''' <summary>
    ''' Runs each statement of the batch in SQLite and answers with its rows or its row count; an
    ''' error ends the batch with SQL Server's ERROR token.
    ''' </summary>
    Private Sub Wykonaj(ByVal _Sql As String, ByVal _Parametry As List(Of SqliteParameter), ByVal _Rpc As Boolean)
        Dim O As New Odpowiedz
        Dim Koniec As Short = 0
        Dim Token As Byte = If(_Rpc, TOKEN_DONEINPROC, TOKEN_DONE)
        Try
            For Each Polecenie In Tlumacz.Polecenia(_Sql)
                Using Komenda As New SqliteCommand(Polecenie, Baza)
                    For Each Parametr In _Parametry
                        If Polecenie.Contains(Parametr.ParameterName) Then Komenda.Parameters.Add(New SqliteParameter(Parametr.ParameterName, Parametr.Value))
                    Next
                    Using Czytnik = Komenda.ExecuteReader()
                        If Czytnik.FieldCount > 0 Then
                            O.Done(Token, DONE_MORE Or DONE_COUNT, &HC1, Wyniki.Wyslij(O, Czytnik, Sortowanie))
                        Else
                            Czytnik.Close()
                            If Tlumacz.Czy_Zmienia(Polecenie) Then O.Done(Token, DONE_MORE Or DONE_COUNT, 0, Czytnik.RecordsAffected) Else O.Done(Token, DONE_MORE, 0, 0)
                        End If
                    End Using
                End Using
            Next
        Catch ex As Exception
            ' Every failure is reported as error 50000, severity 16, with SQLite's own message,
            ' where SQL Server would send its specific error number.
            O.Blad(50000, 16, ex.Message)
            Koniec = DONE_ERROR
        End Try
        If _Rpc Then O.Bajt(&H79).Bajty(BitConverter.GetBytes(0))
        Wyslij(O.Done(If(_Rpc, TOKEN_DONEPROC, TOKEN_DONE), Koniec, 0, 0))
    End Sub

    ''' <summary>
    ''' One RPC parameter's status, TYPE_INFO and value, for the types SqlClient sends for text,
    ''' whole numbers, bits and floats; p moves past it.
    ''' </summary>
    Private Shared Function Wartosc(ByVal _Dane As Byte(), ByRef p As Integer) As Object
        Dim Typ As Byte = _Dane(p + 1)
        p += 2
        Dim Kodowanie As Encoding = If(Typ = &HE7 Or Typ = &HEF Or Typ = &H63, Encoding.Unicode, Encoding.GetEncoding(1252))
        Select Case Typ
            Case &HE7, &HEF, &HA7, &HAF
                Dim Max As Integer = BitConverter.ToUInt16(_Dane, p)
                p += 7
                If Max = &HFFFF Then
                    Dim Calosc As Long = BitConverter.ToInt64(_Dane, p)
                    p += 8
                    If Calosc = -1 Then Return DBNull.Value
                    Dim Tekst As New IO.MemoryStream
                    Do
                        Dim Kawalek As Integer = BitConverter.ToInt32(_Dane, p)
                        Tekst.Write(_Dane, p + 4, Kawalek)
                        p += 4 + Kawalek
                        If Kawalek = 0 Then Return Kodowanie.GetString(Tekst.ToArray())
                    Loop
                End If
                Dim Dlugosc As Integer = BitConverter.ToUInt16(_Dane, p)
                p += 2
                If Dlugosc = &HFFFF Then Return DBNull.Value
                p += Dlugosc
                Return Kodowanie.GetString(_Dane, p - Dlugosc, Dlugosc)
            Case &H63, &H23
                p += 9
                Dim Dlugosc As Integer = BitConverter.ToInt32(_Dane, p)
                p += 4
                If Dlugosc = -1 Then Return DBNull.Value
                p += Dlugosc
                Return Kodowanie.GetString(_Dane, p - Dlugosc, Dlugosc)
            Case &H26, &H68, &H6D
                Dim Dlugosc As Integer = _Dane(p + 1)
                p += 2 + Dlugosc
                If Dlugosc = 0 Then Return DBNull.Value
                If Typ = &H6D Then Return If(Dlugosc = 8, BitConverter.ToDouble(_Dane, p - 8), BitConverter.ToSingle(_Dane, p - 4))
                Select Case Dlugosc
                    Case 1 : Return _Dane(p - 1)
                    Case 2 : Return BitConverter.ToInt16(_Dane, p - 2)
                    Case 4 : Return BitConverter.ToInt32(_Dane, p - 4)
                    Case Else : Return BitConverter.ToInt64(_Dane, p - 8)
                End Select
            Case Else
                ' Parameters of any other type, such as dates, decimals or binary data, are
                ' refused here, though SQL Server accepts them.
                Throw New NotSupportedException("Typ parametru 0x" & Typ.ToString("X2"))
        End Select
    End Function
#End Region
End Class
