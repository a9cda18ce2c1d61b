''' <summary>
''' Holds one module-level list of FileDownload items, created empty and shared program-wide.
''' </summary>
Friend Module Containers

    Public DownloadQueue As List(Of FileDownload) = New List(Of FileDownload)

End Module
