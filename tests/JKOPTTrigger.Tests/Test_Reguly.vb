' The rules and error paths that the jobs rest on.
Public Class Test_Reguly

    <Fact>
    Public Sub Polecenie_odrzucone_przez_baze_jest_pokazane_i_daje_pusta_tabele()
        Ustal_Connection(New Form, False)
        Dim dt As DataTable = Nothing
        Dim id As Integer = -1

        Assert.Contains("nie_ma_takiej", Odpowiedz("", Sub() dt = Tabela_Select("TABLE_NAME", "CDN.Nie_Ma_Takiej", "", "", False, 0)).ToLower)
        Assert.Equal(0, dt.Rows.Count)
        Assert.Equal(0, dt.Columns.Count)

        Assert.NotNull(Odpowiedz("", Sub() id = Tabela_Insert("CDN.Nie_Ma_Takiej", "a", "1", "a", "a", False, 0)))
        Assert.Equal(0, id)
    End Sub

    <Fact>
    Public Sub Odmowa_licencji_zostawia_demo_ktore_konczy_generowanie_na_drugiej_kolumnie()
        Dim f As Form1 = Uruchom()
        Assert.Equal("DEMO", _Licencja_Data)
        Obserwuj("TraNag", "trn_data")
        Obserwuj("TraNag", "trn_numer")
        Obserwuj("TraNag", "trn_wartosc")
        Obserwuj("TwrKarty", "twr_cena")

        f.Button_Generuj.PerformClick()

        ' The licence server is asked again at the limit, refuses, and no later table is generated.
        Assert.True(_Czy_Wersja_Demo)
        Assert.Equal({"JK_Trigger_TraNag"}, Tabela_Select("name", "sys.objects", "type = 'TR'", "", False, 0).Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Assert.DoesNotContain("tabela: TwrKarty", f.Form_Status.RichTextBox_Opis.Text)
        f.Close()
    End Sub

End Class
