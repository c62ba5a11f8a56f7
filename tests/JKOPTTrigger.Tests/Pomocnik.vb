' Starts Form1 as the program does and reaches its controls as a user does.
Public Module Pomocnik

    ' Form1 created and shown as the program's start does, with no watched columns and no logged changes.
    Public Function Uruchom() As Form1
        Dim f As New Form1
        Tabela_WykonajPolecenie("DELETE FROM JK_OPT_Trigger_CFG; DELETE FROM JK_OPT_Trigger_Wartosci", False, 0)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Function Kontrolka(ByVal f As Form, ByVal nazwa As String) As Object
        Return f.Controls.Find(nazwa, True)(0)
    End Function

    ' The texts of a grid's column, row by row.
    Public Function Wartosci(ByVal dgv As DataGridView, ByVal kolumna As String) As List(Of String)
        Return dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(kolumna).Value)).ToList
    End Function

    Public Function Wiersz(ByVal dgv As DataGridView, ByVal tekst As String) As Integer
        Return dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value = tekst).Index
    End Function

    ' Clicks a cell as a user does: the row becomes selected, then the grid raises CellClick.
    Public Sub Kliknij(ByVal dgv As DataGridView, ByVal wiersz As Integer, ByVal kolumna As Integer)
        dgv.CurrentCell = dgv.Rows(wiersz).Cells(kolumna)
        dgv.Rows(wiersz).Selected = True
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, New Object() {New DataGridViewCellEventArgs(kolumna, wiersz)})
        Application.DoEvents()
    End Sub

    ' Runs the action and hands the JK_Komunikat that it shows to obsluga, which closes it.
    Public Sub Przy_Komunikacie(ByVal akcja As Action, ByVal obsluga As Action(Of Form_Komunikat))
        Dim zegar As New Timer With {.Interval = 50}
        AddHandler zegar.Tick, Sub()
                                   Dim okno As Form_Komunikat = Application.OpenForms.OfType(Of Form_Komunikat).FirstOrDefault(Function(o) o.Visible)
                                   If okno Is Nothing Then Exit Sub
                                   zegar.Stop()
                                   obsluga(okno)
                               End Sub
        zegar.Start()
        akcja()
        zegar.Dispose()
    End Sub

    ' Runs the action and answers the JK_Komunikat that it shows by clicking the button with the
    ' text given, or by closing the window where it is "". Returns the message shown.
    Public Function Odpowiedz(ByVal przycisk As String, ByVal akcja As Action) As String
        Dim tresc As String = Nothing
        Przy_Komunikacie(akcja, Sub(okno)
                                    tresc = okno.Label_Tresc.Text
                                    If przycisk = "" Then okno.Close() Else If okno.Button_1.Text = przycisk Then okno.Button_1.PerformClick() Else okno.Button_2.PerformClick()
                                End Sub)
        Return tresc
    End Function

    Public Function Liczba(ByVal z As String, ByVal warunek As String) As Integer
        Return Tabela_Select("count(*)", z, warunek, "", False, 0).Rows(0)(0)
    End Function

    Public Sub Obserwuj(ByVal tabela As String, ByVal kolumna As String)
        Tabela_Insert("JK_OPT_Trigger_CFG", "JK_OPT_Trigger_CFG_Tabela, JK_OPT_Trigger_CFG_Kolumna", "N'" & tabela & "', N'" & kolumna & "'", "JK_OPT_Trigger_CFG_ID", "JK_OPT_Trigger_CFG_ID", False, 0)
    End Sub

    ' A logged change, days from today, written as the trigger writes it.
    Public Sub Zmiana(ByVal tabela As String, ByVal kolumna As String, ByVal dni As Integer, ByVal ope As Integer, ByVal wold As String, ByVal wnew As String)
        Tabela_WykonajPolecenie("INSERT INTO dbo.JK_OPT_Trigger_Wartosci (JK_OPT_Trigger_Wartosci_Tabela, JK_OPT_Trigger_Wartosci_Kolumna, JK_OPT_Trigger_Wartosci_Data, JK_OPT_Trigger_Wartosci_Operator, JK_OPT_Trigger_Wartosci_Wold, JK_OPT_Trigger_Wartosci_Wnew, JK_OPT_Trigger_Wartosci_rowID) " &
                                "SELECT N'" & tabela & "', N'" & kolumna & "', DATEADD(DAY, " & dni & ", GETDATE()), " & ope & ", N'" & wold & "', N'" & wnew & "', 1", False, 0)
    End Sub

End Module
