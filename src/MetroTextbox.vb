''' <summary>
''' A TextBox with a flat look.
''' </summary>
Public Class MetroTextbox
    Inherits TextBox

    Public Sub New()
        Me.BorderStyle = BorderStyle.FixedSingle
    End Sub

End Class
