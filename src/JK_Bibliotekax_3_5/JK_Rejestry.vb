Public Module JK_Rejestry

    ' Writes the value under the key of the calling program's assembly in the current user's
    ' registry (Mono keeps it in files under ~/.mono/registry). A failure is shown only where
    ' _Pokaz_Blad is True.
    <MethodImpl(MethodImplOptions.NoInlining)>
    Public Sub Rejestr_Zapisz(ByVal _Nazwa As String, ByVal _Wartosc As String, ByVal _Pokaz_Blad As Boolean)

        Try
            Using klucz As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & Assembly.GetCallingAssembly.GetName.Name)
                klucz.SetValue(_Nazwa, _Wartosc)
            End Using
        Catch ex As Exception
            If _Pokaz_Blad Then JK_Komunikat(1, 1, "", "|Nie można zapisać rejestru!||" & ex.Message, "", 0, "", 5, True)
        End Try

    End Sub

End Module
