''' <summary>
''' A Button with a flat look.
''' </summary>
Public Class MetroButton
    Inherits Button

    Public Sub New()
        Me.FlatStyle = FlatStyle.Flat
    End Sub

End Class
