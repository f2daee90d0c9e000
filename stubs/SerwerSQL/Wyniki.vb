' Part of the SerwerSQL stand-in: the TDS tokens of a response, and a result set's column types,
' metadata and rows.
Imports System.Globalization
Imports Mono.Data.Sqlite

''' <summary>
''' Collects a TDS response in a memory stream through chained writers, and Wyslij buffers a SQLite
''' reader's rows, picks each column's type from its declared type or its values, then writes the
''' COLMETADATA and ROW tokens.
''' </summary>
Public Class Odpowiedz
    Private ReadOnly Dane As New IO.MemoryStream

    Public Function Bajt(ByVal _Wartosc As Byte) As Odpowiedz
        Dane.WriteByte(_Wartosc)
        Return Me
    End Function

    Public Function Bajty(ByVal _Wartosc As Byte()) As Odpowiedz
        Dane.Write(_Wartosc, 0, _Wartosc.Length)
        Return Me
    End Function

    Public Function Krotki(ByVal _Wartosc As Short) As Odpowiedz
        Return Bajty(BitConverter.GetBytes(_Wartosc))
    End Function

    ''' <summary>
    ''' B_VARCHAR: a length in characters (one byte), then UTF-16.
    ''' </summary>
    Public Function Tekst(ByVal _Wartosc As String) As Odpowiedz
        Return Bajt(CByte(_Wartosc.Length)).Bajty(Encoding.Unicode.GetBytes(_Wartosc))
    End Function

    Public Function Done(ByVal _Token As Byte, ByVal _Stan As Short, ByVal _Polecenie As Short, ByVal _Wierszy As Long) As Odpowiedz
        Return Bajt(_Token).Krotki(_Stan).Krotki(_Polecenie).Bajty(BitConverter.GetBytes(_Wierszy))
    End Function

    ''' <summary>
    ''' ERROR token, as SQL Server sends it.
    ''' </summary>
    Public Function Blad(ByVal _Numer As Integer, ByVal _Klasa As Byte, ByVal _Tresc As String) As Odpowiedz
        Dim Serwer As String = "SerwerSQL"
        Bajt(&HAA).Krotki(CShort(4 + 1 + 1 + 2 + _Tresc.Length * 2 + 1 + Serwer.Length * 2 + 1 + 4))
        Bajty(BitConverter.GetBytes(_Numer)).Bajt(1).Bajt(_Klasa)
        Krotki(CShort(_Tresc.Length)).Bajty(Encoding.Unicode.GetBytes(_Tresc))
        Return Tekst(Serwer).Bajt(0).Bajty(BitConverter.GetBytes(1))
    End Function

    Public Function Zmiana(ByVal _Typ As Byte, ByVal _Nowa As String, ByVal _Stara As String) As Odpowiedz
        Return Bajt(&HE3).Krotki(CShort(3 + (_Nowa.Length + _Stara.Length) * 2)).Bajt(_Typ).Tekst(_Nowa).Tekst(_Stara)
    End Function

    Public Function ToArray() As Byte()
        Return Dane.ToArray()
    End Function
End Class

Public Module Wyniki
    Private Enum Rodzaj
        Int4
        Int8
        Bit
        Float
        Tekst
        Binarny
    End Enum

    ''' <summary>
    ''' The column's TDS type from its declared SQLite type, or, for an expression, from its values.
    ''' </summary>
    Private Function Rodzaj_Kolumny(ByVal _Typ As String, ByVal _Wartosci As IEnumerable(Of Object)) As Rodzaj
        Dim Typ As String = _Typ.ToLower()
        Dim Jest = Function(_Wzor As String) Text.RegularExpressions.Regex.IsMatch(Typ, _Wzor)
        Dim Wartosci = _Wartosci.Where(Function(w) Not IsDBNull(w)).ToList()
        If Jest("bit") Then Return Rodzaj.Bit
        If Jest("char|text|date|time|guid") Then Return Rodzaj.Tekst
        If Jest("real|floa|doub|dec|num|money") Then Return Rodzaj.Float
        If Jest("blob|binary") Then Return Rodzaj.Binarny
        If Typ = "" And Wartosci.Count > 0 Then
            If TypeOf Wartosci(0) Is String Then Return Rodzaj.Tekst
            If TypeOf Wartosci(0) Is Byte() Then Return Rodzaj.Binarny
            If TypeOf Wartosci(0) Is Double Or TypeOf Wartosci(0) Is Decimal Or TypeOf Wartosci(0) Is Single Then Return Rodzaj.Float
            If TypeOf Wartosci(0) Is Boolean Then Return Rodzaj.Bit
        ElseIf Not Jest("int") Then
            Return Rodzaj.Tekst
        End If
        If Jest("bigint") OrElse Wartosci.Any(Function(w) Convert.ToInt64(w) > Integer.MaxValue Or Convert.ToInt64(w) < Integer.MinValue) Then Return Rodzaj.Int8
        Return Rodzaj.Int4
    End Function

    ''' <summary>
    ''' Writes COLMETADATA and the rows; returns the number of rows.
    ''' </summary>
    Public Function Wyslij(ByVal O As Odpowiedz, ByVal _Czytnik As SqliteDataReader, ByVal _Sortowanie As Byte()) As Long
        Dim Ile As Integer = _Czytnik.FieldCount
        Dim Wiersze As New List(Of Object())
        While _Czytnik.Read()
            Dim Wiersz(Ile - 1) As Object
            _Czytnik.GetValues(Wiersz)
            Wiersze.Add(Wiersz)
        End While
        Dim Rodzaje(Ile - 1) As Rodzaj
        O.Bajt(&H81).Krotki(CShort(Ile))
        For i As Integer = 0 To Ile - 1
            Dim Kolumna As Integer = i
            Rodzaje(i) = Rodzaj_Kolumny(If(_Czytnik.GetDataTypeName(i), ""), Wiersze.Select(Function(w) w(Kolumna)))
            O.Bajty(BitConverter.GetBytes(0)).Krotki(1)
            ' Unlike SQL Server, which sends date, time, guid, decimal and money columns in their
            ' own TDS types, this stub sends the first three as nvarchar(max) and the last two as
            ' float.
            Select Case Rodzaje(i)
                Case Rodzaj.Int4 : O.Bajt(&H26).Bajt(4)
                Case Rodzaj.Int8 : O.Bajt(&H26).Bajt(8)
                Case Rodzaj.Bit : O.Bajt(&H68).Bajt(1)
                Case Rodzaj.Float : O.Bajt(&H6D).Bajt(8)
                Case Rodzaj.Tekst : O.Bajt(&HE7).Krotki(-1).Bajty(_Sortowanie)
                Case Rodzaj.Binarny : O.Bajt(&HA5).Krotki(-1)
            End Select
            O.Tekst(_Czytnik.GetName(i))
        Next
        For Each Wiersz In Wiersze
            O.Bajt(&HD1)
            For i As Integer = 0 To Ile - 1
                Dim W As Object = Wiersz(i)
                If IsDBNull(W) Then
                    If Rodzaje(i) >= Rodzaj.Tekst Then O.Bajty(BitConverter.GetBytes(-1L)) Else O.Bajt(0)
                    Continue For
                End If
                Select Case Rodzaje(i)
                    Case Rodzaj.Int4 : O.Bajt(4).Bajty(BitConverter.GetBytes(Convert.ToInt32(W)))
                    Case Rodzaj.Int8 : O.Bajt(8).Bajty(BitConverter.GetBytes(Convert.ToInt64(W)))
                    Case Rodzaj.Bit : O.Bajt(1).Bajt(If(Convert.ToBoolean(W), CByte(1), CByte(0)))
                    Case Rodzaj.Float : O.Bajt(8).Bajty(BitConverter.GetBytes(Convert.ToDouble(W)))
                    Case Else
                        ' PLP: total length, one chunk, the zero chunk that ends it.
                        Dim Bajty As Byte() = If(TypeOf W Is Byte(), DirectCast(W, Byte()), Encoding.Unicode.GetBytes(Convert.ToString(W, CultureInfo.InvariantCulture)))
                        O.Bajty(BitConverter.GetBytes(CLng(Bajty.Length)))
                        If Bajty.Length > 0 Then O.Bajty(BitConverter.GetBytes(Bajty.Length)).Bajty(Bajty)
                        O.Bajty(BitConverter.GetBytes(0))
                End Select
            Next
        Next
        Return Wiersze.Count
    End Function
End Module
