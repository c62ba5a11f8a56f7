Public Module Module_JK_Tabele

    ' The configuration database, for names such as _Serwer_Konfiguracja & ".CDN.Operatorzy".
    Public _Serwer_Konfiguracja As String = ""

    ' The connection is made through the ADO.NET provider that App.config names for the
    ' connection string "JK_Polaczenie": System.Data.SqlClient for SQL Server, or another provider
    ' registered there.
    Dim _Fabryka As DbProviderFactory
    Dim _Connection_String As String = ""

    ' Opens the connection to test it, fetches the licence where the program asks for it, and sets
    ' _Form.Tag to True. Where the database can't be reached, Tag is False.
    Public Sub Ustal_Connection(ByVal _Form As Form, ByVal _Pokaz_Blad As Boolean)

        Try
            Dim ustawienia As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("JK_Polaczenie")
            _Fabryka = DbProviderFactories.GetFactory(ustawienia.ProviderName)
            _Connection_String = ustawienia.ConnectionString
            _Serwer_Konfiguracja = ConfigurationManager.AppSettings("Serwer_Konfiguracja")
            Otworz_Polaczenie().Close()
        Catch ex As Exception
            If _Pokaz_Blad Then JK_Komunikat(1, 1, "", "|Brak połączenia z bazą danych!||" & ex.Message, "", 0, "", 5, True)
            _Form.Tag = False
            Exit Sub
        End Try

        If _Wymus_Pobranie_Licencji Then Pobierz_Licencje()

        _Form.Tag = True

    End Sub

    Private Function Otworz_Polaczenie() As DbConnection

        Dim polaczenie As DbConnection = _Fabryka.CreateConnection
        polaczenie.ConnectionString = _Connection_String
        polaczenie.Open()
        Return polaczenie

    End Function

    ' Runs the statement and returns the rows of its result where _Wynik. A database error is shown
    ' to the user, unless _Bez_Komunikatu, and gives an empty table. _Timeout is in seconds, 0 for
    ' no limit.
    Private Function Wykonaj(ByVal sql As String, ByVal _Bez_Komunikatu As Boolean, ByVal _Timeout As Integer, ByVal _Wynik As Boolean) As DataTable

        Dim dt As New DataTable
        Try
            Using polaczenie As DbConnection = Otworz_Polaczenie(), polecenie As DbCommand = polaczenie.CreateCommand
                polecenie.CommandText = sql
                polecenie.CommandTimeout = _Timeout
                If Not _Wynik Then
                    polecenie.ExecuteNonQuery()
                Else
                    Using czytnik As DbDataReader = polecenie.ExecuteReader
                        dt.Load(czytnik)
                    End Using
                End If
            End Using
        Catch ex As Exception
            dt = New DataTable
            If Not _Bez_Komunikatu Then JK_Komunikat(1, 1, "Błąd bazy danych", "|" & ex.Message & "||" & sql.Replace(vbNewLine, " "), "", 0, "", 5, True)
        End Try
        Return dt

    End Function

    ' SELECT _Pola FROM _Z [WHERE _Warunek] [ORDER BY _Sortuj]
    Public Function Tabela_Select(ByVal _Pola As String, ByVal _Z As String, ByVal _Warunek As String, ByVal _Sortuj As String, _
                                  ByVal _Bez_Komunikatu As Boolean, ByVal _Timeout As Integer) As DataTable

        Dim sql As String = "SELECT " & _Pola & " FROM " & _Z
        If _Warunek <> "" Then sql = sql & " WHERE " & _Warunek
        If _Sortuj <> "" Then sql = sql & " ORDER BY " & _Sortuj

        Return Wykonaj(sql, _Bez_Komunikatu, _Timeout, True)

    End Function

    Public Sub Tabela_WykonajPolecenie(ByVal sql As String, ByVal _Bez_Komunikatu As Boolean, ByVal _Timeout As Integer)

        Wykonaj(sql, _Bez_Komunikatu, _Timeout, False)

    End Sub

    ' Inserts one row and returns _Pole_Zwrot of the new row, whose identity column _Pole_ID has the
    ' value that SCOPE_IDENTITY() gives; 0 where the insert fails.
    Public Function Tabela_Insert(ByVal _Tabela As String, ByVal _Pola As String, ByVal _Wartosci As String, ByVal _Pole_ID As String, ByVal _Pole_Zwrot As String, _
                                  ByVal _Bez_Komunikatu As Boolean, ByVal _Timeout As Integer) As Integer

        Dim dt As DataTable = Wykonaj("INSERT INTO " & _Tabela & " (" & _Pola & ") VALUES (" & _Wartosci & "); " & _
                                      "SELECT " & _Pole_Zwrot & " FROM " & _Tabela & " WHERE " & _Pole_ID & " = SCOPE_IDENTITY()", _Bez_Komunikatu, _Timeout, True)

        If dt.Rows.Count = 0 Then Return 0
        Return dt.Rows(0)(0)

    End Function

End Module
