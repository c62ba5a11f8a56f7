' The program's tasks, each through Form1 as the program's start creates it, on the SQL Server stand-in.
Public Class Test_Form1

    <Fact>
    Public Sub Start_jako_demo_tworzy_tabele_i_listuje_tabele_CDN()
        ' Removing Parametry2 first lets the assertion below show that starting Form1 writes it
        ' again; the False argument makes DeleteValue quiet where the value is already gone.
        Registry.CurrentUser.CreateSubKey("Software\JK_OPT_Trigger").DeleteValue("Parametry2", False)
        Ustal_Connection(New Form, False)
        ' Uruchom deletes from both dropped tables right after New Form1, so that delete and the
        ' counts below succeed only where Form1's constructor has created the tables again.
        Tabela_WykonajPolecenie("DROP TABLE JK_OPT_Trigger_CFG; DROP TABLE JK_OPT_Trigger_Wartosci", False, 0)

        Dim f As Form1 = Uruchom()
        Assert.Contains("wersja demo", f.Text)
        Assert.NotNull(Registry.CurrentUser.OpenSubKey("Software\JK_OPT_Trigger").GetValue("Parametry2"))
        Assert.Equal(0, Liczba("JK_OPT_Trigger_Wartosci", ""))
        ' Ordinal order ranks capitals before lower case, so operatorzy, starting with 'o', comes
        ' after TwrKarty.
        Assert.Equal({"BezKlucza", "KntKarty", "TraNag", "TwrKarty", "operatorzy"}, Wartosci(f.DGV_Tabele, "DGV_Tabele_Tabela").OrderBy(Function(t) t, StringComparer.Ordinal))
        Assert.True(f.DGV_Tabele.Rows(0).Selected)
        Dim tabela As String = f.DGV_Tabele.Rows(0).Cells(1).Value
        ' The column grid lists the columns of the first table, which is selected at start, in
        ' name order, the order this query sorts by.
        Assert.Equal(Tabela_Select("COLUMN_NAME", "INFORMATION_SCHEMA.COLUMNS", "TABLE_NAME = N'" & tabela & "'", "COLUMN_NAME", False, 0).Rows.Cast(Of DataRow).Select(Function(r) r(0)), Wartosci(f.DGV_Kolumny, "DGV_Kolumny_Kolumna"))
        f.Close()

        ' Present tables are left as they are.
        Obserwuj("TwrKarty", "twr_cena")
        ' A second New Form1, created without Show, must find the table with the watched column
        ' and keep its one row rather than create the table anew.
        Dim f2 As New Form1
        Assert.Equal(1, Liczba("JK_OPT_Trigger_CFG", ""))
        f2.Dispose()
    End Sub

    <Fact>
    Public Sub Tabele_filtr_kasuj_filtr_i_z_kontrola()
        Dim f As Form1 = Uruchom()
        Dim szukaj As TextBox = Kontrolka(f, "TextBox_Szukaj1")

        ' The lower-case filter still finds TwrKarty, so tables are matched without regard to
        ' case.
        szukaj.Text = "twr"
        f.Button_Filtruj1.PerformClick()
        Assert.Equal({"TwrKarty"}, Wartosci(f.DGV_Tabele, "DGV_Tabele_Tabela"))

        f.Button_FiltrujKasuj1.PerformClick()
        Assert.Equal("", szukaj.Text)
        Assert.Equal(5, f.DGV_Tabele.RowCount)

        ' A filter of spaces alone is no filter.
        szukaj.Text = "   "
        f.Button_Filtruj1.PerformClick()
        Assert.Equal(5, f.DGV_Tabele.RowCount)

        Obserwuj("TraNag", "trn_numer")
        ' After TraNag gets a watched column, this button lists only the tables that have rows in
        ' JK_OPT_Trigger_CFG.
        f.Button_tabele_z_kontrola.PerformClick()
        Assert.Equal({"TraNag"}, Wartosci(f.DGV_Tabele, "DGV_Tabele_Tabela"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Kolumny_filtr_kasuj_filtr_i_z_kontrola()
        Dim f As Form1 = Uruchom()
        Dim szukaj As TextBox = Kontrolka(f, "TextBox_Szukaj2")
        ' Column 1 holds the table's name, as Wiersz reads it; clicking it selects TwrKarty and
        ' fills the column grid with its five columns.
        Kliknij(f.DGV_Tabele, Wiersz(f.DGV_Tabele, "TwrKarty"), 1)

        szukaj.Text = "NAZ"
        f.Button_Filtruj2.PerformClick()
        Assert.Equal({"twr_nazwa"}, Wartosci(f.DGV_Kolumny, "DGV_Kolumny_Kolumna"))

        f.Button_FiltrujKasuj2.PerformClick()
        Assert.Equal("", szukaj.Text)
        Assert.Equal(5, f.DGV_Kolumny.RowCount)

        Obserwuj("TwrKarty", "twr_cena")
        f.Button_kolumy_z_kontrola.PerformClick()
        Assert.Equal({"twr_cena"}, Wartosci(f.DGV_Kolumny, "DGV_Kolumny_Kolumna"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Zaznaczenie_kolumny_dodaje_kontrole_a_odznaczenie_pyta()
        Dim f As Form1 = Uruchom()
        Dim twr As Integer = Wiersz(f.DGV_Tabele, "TwrKarty")
        Kliknij(f.DGV_Tabele, twr, 1)
        Dim nazwa As Integer = Wiersz(f.DGV_Kolumny, "twr_nazwa")
        Dim warunek As String = "JK_OPT_Trigger_CFG_Tabela = N'TwrKarty' and JK_OPT_Trigger_CFG_Kolumna = N'twr_nazwa'"

        ' Column 0 is the check box: a click on an unticked column adds its row to
        ' JK_OPT_Trigger_CFG without a question, and the column and its table then hold 1.
        Kliknij(f.DGV_Kolumny, nazwa, 0)
        Assert.Equal(1, Liczba("JK_OPT_Trigger_CFG", warunek))
        Assert.Equal(1, f.DGV_Kolumny.Rows(nazwa).Cells(0).Value)
        Assert.Equal(1, f.DGV_Tabele.Rows(twr).Cells(0).Value)

        ' Clicking a ticked column asks first; Odpowiedz returns the question's text, and the
        ' answer Nie leaves the row in place.
        Assert.Contains("Kolumna jest ustawiona do kontroli", Odpowiedz("Nie", Sub() Kliknij(f.DGV_Kolumny, nazwa, 0)))
        Assert.Equal(1, Liczba("JK_OPT_Trigger_CFG", warunek))

        Odpowiedz("Tak", Sub() Kliknij(f.DGV_Kolumny, nazwa, 0))
        Assert.Equal(0, Liczba("JK_OPT_Trigger_CFG", warunek))
        Assert.Equal(0, f.DGV_Kolumny.Rows(nazwa).Cells(0).Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub Odznaczenie_tabeli_kasuje_jej_kontrole()
        Dim f As Form1 = Uruchom()
        Obserwuj("TwrKarty", "twr_nazwa")
        Obserwuj("TwrKarty", "twr_cena")
        Obserwuj("TraNag", "trn_numer")
        ' The three rows are added after Uruchom listed the tables, so clearing the filter lists
        ' them again before the check box is clicked.
        f.Button_FiltrujKasuj1.PerformClick()
        Dim twr As Integer = Wiersz(f.DGV_Tabele, "TwrKarty")
        Kliknij(f.DGV_Tabele, twr, 1)

        ' Tak removes only TwrKarty's two rows, leaving TraNag's one, and every column of TwrKarty
        ' then shows 0.
        Assert.Contains("Tabela ma ustawione kolumny do kontroli", Odpowiedz("Tak", Sub() Kliknij(f.DGV_Tabele, twr, 0)))
        Assert.Equal(0, Liczba("JK_OPT_Trigger_CFG", "JK_OPT_Trigger_CFG_Tabela = N'TwrKarty'"))
        Assert.Equal(1, Liczba("JK_OPT_Trigger_CFG", ""))
        Assert.Equal(0, f.DGV_Tabele.Rows(twr).Cells(0).Value)
        Assert.Equal(5, f.DGV_Kolumny.RowCount)
        Assert.All(f.DGV_Kolumny.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal(0, CInt(r.Cells(0).Value)))
        f.Close()
    End Sub

    <Fact>
    Public Sub Generowanie_tworzy_triggery_ktore_zapisuja_zmiany()
        Dim f As Form1 = Uruchom()
        ' KntKarty gets a trigger from this first run, so that the second run can be seen to
        ' remove it once its row is gone.
        Obserwuj("KntKarty", "knt_nazwa")
        f.Button_Generuj.PerformClick()
        ' These values are set while TwrKarty and TraNag have no trigger, so nothing is logged and
        ' they become the old values checked below.
        Tabela_WykonajPolecenie("DELETE FROM JK_OPT_Trigger_CFG; UPDATE [CDN].[TwrKarty] SET twr_cena = 349.00, twr_nazwa = N'Krzesło biurowe' WHERE twr_twrid = 1; " &
                                "UPDATE [CDN].[TraNag] SET trn_numer = N'FS-2/2026' WHERE trn_trnid = 2", False, 0)
        Obserwuj("TraNag", "trn_numer")
        Obserwuj("TwrKarty", "twr_cena")
        Obserwuj("TwrKarty", "twr_nazwa")
        Obserwuj("BezKlucza", "bez_opis")
        f.Form_Status.RichTextBox_Opis.Clear()

        f.Button_Generuj.PerformClick()

        ' The trigger of a table no longer watched is gone, a table without a primary key gets none
        ' and the demo stops at the second column.
        Assert.Equal({"JK_Trigger_TraNag", "JK_Trigger_TwrKarty"}, Tabela_Select("name", "sys.objects", "type = 'TR'", "name", False, 0).Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Dim opis As RichTextBox = f.Form_Status.RichTextBox_Opis
        Assert.True(f.Form_Status.Visible)
        Assert.Contains("kasowanie kontroli: KntKarty", opis.Text)
        ' The tables come in order of their names, not in the order their rows were added, with
        ' each column indented under its table.
        Assert.Contains("tabela: BezKlucza" & vbLf & "Tabela nie ma klucza głównego, kontrola pominięta!" & vbLf & "     tabela: TraNag", opis.Text.Replace(vbCr, ""))
        Assert.Contains("tabela: TraNag" & vbLf & "          kolumna: trn_numer" & vbLf & "     tabela: TwrKarty" & vbLf & "          kolumna: twr_cena" & vbLf & "Wersja DEMO pozwala na ustalenie kontroli tylko dla 2 kolumn!", opis.Text.Replace(vbCr, ""))
        opis.Select(opis.Text.IndexOf("Wersja DEMO"), 5)
        Assert.Equal(Color.Red.ToArgb, opis.SelectionColor.ToArgb)

        ' twr_opemodid, set in the same statement, is what the trigger records as the operator, 2
        ' in the first row.
        Tabela_WykonajPolecenie("UPDATE [CDN].[TwrKarty] SET twr_cena = 399.00, twr_opemodid = 2 WHERE twr_twrid = 1", False, 0)
        Tabela_WykonajPolecenie("UPDATE [CDN].[TwrKarty] SET twr_nazwa = N'Krzesło obrotowe' WHERE twr_twrid = 1", False, 0)
        Tabela_WykonajPolecenie("UPDATE [CDN].[TraNag] SET trn_numer = N'FS-7/2026' WHERE trn_trnid = 2", False, 0)

        Dim dt As DataTable = Tabela_Select("JK_OPT_Trigger_Wartosci_Tabela, JK_OPT_Trigger_Wartosci_Kolumna, JK_OPT_Trigger_Wartosci_Operator, JK_OPT_Trigger_Wartosci_Wold, JK_OPT_Trigger_Wartosci_Wnew, JK_OPT_Trigger_Wartosci_rowID, JK_OPT_Trigger_Wartosci_Data",
                                            "JK_OPT_Trigger_Wartosci", "", "JK_OPT_Trigger_Wartosci_ID", False, 0)
        ' Only twr_cena and trn_numer got a trigger column; twr_nazwa, cut off by the demo, logs
        ' nothing, hence two rows.
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal({"TwrKarty", "twr_cena", "2", "349.00", "399.00", "1"}, dt.Rows(0).ItemArray.Take(6).Select(Function(w) w.ToString))
        ' TraNag's change logs -1 as its operator and its key 2 as rowID.
        Assert.Equal({"TraNag", "trn_numer", "-1", "FS-2/2026", "FS-7/2026", "2"}, dt.Rows(1).ItemArray.Take(6).Select(Function(w) w.ToString))
        Assert.InRange(CDate(dt.Rows(0)(6)), Now.AddMinutes(-1), Now.AddMinutes(1))

        f.Form_Status.Button_Zamknij.PerformClick()
        Assert.False(f.Form_Status.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub Przeglad_zmian_tabeli_kolumny_dat_i_filtru()
        Dim f As Form1 = Uruchom()
        ' Three TwrKarty changes are dated today or forty days back; operators 2 and 3 come out
        ' below as two people's names.
        Zmiana("TwrKarty", "twr_cena", 0, 2, "349.00", "399.00")
        Zmiana("TwrKarty", "twr_nazwa", 0, 3, "Krzesło biurowe", "Krzesło obrotowe")
        Zmiana("TwrKarty", "twr_cena", -40, 1, "300.00", "349.00")
        Zmiana("TraNag", "trn_numer", 0, -1, "FS-2/2026", "FS-7/2026")
        Dim zapisy As DataGridView = f.DGV_Zapisy
        Dim od As DateTimePicker = Kontrolka(f, "DateTimePicker_Od")
        Dim do_ As DateTimePicker = Kontrolka(f, "DateTimePicker_Do")
        Dim szukaj As TextBox = Kontrolka(f, "TextBox_Szukaj3")

        ' Cała tabela: the month up to today, with the column and the operator's name.
        Kliknij(f.DGV_Tabele, Wiersz(f.DGV_Tabele, "TwrKarty"), 1)
        ' The forty-day-old change falls outside that month, so the names come from the two
        ' changes of today.
        Assert.True(zapisy.Columns("JK_OPT_Trigger_Wartosci_Kolumna").Visible)
        Assert.Equal({"Anna Nowak", "Jan Kowalski"}, Wartosci(zapisy, "DGV_Zapisy_Operator").OrderBy(Function(t) t))
        Assert.Contains("twr_nazwa", Wartosci(zapisy, "JK_OPT_Trigger_Wartosci_Kolumna"))

        ' Wybrana kolumna
        Kontrolka(f, "RadioButton1").Checked = True
        Kliknij(f.DGV_Kolumny, Wiersz(f.DGV_Kolumny, "twr_nazwa"), 1)
        ' With RadioButton1 a click on a column limits the list to that column and hides the
        ' column field, leaving the one twr_nazwa change.
        Assert.False(zapisy.Columns("JK_OPT_Trigger_Wartosci_Kolumna").Visible)
        Assert.Equal({"Krzesło obrotowe"}, Wartosci(zapisy, "DGV_Zapisy_Wnew"))
        Kontrolka(f, "RadioButton2").Checked = True

        ' The dates bound the list, and Do is kept no earlier than Od.
        od.Value = Now.AddDays(-50)
        ' Moving Od fifty days back takes in the forty-day-old change as well: three TwrKarty
        ' rows.
        Assert.Equal(3, zapisy.RowCount)
        ' Od set past Do pulls Do to the same day, and nothing lies in tomorrow.
        od.Value = Now.AddDays(1)
        Assert.Equal(od.Value.Date, do_.Value.Date)
        Assert.Equal(0, zapisy.RowCount)
        do_.Value = Now.AddDays(-3)
        Assert.Equal(od.Value.Date, do_.Value.Date)
        od.Value = Now.AddDays(-50)
        do_.Value = Now

        szukaj.Text = "obrotowe"
        ' The text filter also searches new values: obrotowe matches only the twr_nazwa change,
        ' whose old value is checked.
        f.Button_Filtruj3.PerformClick()
        Assert.Equal({"Krzesło biurowe"}, Wartosci(zapisy, "DGV_Zapisy_Wold"))
        f.Button_FiltrujKasuj3.PerformClick()
        Assert.Equal("", szukaj.Text)
        Assert.Equal(3, zapisy.RowCount)

        Kliknij(f.DGV_Tabele, Wiersz(f.DGV_Tabele, "TraNag"), 1)
        Assert.Equal({"Tabela nie zapisuje operatora!"}, Wartosci(zapisy, "DGV_Zapisy_Operator"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Kopiuj_do_schowka_z_naglowkami()
        Dim f As Form1 = Uruchom()
        Kliknij(f.DGV_Tabele, Wiersz(f.DGV_Tabele, "TwrKarty"), 1)

        ' An empty list empties the clipboard.
        Clipboard.SetText("stare")
        ' With no rows the copy replaces the old clipboard text by an empty one; Odpowiedz with ""
        ' closes the confirmation.
        Assert.Contains("Skopiowano do schowka", Odpowiedz("", Sub() f.Button_kopiuj_do_schowka.PerformClick()))
        Assert.Equal("", Clipboard.GetText)

        Zmiana("TwrKarty", "twr_cena", 0, 2, "349.00", "399.00")
        ' Filtruj3 reads the list again so the new change is in it; the copy holds the header Data
        ' i godzina, operator 2's name and the new value.
        f.Button_Filtruj3.PerformClick()
        Assert.Contains("Skopiowano do schowka", Odpowiedz("", Sub() f.Button_kopiuj_do_schowka.PerformClick()))
        Dim schowek As String = Clipboard.GetText
        Assert.Contains("Data i godzina", schowek)
        Assert.Contains("Jan Kowalski", schowek)
        Assert.Contains("399.00", schowek)
        f.Close()
    End Sub

End Class
