''' <summary>
''' Drives frmSettings and frmMain through their controls to check that the download path is shown,
''' saved to settings.xml, read back, and refused when empty. xUnit builds a new instance for each
''' test, and both the constructor and Dispose delete settings.xml beside the test executable, so
''' every test starts and ends without the file. Windows that block a click are closed from a
''' WinForms Timer, whose Tick still runs while that click waits.
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    Private ReadOnly SettingsFile As String = IO.Path.Combine(Application.StartupPath, "settings.xml")

    Public Sub New()
        IO.File.Delete(SettingsFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(SettingsFile)
    End Sub

    <Fact>
    Public Sub ShowsPathAndVersion()
        Using Form As New frmSettings With {.Settings = New Settings With {.Output_Path = "/tmp/videos"}}
            Form.Show()
            Assert.Equal("/tmp/videos", Form.txtDownloadPath.Text)
            Assert.Equal(Program.Version, Form.lblVersion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OkaySavesAndMainReadsItBack()
        Dim Form As New frmSettings With {.Settings = New Settings}
        Form.Show()
        Form.txtDownloadPath.Text = "/tmp/videos"
        Form.btnOkay.PerformClick()
        Assert.True(Form.IsDisposed)
        Assert.True(IO.File.Exists(SettingsFile))

        Dim Shown As String = Nothing
        ' Main.Show raises Load, which reads settings.xml. The click then blocks in ShowDialog
        ' until the Tick handler copies the dialog's path into Shown and closes the dialog.
        Using Main As New frmMain, Timer As New Timer With {.Interval = 50}
            AddHandler Timer.Tick,
                Sub()
                    Dim Opened As frmSettings = Application.OpenForms.OfType(Of frmSettings)().FirstOrDefault()
                    If Opened Is Nothing Then Exit Sub
                    Shown = Opened.txtDownloadPath.Text
                    Opened.Close()
                End Sub
            Main.Show()
            Timer.Start()
            Main.btnSettings.PerformClick()
        End Using
        Assert.Equal("/tmp/videos", Shown)
    End Sub

    <Fact>
    Public Sub EmptyPathShowsErrorAndWritesNothing()
        Dim ErrorShown As Boolean = False
        Using Form As New frmSettings With {.Settings = New Settings}, Timer As New Timer With {.Interval = 50}
            AddHandler Timer.Tick,
                Sub()
                    Dim Message As Form = Pump.OpenForm("Error")
                    If Message Is Nothing Then Exit Sub
                    ErrorShown = True
                    Message.Close()
                End Sub
            Form.Show()
            Form.txtDownloadPath.Text = ""
            ' The timer starts before the click because the error window has to be found and
            ' closed while PerformClick is still running.
            Timer.Start()
            Form.btnOkay.PerformClick()
            Assert.True(ErrorShown)
            Assert.False(Form.IsDisposed)
        End Using
        ' This is checked after the form is disposed, so neither the refused Okay nor the closing
        ' wrote the file.
        Assert.False(IO.File.Exists(SettingsFile))
    End Sub

End Class
