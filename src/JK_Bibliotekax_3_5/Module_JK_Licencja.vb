Public Module Module_JK_Licencja

    Public _Czy_Wersja_Demo As Boolean = True
    Public _Wymus_Pobranie_Licencji As Boolean = False
    ' A flag that the program sets; nothing in this library checks versions.
    Public _Sprawdzac_Wersje As Boolean = False
    ' The licence's end date (yyyy-MM-dd), or "DEMO".
    Public _Licencja_Data As String = "DEMO"

    ' Asks the licence server whose address is in App.config. A licensed copy is answered with the
    ' licence's end date; a refusal, any other answer or an unreachable server leaves the demo.
    Friend Sub Pobierz_Licencje()

        _Czy_Wersja_Demo = True
        _Licencja_Data = "DEMO"

        Try
            Dim zadanie As WebRequest = WebRequest.Create(ConfigurationManager.AppSettings("Serwer_Licencji"))
            zadanie.Timeout = 5000
            Using odpowiedz As WebResponse = zadanie.GetResponse, czytnik As New IO.StreamReader(odpowiedz.GetResponseStream)
                Dim tekst As String = czytnik.ReadToEnd.Trim
                Dim data As Date
                If Date.TryParseExact(tekst, "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, data) Then
                    _Licencja_Data = tekst
                    _Czy_Wersja_Demo = False
                End If
            End Using
        Catch ex As Exception
            ' Refused or unreachable: the copy stays the demo version.
        End Try

    End Sub

    ' Asks the licence server again and returns whether the copy is still the demo version.
    Public Function JK_Czy_Demo() As Boolean

        Pobierz_Licencje()
        Return _Czy_Wersja_Demo

    End Function

End Module
