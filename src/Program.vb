''' <summary>
''' Holds the version string shown on the settings form and compared during update checks.
''' </summary>
Friend Module Program

    Public ReadOnly Version As String = "1.2.0"

End Module
