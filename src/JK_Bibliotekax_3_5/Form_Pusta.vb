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
            Dim siatka As DataGridView = TryCast(kontrolka, DataGridView)
            If siatka IsNot Nothing Then
                AddHandler siatka.CellMouseDown, AddressOf Zaznacz_Wiersz
                AddHandler siatka.CellPainting, AddressOf Rysuj_Zaznaczenie
                For Each kolumna As DataGridViewColumn In siatka.Columns
                    ' Mono's automatic sizing shrinks a check-box column below its box but keeps
                    ' MinimumWidth, here the width that Mono's check-box cell prefers.
                    If TypeOf kolumna Is DataGridViewCheckBoxColumn Then
                        kolumna.MinimumWidth = 21
                        kolumna.Width = Math.Max(kolumna.Width, kolumna.MinimumWidth)
                    End If
                Next
            End If
        Loop
        MyBase.OnLoad(e)
    End Sub

    Private Sub Zaznacz_Wiersz(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        If e.RowIndex > -1 And e.ColumnIndex > -1 Then sender.CurrentCell = sender.Rows(e.RowIndex).Cells(e.ColumnIndex)
    End Sub

    ' Mono's check-box cell draws a tick only for a Boolean or CheckState value, where Windows Forms
    ' on .NET converts a number. A number is drawn here as .NET draws it, ticked where it is not 0,
    ' and the cell keeps its value.
    Private Sub Rysuj_Zaznaczenie(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf sender.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn OrElse Not IsNumeric(e.Value) Then Exit Sub
        e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
        Dim rozmiar As Size = CheckBoxRenderer.GetGlyphSize(e.Graphics, CheckBoxState.UncheckedNormal)
        CheckBoxRenderer.DrawCheckBox(e.Graphics, New Point(e.CellBounds.X + (e.CellBounds.Width - rozmiar.Width) \ 2, e.CellBounds.Y + (e.CellBounds.Height - rozmiar.Height) \ 2), _
                                      IIf(e.Value <> 0, CheckBoxState.CheckedNormal, CheckBoxState.UncheckedNormal))
        e.Handled = True
    End Sub

End Class
