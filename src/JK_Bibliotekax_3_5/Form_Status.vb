' The status window: a list of progress lines and a button that hides it.
Public Class Form_Status
    Inherits Form

    Public RichTextBox_Opis As New RichTextBox
    Public WithEvents Button_Zamknij As New Button

    Public Sub New()
        Text = "Status"
        Size = New Size(500, 400)
        ControlBox = False
        StartPosition = FormStartPosition.CenterScreen

        RichTextBox_Opis.Dock = DockStyle.Fill
        RichTextBox_Opis.ReadOnly = True
        Button_Zamknij.Text = "Zamknij"
        Button_Zamknij.Dock = DockStyle.Bottom
        ' The program enables the button when it may be closed.
        Button_Zamknij.Enabled = False

        Controls.Add(RichTextBox_Opis)
        Controls.Add(Button_Zamknij)

        ' The status window created last is the one that Form_Status_Dodaj_Opis writes to.
        _Form_Status = Me
    End Sub

    Private Sub Button_Zamknij_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Zamknij.Click
        ' Hidden, not closed, so that it can be shown again.
        Hide()
    End Sub

End Class

Public Module Module_Form_Status

    Friend _Form_Status As Form_Status

    ' Shows the status window and adds the line to it. A line that starts with "#C" is shown in
    ' red, without those two characters.
    Public Sub Form_Status_Dodaj_Opis(ByVal opis As String)
        Dim czerwony As Boolean = opis.StartsWith("#C")

        _Form_Status.Show()
        With _Form_Status.RichTextBox_Opis
            .SelectionStart = .TextLength
            .SelectionColor = IIf(czerwony, Color.Red, .ForeColor)
            .AppendText(IIf(czerwony, opis.Substring(2), opis) & vbNewLine)
            .ScrollToCaret()
        End With
        _Form_Status.Refresh()
    End Sub

End Module
