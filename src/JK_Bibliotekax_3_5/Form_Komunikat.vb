' A modal message with up to two buttons.
Public Class Form_Komunikat
    Inherits Form

    Public PictureBox_Ikona As New PictureBox
    Public Label_Tresc As New Label
    Public Button_1 As New Button
    Public Button_2 As New Button
    Private przyciski As New FlowLayoutPanel

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MinimizeBox = False
        MaximizeBox = False
        ShowInTaskbar = False

        PictureBox_Ikona.Location = New Point(12, 12)
        PictureBox_Ikona.Size = New Size(32, 32)
        Label_Tresc.Location = New Point(56, 12)
        Label_Tresc.AutoSize = True
        Label_Tresc.MaximumSize = New Size(420, 0)

        przyciski.Dock = DockStyle.Bottom
        przyciski.AutoSize = True
        przyciski.FlowDirection = FlowDirection.RightToLeft
        Button_1.DialogResult = DialogResult.OK
        Button_2.DialogResult = DialogResult.Cancel
        przyciski.Controls.Add(Button_2)
        przyciski.Controls.Add(Button_1)

        Controls.Add(PictureBox_Ikona)
        Controls.Add(Label_Tresc)
        Controls.Add(przyciski)
    End Sub

    ' The window holds the whole message and, docked below it, the buttons that are shown.
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ClientSize = New Size(Math.Max(Label_Tresc.Right, przyciski.PreferredSize.Width) + 12, Math.Max(Label_Tresc.Bottom, PictureBox_Ikona.Bottom) + 12 + przyciski.PreferredSize.Height)
        MyBase.OnLoad(e)
    End Sub

End Class

Public Module Form_Komunikat_Module

    ' Shows a modal message and returns the result of the button clicked: DialogResult.OK for the
    ' first button, DialogResult.Cancel for the second or for the window's close box.
    ' _Ikona: 0 a question, 1 information. _Przycisk_Domyslny: the button (1 or 2) that Enter clicks.
    ' _Tresc: the message, where "|" starts a new line. A button whose text is empty is not shown,
    ' and _Margines is the space around it. _Zamykanie shows the close box and lets a click on the message close it.
    Public Function JK_Komunikat(ByVal _Ikona As Integer, ByVal _Przycisk_Domyslny As Integer, ByVal _Tytul As String, ByVal _Tresc As String, _
                                 ByVal _Przycisk1 As String, ByVal _Przycisk1_Margines As Integer, _
                                 ByVal _Przycisk2 As String, ByVal _Przycisk2_Margines As Integer, ByVal _Zamykanie As Boolean) As DialogResult

        Using okno As New Form_Komunikat
            okno.Text = IIf(_Tytul = "", Application.ProductName, _Tytul)
            okno.PictureBox_Ikona.Image = IIf(_Ikona = 0, SystemIcons.Question, SystemIcons.Information).ToBitmap
            okno.Label_Tresc.Text = _Tresc.Replace("|", vbNewLine)

            okno.Button_1.Text = _Przycisk1
            okno.Button_1.Visible = _Przycisk1 <> ""
            okno.Button_1.Margin = New Padding(_Przycisk1_Margines)
            okno.Button_2.Text = _Przycisk2
            okno.Button_2.Visible = _Przycisk2 <> ""
            okno.Button_2.Margin = New Padding(_Przycisk2_Margines)
            okno.AcceptButton = IIf(_Przycisk_Domyslny = 2, okno.Button_2, okno.Button_1)
            okno.ActiveControl = okno.AcceptButton

            ' Without a window manager there is no close box, so a click on the message closes it too.
            okno.ControlBox = _Zamykanie
            If _Zamykanie Then AddHandler okno.Label_Tresc.Click, Sub() okno.Close()

            Return okno.ShowDialog
        End Using

    End Function

End Module
