''' <summary>
''' The user's settings, saved by frmSettings as settings.xml beside the executable.
''' </summary>
Public Class Settings

    Public Property Output_Path As String

End Class
