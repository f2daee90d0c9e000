Imports System.Data.SqlClient
Imports System.Data.OleDb


Public Module Module_JK_Tabele
    ''' <summary>
    ''' Declared without a type, so it holds an Object. Ustal_Connection passes it unchanged to
    ''' JK_Update_Start on both its SQL and non-SQL paths.
    ''' </summary>
    Public _Button_Aktualizacji
    ''' <summary>
    ''' When True, Ustal_Connection puts the tables under the CDN schema; when False, it uses dbo.
    ''' The same flag is also passed to JK_Licencja on the SQL path.
    ''' </summary>
    Public _Wspolpraca_Z_Optima As Boolean = True
    ''' <summary>
    ''' Only when True does the SQL path create JK_Nakladki and call Sprawdz_Wersje. A False result
    ''' from that check sets the calling form's Tag to False.
    ''' </summary>
    Public _Sprawdzac_Wersje As Boolean = True
    ''' <summary>
    ''' Selects which branch of Ustal_Connection runs. When it is False, no SqlConnection or
    ''' SqlCommand is created, so the Tabela_* SQL helpers have nothing to run on.
    ''' </summary>
    Public _Czy_Jest_SQL As Boolean = True
    ''' <summary>
    ''' Built in Ustal_Connection as computer\instance from two registry values. For example, KOMP
    ''' and SQLEXPRESS give KOMP\SQLEXPRESS.
    ''' </summary>
    Public _Serwer As String = ""
    Public _Serwer_Baza As String = ""
    Public _Serwer_Konfiguracja As String = ""
    Public _Serwer_Integrated_Security As Boolean = False
    Public _Serwer_User As String = ""
    Public _Serwer_Haslo As String = ""
    Public __OPT_Operator As String = ""
    Public __OPT_Haslo As String = ""
    ''' <summary>
    ''' Holds Serwer_Baza with every "CDN_" removed, so CDN_Firma becomes Firma.
    ''' </summary>
    Public __OPT_Baza As String = ""
    ''' <summary>
    ''' Opened once by Ustal_Connection and then left open. Each helper with a _Czy_Konfiguracja
    ''' flag uses this connection when the flag is False.
    ''' </summary>
    Public Connection_Baza As SqlConnection
    Public Connection_Konfiguracja As SqlConnection
    ''' <summary>
    ''' Schema prefix used by the table-creating subs at the end of the module. Ustal_Connection
    ''' resets it on every SQL start, so those subs should run after it.
    ''' </summary>
    Public pom_shema As String = "CDN"
    ''' <summary>
    ''' Each connection has one shared command, and every helper overwrites its CommandText before
    ''' running. The parameter added by Tabela_WykonajPolecenie_P1 stays in Parameters after that
    ''' call, so later texts run with it still attached.
    ''' </summary>
    Public Tabela_WykonajPolecenie_Baza_Command As SqlCommand
    Public Tabela_WykonajPolecenie_Konfiguracja_Command As SqlCommand
    ' Extra parameter pairs (name, default) shown in Form_Log_Serwer; Nothing until filled.
    Public DGV_Par_Dodatkowe As System.Collections.ArrayList

