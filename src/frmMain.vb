Public Class frmMain

    ''' <summary>
    ''' Read from settings.xml when the form loads, and handed to frmSettings.
    ''' </summary>
    Public Property Settings As Settings

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title
        Call Deserialize()
    End Sub

    Private Sub Deserialize()
        ' The file that frmSettings.Serialize writes. A missing or unreadable file gives new settings.
        Dim SettingsFile As String = String.Format("{0}\{1}", Application.StartupPath, "settings.xml")
        Me.Settings = New Settings
        Try
            Using s = New IO.StreamReader(SettingsFile)
                Dim x As New Xml.Serialization.XmlSerializer(GetType(Settings))
                Me.Settings = DirectCast(x.Deserialize(s), Settings)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Using Dialog As New frmSettings
            Dialog.Settings = Me.Settings
            Dialog.ShowDialog(Me)
        End Using
    End Sub
End Class
