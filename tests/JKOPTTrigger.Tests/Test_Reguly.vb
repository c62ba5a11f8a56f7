' The rules and error paths that the program's tasks rest on.
Public Class Test_Reguly

    ''' <summary>
    ''' A failing SQL statement must not throw out of the select or insert helpers: the message is
    ''' shown, and the caller gets an empty table or a zero id.
    ''' </summary>
    <Fact>
    Public Sub Polecenie_odrzucone_przez_baze_jest_pokazane_i_daje_pusta_tabele()
        Ustal_Connection(New Form, False)
        Dim dt As DataTable = Nothing
        ' The starting values differ from the expected results, so the asserts below prove the
        ' lambdas actually assigned them; dt left Nothing would fail on dt.Rows.
        Dim id As Integer = -1

        ' ToLower makes the check case-insensitive; the message must name the missing object.
        Assert.Contains("nie_ma_takiej", Odpowiedz("", Sub() dt = Tabela_Select("TABLE_NAME", "CDN.Nie_Ma_Takiej", "", "", False, 0)).ToLower)
        Assert.Equal(0, dt.Rows.Count)
        Assert.Equal(0, dt.Columns.Count)

        ' Only the presence of a message is checked here, not its text.
        Assert.NotNull(Odpowiedz("", Sub() id = Tabela_Insert("CDN.Nie_Ma_Takiej", "a", "1", "a", "a", False, 0)))
        Assert.Equal(0, id)
    End Sub

    <Fact>
    Public Sub Odmowa_licencji_zostawia_demo_ktore_konczy_generowanie_na_drugiej_kolumnie()
        Dim f As Form1 = Uruchom()
        ' With the licence refused at startup, "DEMO" is the licence data.
        Assert.Equal("DEMO", _Licencja_Data)
        Obserwuj("TraNag", "trn_data")
        Obserwuj("TraNag", "trn_numer")
        Obserwuj("TraNag", "trn_wartosc")
        Obserwuj("TwrKarty", "twr_cena")

        f.Button_Generuj.PerformClick()

        ' The licence server is asked again at the limit, refuses, and no later table is generated.
        Assert.True(_Czy_Wersja_Demo)
        ' Triggers are rows of type 'TR' in sys.objects, and comparing the whole sequence means
        ' TraNag's trigger is the only one in the database.
        Assert.Equal({"JK_Trigger_TraNag"}, Tabela_Select("name", "sys.objects", "type = 'TR'", "", False, 0).Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Assert.DoesNotContain("tabela: TwrKarty", f.Form_Status.RichTextBox_Opis.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Komunikat_pokazuje_cala_tresc_z_przyciskami_pod_nia_a_fokus_ma_domyslny()
        Dim f As Form1 = Uruchom()
        Obserwuj("TwrKarty", "twr_cena")
        Kliknij(f.DGV_Tabele, Wiersz(f.DGV_Tabele, "TwrKarty"), 1)
        Dim bledy As New List(Of String)
        Dim sprawdz As Action(Of Form_Komunikat) = Sub(okno)
                                                       ' The label's rectangle goes to screen coordinates
                                                       ' and back into the window's client coordinates, so
                                                       ' it can be compared with the window's
                                                       ' ClientRectangle whatever container holds the
                                                       ' label.
                                                       Dim tresc As Rectangle = okno.RectangleToClient(okno.Label_Tresc.RectangleToScreen(okno.Label_Tresc.ClientRectangle))
                                                       If Not okno.ClientRectangle.Contains(tresc) Then bledy.Add("treść")
                                                       For Each przycisk As Button In {okno.Button_1, okno.Button_2}.Where(Function(p) p.Visible)
                                                           Dim miejsce As Rectangle = okno.RectangleToClient(przycisk.RectangleToScreen(przycisk.ClientRectangle))
                                                           ' A visible button fails if it sticks out of the
                                                           ' window or starts above the bottom of the text; its
                                                           ' caption is recorded as the error.
                                                           If Not okno.ClientRectangle.Contains(miejsce) Or miejsce.Top < tresc.Bottom Then bledy.Add(przycisk.Text)
                                                       Next
                                                       ' Enter clicks the button that has the focus.
                                                       If okno.Button_1.Visible And okno.ActiveControl IsNot okno.Button_1 Then bledy.Add("fokus")
                                                       okno.Close()
                                                   End Sub

        ' Clicking the twr_cena check-box cell opens the message that sprawdz inspects.
        Przy_Komunikacie(Sub() Kliknij(f.DGV_Kolumny, Wiersz(f.DGV_Kolumny, "twr_cena"), 0), sprawdz)
        Assert.Empty(bledy)

        ' The copy message has no buttons.
        Zmiana("TwrKarty", "twr_cena", 0, 2, "349.00", "399.00")
        Kliknij(f.DGV_Tabele, Wiersz(f.DGV_Tabele, "TwrKarty"), 1)
        Przy_Komunikacie(Sub() f.Button_kopiuj_do_schowka.PerformClick(), sprawdz)
        Assert.Empty(bledy)
        f.Close()
    End Sub

    <Fact>
    Public Sub Pole_wyboru_z_liczba_ma_znacznik_gdy_nie_jest_zerem_i_miesci_sie_w_kolumnie()
        Dim f As Form1 = Uruchom()
        Obserwuj("TwrKarty", "twr_cena")
        f.Button_FiltrujKasuj1.PerformClick()
        Dim twr As Integer = Wiersz(f.DGV_Tabele, "TwrKarty")
        Kliknij(f.DGV_Tabele, twr, 1)
        Dim nazwa As Integer = Wiersz(f.DGV_Kolumny, "twr_nazwa")
        Kliknij(f.DGV_Kolumny, nazwa, 0)

        ' A ticked box draws more dark pixels than TraNag's box, which is not ticked.
        Assert.True(Ciemne(f.DGV_Tabele, twr) > Ciemne(f.DGV_Tabele, Wiersz(f.DGV_Tabele, "TraNag")))
        Assert.True(Ciemne(f.DGV_Kolumny, nazwa) > Ciemne(f.DGV_Kolumny, Wiersz(f.DGV_Kolumny, "twr_kod")))
        ' The cell holds the integer 1, not a Boolean, yet is drawn as ticked.
        Assert.Equal(1, f.DGV_Kolumny.Rows(nazwa).Cells(0).Value)
        ' The width range keeps the drawn box inside the column.
        Assert.InRange(f.DGV_Tabele.Columns(0).Width, 20, 100)
        Assert.InRange(f.DGV_Kolumny.Columns(0).Width, 20, 100)
        f.Close()
    End Sub

    ' The dark pixels of a row's check-box cell as the grid draws it.
    Private Function Ciemne(ByVal dgv As DataGridView, ByVal wiersz As Integer) As Integer
        Using obraz As New Bitmap(dgv.Width, dgv.Height)
            dgv.DrawToBitmap(obraz, New Rectangle(0, 0, dgv.Width, dgv.Height))
            ' cutOverflow False gives the full cell rectangle even where the grid clips it.
            Dim komorka As Rectangle = dgv.GetCellDisplayRectangle(0, wiersz, False)
            ' GetBrightness runs from 0 to 1, so under 0.3 counts as dark; a 20 by 20 cell yields
            ' between 0 and 400.
            Return Enumerable.Range(komorka.Left, komorka.Width).Sum(Function(x) Enumerable.Range(komorka.Top, komorka.Height).Count(Function(y) obraz.GetPixel(x, y).GetBrightness < 0.3))
        End Using
    End Function

End Class