#Region "Select_SQL"
    ''' <summary>
    ''' Queries dBase IV files through the Jet OLE DB provider, where _strPath is the folder and
    ''' _from names the table file. Empty _where or _sort drop their clauses, so
    ''' ("*","KLIENCI","","NAZWA",path) gives "Select * from KLIENCI ORDER BY NAZWA". It returns
    ''' Nothing after showing a message when anything fails.
    ''' </summary>
    Public Function Tabela_Select_DBFIV(ByVal _select As String, ByVal _from As String, ByVal _where As String, ByVal _sort As String, ByVal _strPath As String) As DataTable
        Tabela_Select_DBFIV = Nothing
        Dim _polecenie As String
        _polecenie = "Select " & _select & " from " & _from & IIf(_where <> "", " WHERE " & _where, "") & IIf(_sort <> "", " ORDER BY " & _sort, "")
        Try
            Dim strConnString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _strPath & ";Extended Properties=dBase IV"

            Dim oleAdapter As OleDbDataAdapter
            Dim ds As DataSet

            Dim cn As New OleDbConnection(strConnString)
            cn.Open()
            oleAdapter = New OleDbDataAdapter(_polecenie, cn)
            ds = New DataSet("dBaseTables")
            ' The table name given to Fill must match the name read back from ds.Tables two lines
            ' below.
            oleAdapter.Fill(ds, "MydBase")
            cn.Close()
            Tabela_Select_DBFIV = ds.Tables("MydBase")
        Catch ex As Exception
            ' The SQL text is appended after "||" so the error message shows which statement
            ' failed. The function then returns the Nothing set at its start.
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", Komunikat_Podziel(ex.Message & "||" & _polecenie), "", "ICO_OK", "", "")
        End Try
    End Function

    ''' <summary>
    ''' Runs a SELECT on one of the two open shared connections, with every part trimmed. For
    ''' example, ("ID","CDN.JK_Operatorzy","Operator='Admin'","",False) becomes "SELECT ID FROM
    ''' CDN.JK_Operatorzy WHERE Operator='Admin'". Callers must check for Nothing, which is returned
    ''' after an error message.
    ''' </summary>
    Public Function Tabela_Select(ByVal _select As String, ByVal _from As String, ByVal _filtr As String, ByVal _sortuj As String, ByVal _Czy_Konfiguracja As Boolean) As DataTable
        Tabela_Select = Nothing
        ' IIf returns Object, so ToString turns each optional clause back into a String before
        ' concatenation.
        Dim _polecenie As String = "SELECT " & _select.Trim & " FROM " & _from.Trim & IIf(_filtr.Trim <> "", " WHERE " & _filtr.Trim, "").ToString & IIf(_sortuj.Trim <> "", " order by " & _sortuj.Trim, "").ToString
        Try
            Dim da As SqlDataAdapter
            If _Czy_Konfiguracja Then
                da = New SqlDataAdapter(_polecenie, Connection_Konfiguracja)
            Else
                da = New SqlDataAdapter(_polecenie, Connection_Baza)
            End If
            Dim _DataTable_Temp As New DataTable
            ' Fill on a connection that is already open leaves it open, which the shared
            ' connections depend on.
            da.Fill(_DataTable_Temp)
            Return _DataTable_Temp
        Catch ex As Exception
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", Komunikat_Podziel(ex.Message & "||" & _polecenie), "", "ICO_OK", "", "")
        End Try
    End Function

#End Region

