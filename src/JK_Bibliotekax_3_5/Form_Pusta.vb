' The empty form that the programs of this library inherit.
Public Class Form_Pusta
    Inherits Form

    ' A plain control that the inheriting form's designer places.
    Protected Friend _Form_Opcje As New Control

    Public Sub New()
        Controls.Add(_Form_Opcje)
    End Sub

    ' Mono raises a grid's CellClick on mouse down, before it selects the clicked row, where Windows
    ' Forms on .NET selects the row first. The row is selected on CellMouseDown, which Mono raises
    ' before CellClick, so that a CellClick handler finds the clicked row selected on both.
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Dim kontrolki As New Queue(Of Control)({Me})
        Do While kontrolki.Count > 0
            Dim kontrolka As Control = kontrolki.Dequeue
            For Each dziecko As Control In kontrolka.Controls
                kontrolki.Enqueue(dziecko)
            Next
            If TypeOf kontrolka Is DataGridView Then AddHandler CType(kontrolka, DataGridView).CellMouseDown, AddressOf Zaznacz_Wiersz
        Loop
        MyBase.OnLoad(e)
    End Sub

    Private Sub Zaznacz_Wiersz(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        If e.RowIndex > -1 And e.ColumnIndex > -1 Then sender.CurrentCell = sender.Rows(e.RowIndex).Cells(e.ColumnIndex)
    End Sub

End Class
