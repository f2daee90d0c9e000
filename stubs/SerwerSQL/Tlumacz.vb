' Part of the SerwerSQL stand-in: rewrites T-SQL into SQLite only as far as the library's own
' statements need, and splits a batch into statements.
Imports System.Text.RegularExpressions

Public Module Tlumacz
    Private Const Opcje As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Multiline

    Private ReadOnly Zamiany As String(,) = {
        {"OBJECT_ID\s*\(\s*N?'(?:[^']*\.)?\[?([^'\]]*)\]?'\s*\)", "'$1'"},
        {"^\s*SET\s+\w+\s+(ON|OFF)\s*;?\s*$", ""},
        {"IF\s+NOT\s+EXISTS\s*\((?>[^()]+|\((?<g>)|\)(?<-g>))*(?(g)(?!))\)\s*CREATE\s+TABLE", "CREATE TABLE IF NOT EXISTS"},
        {"\bsys\.objects\b", "(SELECT name AS object_id, name, 'U' AS type FROM sqlite_master WHERE type = 'table')"},
        {"(\[(CDN|dbo)\]|\b(CDN|dbo))\.", ""},
        {"\bN'", "'"},
        {"(\[\w+\]|\b\w+)\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "INTEGER PRIMARY KEY AUTOINCREMENT"},
        {",\s*CONSTRAINT\s+\S+\s+PRIMARY\s+KEY\s+(NON)?(CLUSTERED)?\s*\([^)]*\)\s*(WITH\s*\([^)]*\))?\s*(ON\s+\[?PRIMARY\]?)?", ""},
        {"\)\s*ON\s+\[?PRIMARY\]?", ")"},
        {"@@IDENTITY", "last_insert_rowid()"}}

    Public Function Na_SQLite(ByVal _Sql As String) As String
        For i As Integer = 0 To Zamiany.GetLength(0) - 1
            _Sql = Regex.Replace(_Sql, Zamiany(i, 0), Zamiany(i, 1), Opcje)
        Next
        Return _Sql
    End Function

    ''' <summary>
    ''' The rewritten statements of a batch, split at semicolons outside quotes and brackets.
    ''' </summary>
    Public Function Polecenia(ByVal _Sql As String) As List(Of String)
        Dim Wynik As New List(Of String)
        Dim Biezace As New StringBuilder
        Dim Koniec_Cytatu As Char = Nothing
        For Each Znak As Char In Na_SQLite(_Sql)
            If Koniec_Cytatu <> Nothing Then
                If Znak = Koniec_Cytatu Then Koniec_Cytatu = Nothing
            ElseIf Znak = "'"c Or Znak = """"c Then
                Koniec_Cytatu = Znak
            ElseIf Znak = "["c Then
                Koniec_Cytatu = "]"c
            ElseIf Znak = ";"c Then
                Wynik.Add(Biezace.ToString())
                Biezace.Clear()
                Continue For
            End If
            Biezace.Append(Znak)
        Next
        Wynik.Add(Biezace.ToString())
        Wynik.RemoveAll(Function(p) p.Trim() = "")
        Return Wynik
    End Function

    ''' <summary>
    ''' INSERT, UPDATE and DELETE report the rows they changed.
    ''' </summary>
    Public Function Czy_Zmienia(ByVal _Polecenie As String) As Boolean
        Return Regex.IsMatch(_Polecenie, "^\s*(INSERT|UPDATE|DELETE)\b", RegexOptions.IgnoreCase)
    End Function
End Module