#Region "Tabela_WykonajPolecenie"

    ''' <summary>
    ''' Returns the count that ExecuteNonQuery reports, which is -1 for statements such as CREATE
    ''' TABLE. After an error it shows the message and returns the Integer default, 0.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie(ByVal TekstPolecenia As String, _Czy_Konfiguracja As Boolean) As Integer
        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                Return Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                Return Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery
            End If
        Catch ex As Exception
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", Komunikat_Podziel(ex.Message & "||" & TekstPolecenia), "", "ICO_OK", "", "")
        End Try
    End Function

    ''' <summary>
    ''' Has no declared return type, so it returns Object. The result is the first column of the
    ''' first row, Nothing when the query yields no rows, and also Nothing after an error message.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_Scalar(ByVal TekstPolecenia As String, _Czy_Konfiguracja As Boolean)
        Tabela_WykonajPolecenie_Scalar = Nothing
        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                Return Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteScalar
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                Return Tabela_WykonajPolecenie_Baza_Command.ExecuteScalar
            End If
        Catch ex As Exception
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", Komunikat_Podziel(ex.Message & "||" & TekstPolecenia), "", "ICO_OK", "", "")
        End Try
    End Function

    ''' <summary>
    ''' Returns a DataTable, not a reader. The function's own return variable holds the reader only
    ''' until Load copies the rows.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_ExecuteReader(ByVal TekstPolecenia As String, _Czy_Konfiguracja As Boolean)
        Tabela_WykonajPolecenie_ExecuteReader = Nothing
        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_ExecuteReader = Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteReader
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_ExecuteReader = Tabela_WykonajPolecenie_Baza_Command.ExecuteReader
            End If
            Dim aDt As New DataTable
            ' Load copies all rows into aDt, so the caller gets data that no longer depends on the
            ' shared command's reader.
            aDt.Load(Tabela_WykonajPolecenie_ExecuteReader)
            Return aDt
        Catch ex As Exception
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", Komunikat_Podziel(ex.Message & "||" & TekstPolecenia), "", "ICO_OK", "", "")
        End Try
    End Function

    ''' <summary>
    ''' Shows no dialog and returns one of the two caller-supplied strings. The exception text is
    ''' discarded.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_Message(ByVal TekstPolecenia As String, _Czy_Konfiguracja As Boolean, _Message_OK As String, _Message_Blad As String) As String
        Tabela_WykonajPolecenie_Message = _Message_OK
        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery()
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery()
            End If
        Catch ex As Exception
            Tabela_WykonajPolecenie_Message = _Message_Blad
        End Try
    End Function

    ''' <summary>
    ''' Returns an empty string on success and the exception text on failure, so callers test for
    ''' "".
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_Message_Ex(ByVal TekstPolecenia As String, _Czy_Konfiguracja As Boolean) As String
        Tabela_WykonajPolecenie_Message_Ex = ""
        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery()
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery()
            End If
        Catch ex As Exception
            Tabela_WykonajPolecenie_Message_Ex = ex.Message
        End Try
    End Function

    Public Function Tabela_WykonajPolecenie_P1(ByVal TekstPolecenia As String, _Czy_Konfiguracja As Boolean, _P1_Text As String) As Integer
        Dim parP1_Text As New SqlParameter("@_P1_Text", SqlDbType.NText)
        parP1_Text.Value = _P1_Text
        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Konfiguracja_Command.Parameters.Clear()
                Tabela_WykonajPolecenie_Konfiguracja_Command.Parameters.Add(parP1_Text)
                Return Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery()
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Baza_Command.Parameters.Clear()
                Tabela_WykonajPolecenie_Baza_Command.Parameters.Add(parP1_Text)
                Return Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery()
            End If
        Catch ex As Exception
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", Komunikat_Podziel(ex.Message), "", "ICO_OK", "", "")
        End Try
    End Function

#End Region

#Region "Ustal_Connection"

    ''' <summary>
    ''' Starts the application's data access. The outcome is reported through the caller's Tag (True
    ''' when usable, False otherwise), not the return value, which is never assigned. On the SQL
    ''' path it compares the stored version, reads the settings from the registry, opens both
    ''' connections, prepares the shared commands, then runs the licence check, the version check,
    ''' the update and the upload.
    ''' </summary>
    Public Function Ustal_Connection(_Forma_Wolajaca) As Boolean
        If _Czy_Jest_SQL Then
            If _Wspolpraca_Z_Optima Then
                pom_shema = "CDN"
            Else
                pom_shema = "dbo"
            End If
        End If
        If _Czy_Jest_SQL Then
            ' On a first run there is no Wersja value and no dialog is shown here. Settings that
            ' are missing or wrong then fail inside the Try and reach the dialog through the
            ' Catch.
            If Rejestr_Czy_jest("Wersja") Then
                If CStr(Rejestr_Odczytaj("Wersja")).Trim <> My.Application.Info.Version.ToString.Trim Then
                    Dim ff As New Form_Log_Serwer
                    If ff.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        ' Command() returns the raw command-line text, so the message is
                        ' suppressed only when it is exactly AUTOINSTALL.
                        If Command() <> "AUTOINSTALL" Then
                            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", "Bez poprawnego ustalenia połączenia z SQL dalsza praca nie jest mozliwa!", "", "ICO_OK", "", "")
                        End If
                        _Forma_Wolajaca.Tag = False
                        ' Under AUTOINSTALL the dialog saves and closes itself in Load, so it never returns OK.
                        If Command() <> "AUTOINSTALL" Then Exit Function
                    End If
                End If
            End If
            ' The version is saved before connecting, so a connection failure does not bring back
            ' the version-mismatch dialog on the next start. The Catch dialog handles that case
            ' instead.
            Rejestr_Zapisz("Wersja", My.Application.Info.Version.ToString)
            Try
                _Serwer = Rejestr_Odczytaj("Serwer_Komputer") & "\" & Rejestr_Odczytaj("Serwer_Instancja")
                _Serwer_Baza = Rejestr_Odczytaj("Serwer_Baza")
                _Serwer_Konfiguracja = Rejestr_Odczytaj("Serwer_Konfiguracja")
                ' The registry value is converted implicitly to Boolean. A value that cannot
                ' convert throws and ends up in the Catch.
                _Serwer_Integrated_Security = Rejestr_Odczytaj("Serwer_Integrated_Security")
                _Serwer_User = Rejestr_Odczytaj("Serwer_User")
                ' Stored passwords go through JK_Kr with False before use.
                ' Tabela_CDN_JK_Operatorzy calls JK_Kr with True when it writes a password.
                _Serwer_Haslo = JK_Kr(Rejestr_Odczytaj("Serwer_Haslo"), False)
                __OPT_Operator = Rejestr_Odczytaj("Nakladka_Operator")
                __OPT_Haslo = JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo"), False)
                __OPT_Baza = Replace(Rejestr_Odczytaj("Serwer_Baza"), "CDN_", "")

                ' Both connections share the same server and credentials and differ only in
                ' Initial Catalog. With integrated security this gives, for example, "Data
                ' Source=KOMP\SQLEXPRESS;Initial Catalog=CDN_Firma;Integrated Security=True".
                Dim SqlConnectionstring As String = "Data Source=" & _Serwer & ";Initial Catalog=" & _Serwer_Baza & ";" & IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
                Connection_Baza = New SqlConnection(SqlConnectionstring)
                ' Open throws on a wrong server, database or login, and that sends control to the
                ' Catch.
                Connection_Baza.Open()

                SqlConnectionstring = "Data Source=" & _Serwer & ";Initial Catalog=" & _Serwer_Konfiguracja & ";" & IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
                Connection_Konfiguracja = New SqlConnection(SqlConnectionstring)
                Connection_Konfiguracja.Open()

                Tabela_WykonajPolecenie_Baza_Command = New SqlCommand()
                Tabela_WykonajPolecenie_Baza_Command.Connection = Connection_Baza
                ' A statement running longer than 15 seconds raises a timeout, which the helper
                ' that issued it catches and reports.
                Tabela_WykonajPolecenie_Baza_Command.CommandTimeout = 15
                Tabela_WykonajPolecenie_Baza_Command.CommandType = CommandType.Text

                Tabela_WykonajPolecenie_Konfiguracja_Command = New SqlCommand()
                Tabela_WykonajPolecenie_Konfiguracja_Command.Connection = Connection_Konfiguracja
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandTimeout = 15
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandType = CommandType.Text
                ' Tag becomes True before the licence and version checks, so those later steps can
                ' still reset it to False.
                _Forma_Wolajaca.Tag = True
                JK_Licencja(_Wspolpraca_Z_Optima)

                If _Czy_Jest_SQL Then
                    If _Sprawdzac_Wersje Then
                        ' Creates JK_Nakladki if it is missing, then runs Sprawdz_Wersje. A False
                        ' result marks the form unusable, but the update and upload below still
                        ' run.
                        Tabeal_CDN_JK_Nakladki()
                        If Sprawdz_Wersje() = False Then
                            _Forma_Wolajaca.Tag = False
                        End If
                    End If
                End If

                JK_Update_Start(True, _Button_Aktualizacji)

                JK_UploadFile(My.Application, My.Computer, My.User)
            Catch ex As Exception
                ' The connections of this failed attempt are closed before the next one makes new ones.
                If Not IsNothing(Connection_Baza) Then Connection_Baza.Close()
                If Not IsNothing(Connection_Konfiguracja) Then Connection_Konfiguracja.Close()
                Komunikat("Czerwone", "ICO_Informacja", "Połączenie z SQL", "Połączenie z serwerem SQL NIE powiodło się.||Ustal poprawne połączenie.", "", "", "", "ICO_OK")
                Dim ff As New Form_Log_Serwer()
                If ff.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' On OK the whole procedure runs again, re-reading the registry, and each
                    ' further failure reopens the dialog. Every retry adds one level of recursion
                    ' until a connection succeeds or the user cancels.
                    Ustal_Connection(_Forma_Wolajaca)
                Else
                    Komunikat("Czerwone", "ICO_Uwaga", "Błąd", "Bez poprawnego ustalenia połączenia z SQL dalsza praca nie jest mozliwa!", "", "ICO_OK", "", "")
                    _Forma_Wolajaca.Tag = False
                End If
            End Try
        Else
            ' Without SQL, only the parameter dialog and the version bookkeeping run. Tag starts
            ' as True and is reset only on cancel.
            Dim ff As New Form_Log_Serwer()
            _Forma_Wolajaca.Tag = True
            If Rejestr_Czy_jest("Wersja") Then
                If Rejestr_Odczytaj("Wersja").Trim <> My.Application.Info.Version.ToString.Trim Then
                    If ff.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The version is saved only after OK, so cancelling brings the dialog back
                        ' on the next start.
                        Rejestr_Zapisz("Wersja", My.Application.Info.Version.ToString)
                    Else
                        Komunikat("Czerwone", "ICO_Uwaga", "Błąd", "Bez poprawnego ustalenia parametrów dalsza praca nie jest mozliwa!", "", "ICO_OK", "", "")
                        _Forma_Wolajaca.Tag = False
                        Exit Function
                    End If
                End If
            Else
                ' With no stored version (a first run), the dialog is shown unconditionally.
                If ff.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Rejestr_Zapisz("Wersja", My.Application.Info.Version.ToString)
                Else
                    Komunikat("Czerwone", "ICO_Uwaga", "Błąd", "Bez poprawnego ustalenia parametrów dalsza praca nie jest mozliwa!", "", "ICO_OK", "", "")
                    _Forma_Wolajaca.Tag = False
                    Exit Function
                End If
            End If
            ' Receives False whatever the value of _Wspolpraca_Z_Optima.
            JK_Licencja(False)
            JK_Update_Start(True, _Button_Aktualizacji)
            JK_UploadFile(My.Application, My.Computer, My.User)
        End If
    End Function

    ''' <summary>
    ''' Checks the given settings without touching module state, because the parameters and the
    ''' locals below shadow the module fields of the same names. It returns True only when both
    ''' databases open. A failure message always appears, while the success message depends on
    ''' _Czy_Komunikat_OK.
    ''' </summary>
    Public Function Ustal_Connection_TEST(ByVal _Serwer As String, ByVal _Serwer_Integrated_Security As Boolean, ByVal _Serwer_User As String, ByVal _Serwer_Haslo As String, ByVal _Serwer_Baza As String, ByVal _Serwer_Konfiguracja As String, ByVal _Czy_Komunikat_OK As Boolean) As Boolean
        Ustal_Connection_TEST = False
        Try
            Dim Connection_Baza As SqlConnection
            Dim Connection_Konfiguracja As SqlConnection

            Dim Tabela_WykonajPolecenie_Baza_Command As SqlCommand
            Dim Tabela_WykonajPolecenie_Konfiguracja_Command As SqlCommand
            Dim SqlConnectionstring As String = "Data Source=" & _Serwer & ";Initial Catalog=" & _Serwer_Baza & ";" & IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
            Connection_Baza = New SqlConnection(SqlConnectionstring)
            Connection_Baza.Open()
            SqlConnectionstring = "Data Source=" & _Serwer & ";Initial Catalog=" & _Serwer_Konfiguracja & ";" & IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
            Connection_Konfiguracja = New SqlConnection(SqlConnectionstring)
            Connection_Konfiguracja.Open()

            Tabela_WykonajPolecenie_Baza_Command = New SqlCommand()
            Tabela_WykonajPolecenie_Baza_Command.Connection = Connection_Baza
            Tabela_WykonajPolecenie_Baza_Command.CommandTimeout = 15
            Tabela_WykonajPolecenie_Baza_Command.CommandType = CommandType.Text

            Tabela_WykonajPolecenie_Konfiguracja_Command = New SqlCommand()
            Tabela_WykonajPolecenie_Konfiguracja_Command.Connection = Connection_Konfiguracja
            Tabela_WykonajPolecenie_Konfiguracja_Command.CommandTimeout = 15
            Tabela_WykonajPolecenie_Konfiguracja_Command.CommandType = CommandType.Text

            ' Both test connections are closed before success is reported.
            Connection_Baza.Close()
            Connection_Konfiguracja.Close()
            Ustal_Connection_TEST = True
            If _Czy_Komunikat_OK Then
                Komunikat("Zielone", "ICO_Informacja", "Test połączenia SQL", "Test połączenia przebiegł pomyślnie.", "", "", "", "ICO_OK")
            End If
        Catch ex As Exception
            Komunikat("Czerwone", "ICO_Uwaga", "Test połączenia SQL", "Test połączenia NIE przebiegł pomyślnie.||" & Komunikat_Podziel(ex.Message), "", "", "", "ICO_OK")
        End Try
    End Function

