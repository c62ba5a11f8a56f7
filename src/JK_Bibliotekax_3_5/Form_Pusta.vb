' The empty form that the programs of this library inherit.
Public Class Form_Pusta
    Inherits Form

    ' A plain control that the inheriting form's designer places.
    Protected Friend _Form_Opcje As New Control

    Public Sub New()
        Controls.Add(_Form_Opcje)
    End Sub

End Class
