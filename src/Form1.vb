' Lets the user choose which columns of tables in the CDN schema are audited, records each choice
' in JK_OPT_Trigger_CFG, generates AFTER UPDATE triggers that log old and new values into
' dbo.JK_OPT_Trigger_Wartosci, and browses that log. The constructor opens the connection and
' creates the log table from sql.txt if it is absent. Load then fills the table grid. Selecting a
' table loads its columns, and selecting a column (or only a table, in whole-table mode) loads the
' logged changes. The _load flag is shared by all three loaders and the selection handlers, so
' rebinding one grid does not set off queries for the next. Button_Generuj drops and rebuilds
' every generated trigger from the stored configuration.
Imports JK_Bibliotekax_3_5.Module_JK_Funkcje
Imports JK_Bibliotekax_3_5.JK_Rejestry
Imports JK_Bibliotekax_3_5.Module_JK_Tabele
Imports JK_Bibliotekax_3_5.Module_JK_Licencja
Imports JK_Bibliotekax_3_5.Form_Komunikat_Module
Imports JK_Bibliotekax_3_5.Module_Form_Status
Imports JK_Bibliotekax_3_5

Public Class Form1

    ''' <summary>
    ''' True while a grid is being rebound and during startup. The selection handlers, the
    ''' radio-button handler and Wczytaj_Zapisy all return at once while it is set. It starts True,
    ''' so events raised by the designer code before Load finishes run no queries.
    ''' </summary>
    Dim _load As Boolean = True
    ''' <summary>
    ''' Load enables this window's Button_Zamknij only as its last step, after the first data load
    ''' has finished.
    ''' </summary>
    Public Form_Status As New Form_Status

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Rejestr_Zapisz("Parametry2", JK_Kr(JK_Kr(Now.ToString & 12345, True, ""), True, ""), False)

        _Czy_Wersja_Demo = _Czy_Wersja_Demo

        ' The title shows the assembly version, and " wersja demo" is appended when
        ' _Czy_Wersja_Demo is True.
        Text = "JK_OPT_Trigger [ver." & My.Application.Info.Version.ToString & "]" & IIf(_Czy_Wersja_Demo, "  wersja demo", "")
        Refresh()

        ' The log date range starts one month before today. Setting it here runs
        ' DateTimePicker_Od_ValueChanged, but that returns at once because _load is still True.
        DateTimePicker_Od.Value = Now.AddMonths(-1)

        ' The load passes False, so every CDN base table is listed, narrowed only by
        ' TextBox_Szukaj1. Wczytaj_Tabele then selects the first row, which loads that table's
        ' columns.
        Wczytaj_Tabele(False)

        _load = False

        ' The status window can be closed only after the first load has succeeded.
        Form_Status.Button_Zamknij.Enabled = True

    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Both flags are set before Ustal_Connection runs.
        _Wymus_Pobranie_Licencji = True
        _Sprawdzac_Wersje = True

        Ustal_Connection(Me, True)

        ' Ustal_Connection leaves its outcome in the form's Tag. When that is False the
        ' application ends here, before sprawdz_tabele touches the database.
        If Tag = False Then End

        sprawdz_tabele()

    End Sub

    Private Sub sprawdz_tabele()

        ' sql.txt is read from the application directory. If the file is missing, the constructor
        ' throws, so the form never opens.
        Dim objStreamReader As New System.IO.StreamReader(JK_LastChar(My.Application.Info.DirectoryPath, "\") & "sql.txt")

        Dim sql As String = ""
        sql = objStreamReader.ReadToEnd
        objStreamReader.Close()

        Dim pole As String = ""
        ' The script from sql.txt is wrapped in IF NOT EXISTS, so it runs only when
        ' dbo.JK_OPT_Trigger_Wartosci does not exist yet, and repeating it on every start does
        ' nothing after the first run. The script has to be valid inside one begin/end block, so
        ' it cannot contain GO separators.
        pole = pole + "IF not EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[JK_OPT_Trigger_Wartosci]') AND type in (N'U'))" & vbNewLine
        pole = pole + "begin" & vbNewLine
        pole = pole + sql & vbNewLine
        pole = pole + "end" & vbNewLine

        Tabela_WykonajPolecenie(pole, False, 0)

    End Sub

    ''' <summary>
    ''' Lists the base tables of the CDN schema. Expr1 is a correlated count of JK_OPT_Trigger_CFG
    ''' rows for each table, so it is 0 for a table with no configured column. With z_kontrola True,
    ''' the same count is used as a filter (&gt; 0) and the search text is ignored.
    ''' </summary>
    Private Sub Wczytaj_Tabele(ByVal z_kontrola As Boolean)

        _load = True

        Dim dt As New DataTable

        If z_kontrola = False Then
            ' The search text is trimmed, uppercased and has its quotes doubled before it goes
            ' into LIKE. For example, "o'b" becomes LIKE N'%O''B%'. TABLE_NAME is uppercased too,
            ' so the match ignores case.
            dt = Tabela_Select("TABLE_NAME, " & _
                                " (SELECT     COUNT(JK_OPT_Trigger_CFG_Tabela) AS Expr1 " & _
                                "FROM JK_OPT_Trigger_CFG " & _
                                "WHERE (JK_OPT_Trigger_CFG_Tabela = INFORMATION_SCHEMA.TABLES.TABLE_NAME)) " & _
                                "AS Expr1", _
                                "INFORMATION_SCHEMA.TABLES", "(TABLE_TYPE = 'BASE TABLE') AND (TABLE_SCHEMA = N'CDN') " & _
                                 IIf(TextBox_Szukaj1.Text.Trim = "", "", " and UPPER(TABLE_NAME) like N'%" & (TextBox_Szukaj1.Text.Trim.ToUpper.Replace("'", "''")) & "%'"), "TABLE_NAME", False, 0)
        Else
            dt = Tabela_Select("TABLE_NAME, " & _
                                " (SELECT     COUNT(JK_OPT_Trigger_CFG_Tabela) AS Expr1 " & _
                                "FROM JK_OPT_Trigger_CFG " & _
                                "WHERE (JK_OPT_Trigger_CFG_Tabela = INFORMATION_SCHEMA.TABLES.TABLE_NAME)) " & _
                                "AS Expr1", _
                            "INFORMATION_SCHEMA.TABLES", "(TABLE_TYPE = 'BASE TABLE') AND (TABLE_SCHEMA = N'CDN') and (SELECT     COUNT(JK_OPT_Trigger_CFG_Tabela) AS Expr1 " & _
                                "FROM JK_OPT_Trigger_CFG " & _
                                "WHERE (JK_OPT_Trigger_CFG_Tabela = INFORMATION_SCHEMA.TABLES.TABLE_NAME)) > 0", "TABLE_NAME", False, 0)
        End If


        ' With AutoGenerateColumns off, only the grid's predefined columns are shown. Their
        ' bindings depend on the column names and aliases returned by the query, such as
        ' TABLE_NAME and Expr1.
        DGV_Tabele.AutoGenerateColumns = False
        DGV_Tabele.DataSource = dt

        DGV_Tabele.ClearSelection()

        ' The column and log grids are emptied so they never show data from the previously
        ' selected table.
        DGV_Kolumny.DataSource = Nothing
        DGV_Zapisy.DataSource = Nothing

        _load = False

        ' _load is cleared before the first row is selected, so SelectionChanged does run and
        ' loads that table's columns. In whole-table mode it also loads the log.
        If DGV_Tabele.RowCount > 0 Then
            DGV_Tabele.Rows(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Lists the columns of one CDN table, compared by uppercased name. Expr1 counts the
    ''' configuration rows for each table and column pair. z_kontrola True keeps only the configured
    ''' columns and ignores TextBox_Szukaj2. No row is selected afterwards, so in per-column mode
    ''' the log stays empty until the user picks a column.
    ''' </summary>
    Private Sub Wczytaj_Kolumny(ByVal _Tabela As String, ByVal z_kontrola As Boolean)

        _load = True

        Dim dt As New DataTable
        If z_kontrola = False Then
            dt = Tabela_Select("COLUMN_NAME,TABLE_NAME,(SELECT     COUNT(JK_OPT_Trigger_CFG_Tabela) AS Expr1 " & _
                            "FROM JK_OPT_Trigger_CFG " & _
                            "WHERE (JK_OPT_Trigger_CFG_Tabela = INFORMATION_SCHEMA.COLUMNS.TABLE_NAME) AND  (JK_OPT_Trigger_CFG_Kolumna = INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME)) AS Expr1", _
                            "INFORMATION_SCHEMA.COLUMNS", "(TABLE_SCHEMA = N'CDN') and UPPER(TABLE_NAME) = N'" & _Tabela.ToUpper.Replace("'", "''") & "' " & _
                            IIf(TextBox_Szukaj2.Text.Trim = "", "", " and UPPER(COLUMN_NAME) like N'%" & TextBox_Szukaj2.Text.Trim.ToUpper.Replace("'", "''") & "%'"), "COLUMN_NAME", False, 0)
        Else

            ' The same correlated count as in the select list is repeated in the WHERE clause with
            ' > 0, which keeps only the configured columns.
            dt = Tabela_Select("COLUMN_NAME,TABLE_NAME,(SELECT     COUNT(JK_OPT_Trigger_CFG_Tabela) AS Expr1 " & _
                           "FROM JK_OPT_Trigger_CFG " & _
                           "WHERE (JK_OPT_Trigger_CFG_Tabela = INFORMATION_SCHEMA.COLUMNS.TABLE_NAME) AND  (JK_OPT_Trigger_CFG_Kolumna = INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME)) AS Expr1", _
                           "INFORMATION_SCHEMA.COLUMNS", "(TABLE_SCHEMA = N'CDN') and UPPER(TABLE_NAME) = N'" & _Tabela.ToUpper.Replace("'", "''") & "' and " & _
                           "(SELECT     COUNT(JK_OPT_Trigger_CFG_Tabela) AS Expr1 " & _
                           "FROM JK_OPT_Trigger_CFG " & _
                           "WHERE (JK_OPT_Trigger_CFG_Tabela = INFORMATION_SCHEMA.COLUMNS.TABLE_NAME) AND  (JK_OPT_Trigger_CFG_Kolumna = INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME)) > 0", "COLUMN_NAME", False, 0)
        End If

        DGV_Kolumny.AutoGenerateColumns = False
        DGV_Kolumny.DataSource = dt

        DGV_Kolumny.ClearSelection()

        ' Any log shown for the old column list is cleared, because the column selection it
        ' depended on is gone.
        DGV_Zapisy.DataSource = Nothing

        _load = False

    End Sub

    Private Sub Button_Filtruj1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Filtruj1.Click

        Wczytaj_Tabele(False)

    End Sub

    Private Sub Button_FiltrujKasuj1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FiltrujKasuj1.Click

        TextBox_Szukaj1.Text = ""

        Wczytaj_Tabele(False)

    End Sub

    Private Sub Button_Filtruj2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Filtruj2.Click

        If DGV_Tabele.SelectedRows.Count > 0 Then
            ' The table name is read from the DGV_Tabele_Tabela cell of the selected row, and the
            ' columns are reloaded with the current TextBox_Szukaj2 filter.
            Wczytaj_Kolumny(DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value, False)
        Else
            DGV_Kolumny.DataSource = Nothing
        End If

    End Sub

    Private Sub Button_FiltrujKasuj2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FiltrujKasuj2.Click

        TextBox_Szukaj2.Text = ""

        If DGV_Tabele.SelectedRows.Count > 0 Then
            Wczytaj_Kolumny(DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value, False)
        Else
            DGV_Kolumny.DataSource = Nothing
        End If

    End Sub

    Private Sub CheckedListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Wczytaj_Zapisy()

    End Sub

    ''' <summary>
    ''' Fills the log grid. When RadioButton1 is checked, the log is filtered by both the selected
    ''' table and the selected column. Otherwise it covers every logged column of the selected
    ''' table. Dates are compared as 'yyyy-MM-dd' strings, which sort chronologically, and both ends
    ''' are inclusive. For example, a change at 23:59 on the To day is still shown, because only the
    ''' day part is compared.
    ''' </summary>
    Private Sub Wczytaj_Zapisy()

        If _load Then Exit Sub

        Dim where As String = ""

        ' One search text is matched against the formatted change time, the operator's surname,
        ' and the old and new values. Its quotes are doubled before it goes into the LIKE clauses.
        If TextBox_Szukaj3.Text.Trim <> "" Then
            Dim szukaj As String = TextBox_Szukaj3.Text.Trim.Replace("'", "''")
            ' The date and the operator are searched as the grid shows them.
            where = " and (format(JK_OPT_Trigger_Wartosci_Data, 'yyyy-MM-dd HH:mm:ss') like '%" + szukaj + "%' or "
            ' _Serwer_Konfiguracja is used as the prefix of the CDN.Operatorzy table, so surnames
            ' are read from the location it names.
            where = where + " " & _Serwer_Konfiguracja & ".CDN.Operatorzy.Ope_Nazwisko like '%" + szukaj + "%' or "
            where = where + " JK_OPT_Trigger_Wartosci_Wold like '%" + szukaj + "%' or "
            where = where + " JK_OPT_Trigger_Wartosci_Wnew like '%" + szukaj + "%' ) "
        End If

        Dim sele As String = ""
        Dim join As String = ""

        ' Per-column mode needs both a table row and a column row selected. Whole-table mode needs
        ' only a table row. Anything else empties the grid.
        If (DGV_Tabele.SelectedRows.Count > 0 And DGV_Kolumny.SelectedRows.Count > 0 And RadioButton1.Checked) Or (DGV_Tabele.SelectedRows.Count > 0 And Not RadioButton1.Checked) Then

            Dim dt As New DataTable

            If RadioButton1.Checked Then
                ' In per-column mode every row has the same column, so the column's name is
                ' hidden.
                DGV_Zapisy.Columns("JK_OPT_Trigger_Wartosci_Kolumna").Visible = False

                ' The LEFT OUTER JOIN keeps changes that have no matching operator, and ISNULL
                ' shows a fixed message for them. Triggers on tables without an OpeModID column
                ' store -1 as the operator, which never matches Ope_OpeID, so those rows always
                ' show the message.
                sele = "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_ID, " & _
                        "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Tabela, " & _
                        "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Kolumna, " & _
                        "format(JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Data, 'yyyy-MM-dd HH:mm:ss') AS JK_OPT_Trigger_Wartosci_Data, " & _
                        "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Wold, " & _
                        "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Wnew, " & _
                        "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_rowID, " & _
                "ISNULL(" & _Serwer_Konfiguracja & ".CDN.Operatorzy.Ope_Nazwisko, " & _
                    "N'Tabela nie zapisuje operatora!') AS JK_OPT_Trigger_Wartosci_Operator"

                join = "JK_OPT_Trigger_Wartosci LEFT OUTER JOIN " & _Serwer_Konfiguracja & _
                       ".CDN.Operatorzy ON JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Operator = " & _Serwer_Konfiguracja & _
                       ".CDN.Operatorzy.Ope_OpeID"


                ' The table and column names come straight from the selected grid cells. The extra
                ' search condition from the text box is appended at the end.
                dt = Tabela_Select(sele, join, "JK_OPT_Trigger_Wartosci_Tabela = N'" & DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value & "' and " & _
                               "JK_OPT_Trigger_Wartosci_Kolumna = N'" & DGV_Kolumny.SelectedRows(0).Cells("DGV_Kolumny_Kolumna").Value & "' and " & _
                               "format(JK_OPT_Trigger_Wartosci_Data,'yyyy-MM-dd') >= '" & Format(DateTimePicker_Od.Value, "yyyy-MM-dd") & "' and " & _
                               "format(JK_OPT_Trigger_Wartosci_Data,'yyyy-MM-dd') <= '" & Format(DateTimePicker_Do.Value, "yyyy-MM-dd") & "' " & where, "", False, 0)
            Else
                ' In whole-table mode the rows can belong to different columns, so the column's
                ' name is shown.
                DGV_Zapisy.Columns("JK_OPT_Trigger_Wartosci_Kolumna").Visible = True

                sele = "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_ID, " & _
                       "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Tabela, " & _
                       "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Kolumna, " & _
                       "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Kolumna AS Expr1, " & _
                       "format(JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Data, 'yyyy-MM-dd HH:mm:ss') AS JK_OPT_Trigger_Wartosci_Data, " & _
                       "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Wold, " & _
                       "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Wnew, " & _
                       "JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_rowID, " & _
                       "ISNULL(" & _Serwer_Konfiguracja & ".CDN.Operatorzy.Ope_Nazwisko, " & _
                           "N'Tabela nie zapisuje operatora!') AS JK_OPT_Trigger_Wartosci_Operator"

                join = "JK_OPT_Trigger_Wartosci LEFT OUTER JOIN " & _Serwer_Konfiguracja & _
                       ".CDN.Operatorzy ON JK_OPT_Trigger_Wartosci.JK_OPT_Trigger_Wartosci_Operator = " & _Serwer_Konfiguracja & _
                       ".CDN.Operatorzy.Ope_OpeID"


                dt = Tabela_Select(sele, join, "JK_OPT_Trigger_Wartosci_Tabela = N'" & DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value & "' and " & _
                                                         "format(JK_OPT_Trigger_Wartosci_Data,'yyyy-MM-dd') >= '" & Format(DateTimePicker_Od.Value, "yyyy-MM-dd") & "' and " & _
                                                         "format(JK_OPT_Trigger_Wartosci_Data,'yyyy-MM-dd') <= '" & Format(DateTimePicker_Do.Value, "yyyy-MM-dd") & "' " & where, "", False, 0)

            End If

            ' As with the other grids, only the predefined columns are shown. The query aliases,
            ' such as JK_OPT_Trigger_Wartosci_Data and JK_OPT_Trigger_Wartosci_Operator, have to
            ' match them.
            DGV_Zapisy.AutoGenerateColumns = False
            DGV_Zapisy.DataSource = dt
        Else
            DGV_Zapisy.DataSource = Nothing
        End If

    End Sub

    Private Sub Button_Filtruj3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Filtruj3.Click

        Wczytaj_Zapisy()

    End Sub

    Private Sub Button_FiltrujKasuj3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FiltrujKasuj3.Click

        TextBox_Szukaj3.Text = ""

        Wczytaj_Zapisy()

    End Sub

    Private Sub DateTimePicker_Od_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker_Od.ValueChanged

        ' Keeps To no earlier than From. Moving To here also raises
        ' DateTimePicker_Do_ValueChanged, so the log can be loaded twice for one change.
        If DateTimePicker_Do.Value < DateTimePicker_Od.Value Then DateTimePicker_Do.Value = DateTimePicker_Od.Value

        Wczytaj_Zapisy()

    End Sub

    Private Sub DateTimePicker_Do_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker_Do.ValueChanged

        ' When To is pulled up to From, this handler runs again. Its check then passes, so there
        ' is no further recursion.
        If DateTimePicker_Do.Value < DateTimePicker_Od.Value Then DateTimePicker_Do.Value = DateTimePicker_Od.Value

        Wczytaj_Zapisy()

    End Sub

    ''' <summary>
    ''' A click in the first column of a table row toggles its control mark. Marking it only sets
    ''' the cell to 1 and writes nothing, because configuration rows are created only when a column
    ''' is checked. Unmarking a table with configured columns deletes all its rows after
    ''' confirmation and reloads its columns. The table name is taken from the selected row, not
    ''' from e.RowIndex, so the click must already have selected that row.
    ''' </summary>
    Private Sub DGV_Tabele_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Tabele.CellClick

        If e.RowIndex > -1 And e.ColumnIndex = 0 Then
            If DGV_Tabele.Rows(e.RowIndex).Cells(0).Value = 0 Then
                DGV_Tabele.Rows(e.RowIndex).Cells(0).Value = 1

            Else
                Dim dt0 As DataTable = Tabela_Select("count(JK_OPT_Trigger_CFG_ID)", "JK_OPT_Trigger_CFG", "(JK_OPT_Trigger_CFG_Tabela = N'" & DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value & "')", "", False, 0)

                ' The count decides whether confirmation is needed. Only an OK result from the
                ' dialog deletes the table's configuration and clears the mark.
                If dt0.Rows(0)(0) > 0 Then
                    If JK_Komunikat(0, 1, "", "||Tabela ma ustawione kolumny do kontroli!||Czy wyłączyć tą tabele i skasować jej kontrolę ?", "Tak", 5, "Nie", 5, False) = DialogResult.OK Then

                        Tabela_WykonajPolecenie("delete from JK_OPT_Trigger_CFG where (JK_OPT_Trigger_CFG_Tabela = N'" & DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value & "')", False, 0)

                        DGV_Tabele.Rows(e.RowIndex).Cells(0).Value = 0

                        Wczytaj_Kolumny(DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value, False)
                    End If
                Else
                    ' With no configuration rows, the delete removes nothing and the mark is
                    ' cleared without asking.
                    Tabela_WykonajPolecenie("delete from JK_OPT_Trigger_CFG where (JK_OPT_Trigger_CFG_Tabela = N'" & DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value & "')", False, 0)

                    DGV_Tabele.Rows(e.RowIndex).Cells(0).Value = 0

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The column list follows the selected table. In per-column mode the log waits for a column to
    ''' be chosen, so Wczytaj_Zapisy is called only in whole-table mode.
    ''' </summary>
    Private Sub DGV_Tabele_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_Tabele.SelectionChanged

        If _load Then Exit Sub

        If DGV_Tabele.SelectedRows.Count > 0 Then

            Wczytaj_Kolumny(DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value, False)

            If Not RadioButton1.Checked Then Wczytaj_Zapisy()
        Else
            DGV_Kolumny.DataSource = Nothing
            DGV_Zapisy.DataSource = Nothing
        End If

    End Sub

    ''' <summary>
    ''' A click in the first column of a column row turns control on or off for that column. A cell
    ''' value other than 1 inserts one configuration row for the table and column. Otherwise the
    ''' stored rows are counted, and if any exist the user confirms before they are deleted. As with
    ''' the table grid, the names come from the selected rows.
    ''' </summary>
    Private Sub DGV_Kolumny_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Kolumny.CellClick

        If e.RowIndex > -1 And e.ColumnIndex = 0 Then
            If DGV_Kolumny.Rows(e.RowIndex).Cells(0).Value <> 1 Then

                Tabela_Insert("JK_OPT_Trigger_CFG", "JK_OPT_Trigger_CFG_Tabela, " & _
                                              "JK_OPT_Trigger_CFG_Kolumna", "N'" & DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value & "', " & _
                                              "N'" & DGV_Kolumny.SelectedRows(0).Cells("DGV_Kolumny_Kolumna").Value & "'", "JK_OPT_Trigger_CFG_ID", "JK_OPT_Trigger_CFG_ID", False, 0)

                DGV_Kolumny.Rows(e.RowIndex).Cells(0).Value = 1

                ' The parent table row is also marked, so the table grid shows it as controlled
                ' without a reload.
                DGV_Tabele.Rows(DGV_Tabele.SelectedRows(0).Index).Cells(0).Value = 1

            Else
                Dim dt0 As DataTable = Tabela_Select("count(JK_OPT_Trigger_CFG_ID)", "JK_OPT_Trigger_CFG", "(JK_OPT_Trigger_CFG_Tabela = N'" & DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value & "') and (JK_OPT_Trigger_CFG_Kolumna = N'" & DGV_Kolumny.SelectedRows(0).Cells("DGV_Kolumny_Kolumna").Value & "')", "", False, 0)

                If dt0.Rows(0)(0) > 0 Then
                    If JK_Komunikat(0, 1, "", "||Kolumna jest ustawiona do kontroli!||Czy wyłączyć tą kolumnę i skasować jej kontrolę ?", "Tak", 5, "Nie", 5, False) = DialogResult.OK Then

                        Tabela_WykonajPolecenie("delete from JK_OPT_Trigger_CFG where (JK_OPT_Trigger_CFG_Tabela = N'" & DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value & "') and (JK_OPT_Trigger_CFG_Kolumna = N'" & DGV_Kolumny.SelectedRows(0).Cells("DGV_Kolumny_Kolumna").Value & "')", False, 0)

                        DGV_Kolumny.Rows(e.RowIndex).Cells(0).Value = 0
                    End If

                Else
                    ' With no stored row, the delete does nothing and only the mark in the grid is
                    ' cleared.
                    Tabela_WykonajPolecenie("delete from JK_OPT_Trigger_CFG where (JK_OPT_Trigger_CFG_Tabela = N'" & DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value & "') and (JK_OPT_Trigger_CFG_Kolumna = N'" & DGV_Kolumny.SelectedRows(0).Cells("DGV_Kolumny_Kolumna").Value & "')", False, 0)

                    DGV_Kolumny.Rows(e.RowIndex).Cells(0).Value = 0
                End If
            End If
        End If

    End Sub

    Private Sub DGV_Kolumny_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_Kolumny.SelectionChanged

        If _load Then Exit Sub

        If DGV_Kolumny.SelectedRows.Count > 0 Then
            Wczytaj_Zapisy()
        Else
            DGV_Zapisy.DataSource = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Only RadioButton1's event is handled. Switching between the two radio buttons always changes
    ''' RadioButton1, so this one handler reloads the log in either direction.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        If _load Then Exit Sub

        Wczytaj_Zapisy()

    End Sub

    ''' <summary>
    ''' Rebuilds every trigger from the current configuration. First every trigger named
    ''' JK_Trigger_% is dropped from the CDN schema. Then one AFTER UPDATE trigger is created for
    ''' each configured table. Tables that are no longer configured therefore lose their trigger,
    ''' and column changes take effect only after this runs.
    ''' </summary>
    Private Sub Button_Generuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Generuj.Click

        dodajopis("Kasowanie poprzednich kontroli...")

        ' Joining sys.syscomments keeps only triggers that have stored text. The names are then
        ' used to build DROP TRIGGER CDN.<name>.
        Dim dt0 As DataTable = Tabela_Select("o.name", "sys.objects AS o INNER JOIN " & _
                                             "sys.syscomments AS c ON o.object_id = c.id", "(o.type = 'TR') AND (o.name LIKE 'JK_Trigger_%')", "", False, 0)

        For Each r As DataRow In dt0.Rows
            dodajopis("     kasowanie kontroli: " & r("name").ToString.Replace("JK_Trigger_", ""))
            Tabela_WykonajPolecenie(" DROP TRIGGER CDN." & r("name") & ";" & vbNewLine, False, 0)
        Next

        dodajopis("Koniec kasowania poprzednich kontroli.")

        dodajopis("Dodawanie obecnych kontroli...")

        ' GROUP BY is passed inside the condition string, so each configured table is returned
        ' once.
        Dim dtT As DataTable = Tabela_Select("JK_OPT_Trigger_CFG_Tabela", "JK_OPT_Trigger_CFG", "1=1 GROUP BY JK_OPT_Trigger_CFG_Tabela", "JK_OPT_Trigger_CFG_Tabela", False, 0)

        ' _kol counts columns across all tables and is used for the demo limit. kol counts columns
        ' within one table and decides whether that table's script is run.
        Dim _kol As Integer = 0

        For Each rt As DataRow In dtT.Rows
            dodajopis("     tabela: " & rt("JK_OPT_Trigger_CFG_Tabela"))

            Dim dtK As DataTable = Tabela_Select("JK_OPT_Trigger_CFG_Kolumna", "JK_OPT_Trigger_CFG", "JK_OPT_Trigger_CFG_Tabela = N'" & rt("JK_OPT_Trigger_CFG_Tabela") & "'", "JK_OPT_Trigger_CFG_Kolumna", False, 0)

            ' A table without a primary key gets no trigger, because dt_id.Rows(0) is read below.
            ' top(1) takes one key column even when the key has several.
            Dim dt_id As DataTable = Tabela_Select("top(1) ccu.COLUMN_NAME", "INFORMATION_SCHEMA.TABLE_CONSTRAINTS AS tc INNER JOIN " & _
                                             "INFORMATION_SCHEMA.CONSTRAINT_COLUMN_USAGE AS ccu ON " & _
                                             "tc.CONSTRAINT_NAME = ccu.CONSTRAINT_NAME", "(tc.CONSTRAINT_TYPE = 'Primary Key') AND (tc.TABLE_NAME = N'" & rt("JK_OPT_Trigger_CFG_Tabela") & "')", "", False, 0)

            If dt_id.Rows.Count = 0 Then
                dodajopis("#CTabela nie ma klucza głównego, kontrola pominięta!")
                Continue For
            End If

            ' Only the presence of a column ending in OpeModID is checked here.
            Dim dt_ope As DataTable = Tabela_Select("COLUMN_NAME", "INFORMATION_SCHEMA.COLUMNS", "(TABLE_NAME = N'" & rt("JK_OPT_Trigger_CFG_Tabela") & "') AND (COLUMN_NAME LIKE N'%OpeModID')", "", False, 0)

            Dim ope_id As String = "-1"

            ' The operator column name is built from the first three characters of the key column
            ' name. For example, a key named TrN_TrNID gives TrN_OpeModID, which the trigger reads
            ' from the inserted rows. Without such a column the literal -1 is stored.
            If dt_ope.Rows.Count > 0 Then ope_id = Mid(dt_id.Rows(0)(0), 1, 3) & "_OpeModID"

            Dim kol As Integer = 0

            Dim kom_2 As String = ""

            ' WITH ENCRYPTION hides the trigger text in the database. AFTER UPDATE means inserted
            ' and deleted rows are never logged.
            kom_2 = kom_2 & "CREATE TRIGGER [CDN].[JK_Trigger_" & rt("JK_OPT_Trigger_CFG_Tabela") & "] ON [CDN].[" & rt("JK_OPT_Trigger_CFG_Tabela") & "] WITH ENCRYPTION AFTER UPDATE" & vbNewLine
            kom_2 = kom_2 + "AS" & vbNewLine
            kom_2 = kom_2 + "SET NOCOUNT ON" & vbNewLine
            kom_2 = kom_2 + "SET ARITHABORT ON" & vbNewLine
            ' The trigger body runs only while today, in ISO format, is no later than the limit.
            ' Style 126 cut to 10 characters gives yyyy-mm-dd strings, which compare by date. In
            ' DEMO the limit is 14 days after dbo.JK_OPT_Trigger_CFG was created. Otherwise it is
            ' _Licencja_Data, which has to be in that same form.
            kom_2 = kom_2 & "if (CONVERT(nvarchar(10), GETDATE(), 126)) <= " & IIf(_Licencja_Data = "DEMO", "(CONVERT(nvarchar(10), (SELECT DATEADD(DAY,14, create_date)  FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[JK_OPT_Trigger_CFG]') AND type in (N'U') ), 126) ", "'" & _Licencja_Data.Trim & "'") & ")" & vbNewLine
            kom_2 = kom_2 + "begin" & vbNewLine & vbNewLine

            For Each rk As DataRow In dtK.Rows
                _kol = _kol + 1
                ' In demo mode the third column overall stops the loop. _Czy_Wersja_Demo is then
                ' refreshed from JK_Czy_Demo. The current table still gets a trigger for any
                ' columns added before the limit was reached.
                If _Czy_Wersja_Demo And _kol > 2 Then
                    dodajopis("#CWersja DEMO pozwala na ustalenie kontroli tylko dla 2 kolumn!")
                    _Czy_Wersja_Demo = JK_Czy_Demo()
                    Exit For
                End If

                kol = kol + 1
                dodajopis("          kolumna: " & rk("JK_OPT_Trigger_CFG_Kolumna"))
                ' UPDATE(column) is true whenever the column appears in the SET list. A log row is
                ' therefore written even when the value did not change.
                kom_2 = kom_2 & "If (Update (" & rk("JK_OPT_Trigger_CFG_Kolumna") & "))" & vbNewLine
                kom_2 = kom_2 + "Insert into dbo.JK_OPT_Trigger_Wartosci (JK_OPT_Trigger_Wartosci_Tabela, JK_OPT_Trigger_Wartosci_Kolumna, JK_OPT_Trigger_Wartosci_Data,  JK_OPT_Trigger_Wartosci_Operator, JK_OPT_Trigger_Wartosci_Wold, JK_OPT_Trigger_Wartosci_Wnew, JK_OPT_Trigger_Wartosci_rowID)" + vbNewLine
                ' One log row is written for each updated row. The old value is looked up in
                ' deleted by the primary key, the new value comes from inserted, and the key value
                ' is stored as rowID. A multi-row UPDATE therefore logs each row separately.
                kom_2 = kom_2 & "select '" & rt("JK_OPT_Trigger_CFG_Tabela") & "','" & rk("JK_OPT_Trigger_CFG_Kolumna") & "',GETDATE(), " & ope_id & " , (SELECT del." & rk("JK_OPT_Trigger_CFG_Kolumna") & " FROM deleted as del where del." & dt_id.Rows(0)(0) & " = ins." & dt_id.Rows(0)(0) & ") ,  ins." & rk("JK_OPT_Trigger_CFG_Kolumna") & "," & dt_id.Rows(0)(0) & "    from inserted as ins" & vbNewLine & vbNewLine
            Next

            kom_2 = kom_2 + "end" & vbNewLine
            kom_2 = kom_2 + "SET NOCOUNT OFF" & vbNewLine

            ' A table whose loop ended before any column was added gets no trigger, because its
            ' script would have an empty body.
            If kol > 0 Then Tabela_WykonajPolecenie(kom_2, False, 0)

            ' When the demo limit has been reached, no further tables are processed.
            If _Czy_Wersja_Demo And _kol > 2 Then Exit For

        Next

        dodajopis("Koniec dodawania obecnych kontroli.")

    End Sub

    ''' <summary>
    ''' Passes the text to the status window unchanged, including the "#C" prefix that some messages
    ''' carry.
    ''' </summary>
    Sub dodajopis(ByVal opis As String)
        Form_Status_Dodaj_Opis(opis)
    End Sub

    Private Sub DGV_Tabele_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Tabele.CellContentClick

    End Sub

    ''' <summary>
    ''' The search box is cleared because the configured-only listing ignores it anyway.
    ''' </summary>
    Private Sub Button_tabele_z_kontrola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_tabele_z_kontrola.Click

        TextBox_Szukaj1.Text = ""

        Wczytaj_Tabele(True)

    End Sub

    Private Sub Button_kolumy_z_kontrola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_kolumy_z_kontrola.Click

        If DGV_Tabele.SelectedRows.Count > 0 Then
            Wczytaj_Kolumny(DGV_Tabele.SelectedRows(0).Cells("DGV_Tabele_Tabela").Value, True)
        Else
            DGV_Kolumny.DataSource = Nothing
        End If

    End Sub

    Private Sub Button_kopiuj_do_schowka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_kopiuj_do_schowka.Click

        ' MultiSelect is enabled only for the copy, so SelectAll can take every row. The header
        ' text is included so the paste has column titles. Both the setting and the selection are
        ' restored afterwards.
        DGV_Zapisy.MultiSelect = True
        DGV_Zapisy.SelectAll()
        DGV_Zapisy.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        ' An empty grid has no content to copy, and then the clipboard is emptied.
        Dim zawartosc As DataObject = Me.DGV_Zapisy.GetClipboardContent()
        If zawartosc Is Nothing Then Clipboard.Clear() Else Clipboard.SetDataObject(zawartosc)
        DGV_Zapisy.MultiSelect = False
        DGV_Zapisy.ClearSelection()

        ' The confirmation is shown even when the grid was empty and the clipboard was cleared.
        JK_Komunikat(1, 1, "", "|Skopiowano do schowka zawartość tabeli.||Wklej ze schowka (Ctrl + V) zawartość na przykład do Excela.", "", 0, "", 5, True)

    End Sub

End Class