#End Region

#Region "Tabela_Insert"

    Public Function Tabela_Insert(ByVal _tabela As String, ByVal _kolumny As String, ByVal _wartosci As String, ByVal _oddaj As String, _oddaj_ID As String, _Czy_Konfiguracja As Boolean)
        Tabela_Insert = Nothing
        ' @@IDENTITY is the last identity value generated on this connection in any scope. The
        ' WHERE finds the new row when _oddaj_ID is the table's identity column.
        Dim polecenie As String = "INSERT INTO " & _tabela.Trim & " (" & _kolumny.Trim & ") VALUES (" & _wartosci.Trim & "); SELECT " & _oddaj & " FROM " & _tabela & " WHERE " & _oddaj_ID & " = @@IDENTITY"
        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = polecenie
                Return Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteScalar
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = polecenie
                Return Tabela_WykonajPolecenie_Baza_Command.ExecuteScalar
            End If
        Catch ex As Exception
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", Komunikat_Podziel(ex.Message & "||" & polecenie), "", "ICO_OK", "", "")
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Creates the JK_Nakladki table in the current schema on the main database. It has an identity
    ''' key plus name and version columns of 50 characters each. The existence test and the CREATE
    ''' run as one batch, so repeated calls change nothing once the table exists.
    ''' </summary>
    Public Sub Tabeal_CDN_JK_Nakladki()
        Dim polecenie As String = ""
        polecenie = polecenie & "SET ANSI_NULLS ON" & vbCrLf
        polecenie = polecenie & "SET QUOTED_IDENTIFIER ON" & vbCrLf
        ' The CREATE TABLE on the next lines runs only when no user table with this name exists in
        ' pom_shema.
        polecenie = polecenie & "IF not EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[" & pom_shema & "].[JK_Nakladki]') AND type in (N'U'))" & vbCrLf
        polecenie = polecenie & "CREATE TABLE [" & pom_shema & "].[JK_Nakladki](" & vbCrLf
        polecenie = polecenie & "[JK_Nakladki_ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        polecenie = polecenie & "[JK_Nakladki_Nazwa] [nvarchar](50) NOT NULL," & vbCrLf
        polecenie = polecenie & "[JK_Nakladki_Wersja] [nvarchar](50) NOT NULL," & vbCrLf
        polecenie = polecenie & "CONSTRAINT [PK_JK_Nakladki] PRIMARY KEY CLUSTERED " & vbCrLf
        polecenie = polecenie & "(" & vbCrLf
        polecenie = polecenie & "[JK_Nakladki_ID] Asc" & vbCrLf
        polecenie = polecenie & ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbCrLf
        polecenie = polecenie & ") ON [PRIMARY]" & vbCrLf

        Tabela_WykonajPolecenie(polecenie, False)
    End Sub

    ''' <summary>
    ''' Checks sys.objects through Tabela_Select and creates JK_Operatorzy only when the query
    ''' succeeded and found no row. A failed query returns Nothing, and then nothing is created. The
    ''' table has nine nullable bit and text parameter pairs per operator.
    ''' </summary>
    Public Sub Tabela_CDN_JK_Operatorzy()
        Dim dt As DataTable = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[" & pom_shema & "].[JK_Operatorzy]') AND type in (N'U')", "", False)
        If Not IsNothing(dt) AndAlso dt.Rows.Count = 0 Then
            Dim polecenie As String = ""
            polecenie = polecenie & "CREATE TABLE [" & pom_shema & "].[JK_Operatorzy](" & " " & vbCrLf
            polecenie = polecenie & "[ID] [int] IDENTITY(1,1) NOT NULL," & " " & vbCrLf
            polecenie = polecenie & "[Aplikacja] [nvarchar](50) NOT NULL," & " " & vbCrLf
            polecenie = polecenie & "[Operator] [nvarchar](50) NOT NULL," & " " & vbCrLf
            polecenie = polecenie & "[Haslo] [nvarchar](50) NOT NULL," & " " & vbCrLf
            polecenie = polecenie & "[Param_1] [bit] NULL," & " " & vbCrLf
            polecenie = polecenie & "[ParamT_1] [nvarchar](250) NULL," & " " & vbCrLf
            polecenie = polecenie & "[Param_2] [bit] NULL," & " " & vbCrLf
            polecenie = polecenie & "[ParamT_2] [nvarchar](250) NULL," & " " & vbCrLf
            polecenie = polecenie & "[Param_3] [bit] NULL," & " " & vbCrLf
            polecenie = polecenie & "[ParamT_3] [nvarchar](250) NULL," & " " & vbCrLf
            polecenie = polecenie & "[Param_4] [bit] NULL," & " " & vbCrLf
            polecenie = polecenie & "[ParamT_4] [nvarchar](250) NULL," & " " & vbCrLf
            polecenie = polecenie & "[Param_5] [bit] NULL," & " " & vbCrLf
            polecenie = polecenie & "[ParamT_5] [nvarchar](250) NULL," & " " & vbCrLf
            polecenie = polecenie & "[Param_6] [bit] NULL," & " " & vbCrLf
            polecenie = polecenie & "[ParamT_6] [nvarchar](250) NULL," & " " & vbCrLf
            polecenie = polecenie & "[Param_7] [bit] NULL," & " " & vbCrLf
            polecenie = polecenie & "[ParamT_7] [nvarchar](250) NULL," & " " & vbCrLf
            polecenie = polecenie & "[Param_8] [bit] NULL," & " " & vbCrLf
            polecenie = polecenie & "[ParamT_8] [nvarchar](250) NULL," & " " & vbCrLf
            polecenie = polecenie & "[Param_9] [bit] NULL," & " " & vbCrLf
            polecenie = polecenie & "[ParamT_9] [nvarchar](250) NULL," & " " & vbCrLf
            polecenie = polecenie & "CONSTRAINT [PK_Operatorzy] PRIMARY KEY CLUSTERED " & " " & vbCrLf
            polecenie = polecenie & "(" & " " & vbCrLf
            polecenie = polecenie & "[ID] Asc" & " " & vbCrLf
            polecenie = polecenie & ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & " " & vbCrLf
            polecenie = polecenie & ") ON [PRIMARY]" & " " & vbCrLf

            Tabela_WykonajPolecenie(polecenie, False)
            ' Seeds a single Admin row tagged with the assembly name, using the value that JK_Kr
            ' returns for "admin" with True. The ID that Tabela_Insert returns is not used.
            Tabela_Insert(pom_shema & ".JK_Operatorzy", "Aplikacja, Operator, Haslo", "'" & My.Application.Info.AssemblyName & "','Admin','" & JK_Kr("admin", True) & "'", "ID", "ID", False)
        End If
    End Sub


End Module
