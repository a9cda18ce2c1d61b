' Edits the output path of a Settings object that the caller assigns before the form is shown; if
' it is Nothing, Load fails on reading Output_Path. On load the text box is filled from Settings.
' OK requires a non-empty path, copies it back, writes the whole object as XML to settings.xml in
' the startup folder, then closes. Browse replaces the text only when a folder is actually chosen.
Imports System.IO
Imports System.Xml.Serialization

Public Class frmSettings

    Public Property Settings As Settings

    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Uses the default instance of frmMain, so no form reference needs to be passed in.
        Me.Icon = frmMain.Icon
        Me.txtDownloadPath.Text = Me.Settings.Output_Path
        Me.lblVersion.Text = Version
    End Sub

    Private Sub Serialize()
        ' StreamWriter on this path replaces any earlier file, so each save writes the complete
        ' Settings object again.
        Dim SettingsFile As String = String.Format("{0}\{1}", Application.StartupPath, "settings.xml")
        ' A write error is shown; OK closes the form either way.
        Try
            Using s = New StreamWriter(SettingsFile)
                Dim x As New XmlSerializer(GetType(Settings))
                x.Serialize(s, Me.Settings)
                x = Nothing
                s.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show("Unable to save the settings.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the chosen folder, or an empty string on cancel, on an empty selection or on any
    ''' exception, so callers only test for empty.
    ''' </summary>
    Private Function GetPath() As String
        Try
            'Get our folder path.
            Using Folder As New FolderBrowserDialog
                With Folder
                    .ShowNewFolderButton = True
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        If Not String.IsNullOrEmpty(.SelectedPath) Then
                            Return .SelectedPath
                        End If
                    End If
                End With
            End Using
        Catch ex As Exception
        End Try
        Return String.Empty
    End Function
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' A cancelled dialog returns an empty string, which leaves the typed path as it is.
        Dim Path As String = Me.GetPath
        If Not String.IsNullOrEmpty(Path) Then Me.txtDownloadPath.Text = Path
    End Sub

    Private Function FindFFmpeg(ByVal Path As String) As Boolean
        Return File.Exists(String.Format("{0}\{1}", Path, "ffmpeg.exe"))
    End Function

    Private Sub btnOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkay.Click
        ' Only an empty box is rejected; text made of spaces passes and is saved as typed.
        If String.IsNullOrEmpty(Me.txtDownloadPath.Text) Then
            MessageBox.Show("Please provide a download path", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Settings.Output_Path = Me.txtDownloadPath.Text

        ' Output_Path is already updated in memory, so the caller's Settings object holds the new
        ' path even when the write fails.
        Call Serialize()
        Me.Close()
    End Sub
End Class
