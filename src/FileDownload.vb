''' <summary>
''' One file waiting in Containers.DownloadQueue.
''' </summary>
Public Class FileDownload
End Class
