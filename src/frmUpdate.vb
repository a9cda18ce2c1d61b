' Checks for a newer release without blocking the window. Load starts a low-priority background
' thread that fetches the UpdateUrl app setting and expects a body shaped "version::url". The
' three dot-separated numbers of that version are compared in order with Version. If the remote
' one is newer, the status label and btnYes are set; otherwise, or on any failure, frmMain is
' shown and this form closes. The worker touches the UI only through FormCommand and
' UpdateControl, which marshal onto the UI thread.
Imports System.Threading

Public Class frmUpdate

    Public Property NewVersion As String
    Public Property Url As String

    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Youku Downloader - " + Version
        ' IsBackground keeps this thread from holding the process open once the forms have closed.
        Dim UpdateChecker As Thread = New Thread(AddressOf CheckForUpdate)
        With UpdateChecker
            .IsBackground = True
            .Priority = ThreadPriority.BelowNormal
            .Start()
        End With
        Me.Icon = frmMain.Icon
    End Sub

    Private Sub CheckForUpdate()
        ' The progress value travels as text and is converted by UpdateControl.
        Me.UpdateControl(Me.ProgressBar1, "30")

        Try
            Using Http As New Utility.Http
                With Http
                    .KeepAlive = False
                    .Proxy = Nothing
                    .SendCookies = True
                    .StoreCookies = True
                    .TimeOut = 30000
                    .Referer = "http://update-check.com"
                End With

                Dim Result As Utility.Http.HttpResponse = Http.GetResponse(Utility.Http.Verb.GET, Configuration.ConfigurationManager.AppSettings("UpdateUrl"), Nothing, Nothing)
                ' A non-Nothing Error marks a failed request; the body is not examined in that
                ' case.
                If IsNothing(Result.Error) = False Then
                    MessageBox.Show("Unable connect to the update server.", "Update Check Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Call FormCommand(frmMain, "open")
                    Call FormCommand(Me, "close")
                    Exit Sub
                End If
                If Not Result.Html.Contains("::") Then
                    MessageBox.Show("Unable to check for a valid update.", "Update Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Call FormCommand(frmMain, "open")
                    Call FormCommand(Me, "close")
                    Exit Sub
                End If

                ' A version with fewer than three parts, or a part that is not numeric, throws
                ' here and ends in the Catch below as "Update Not Found".
                Dim Version1 As Integer = Split(Version, ".")(0)
                Dim Version2 As Integer = Split(Version, ".")(1)
                Dim Version3 As Integer = Split(Version, ".")(2)
                ' This local hides the NewVersion property, so only Url is stored on the form.
                Dim NewVersion As String = Split(Result.Html, "::")(0)
                Dim NewVersion1 As Integer = Split(NewVersion, ".")(0)
                Dim NewVersion2 As Integer = Split(NewVersion, ".")(1)
                Dim NewVersion3 As Integer = Split(NewVersion, ".")(2)

                ' Url is the text after the first "::"; any later "::" segments are ignored.
                Me.Url = Split(Result.Html, "::")(1)

                ' The comparison is numeric, part by part. With Version 1.2.0, a remote 1.10.0
                ' counts as newer because 10 > 2, while 1.1.9 does not, since the minor part 1 < 2
                ' and later parts only count when the earlier ones are equal.
                If (NewVersion1 > Version1) Or _
                   (NewVersion1 = Version1 And NewVersion2 > Version2) Or _
                   (NewVersion1 = Version1 And NewVersion2 = Version2 And NewVersion3 > Version3) Then

                    Call Beep()
                    Call Me.UpdateControl(Me.lblStatus, "A new update is now available for Youku Downloader!")
                    Call Me.UpdateControl(Me.btnYes, "true")
                    ' A value of 100 also hides the bar (see UpdateControl).
                    Me.UpdateControl(Me.ProgressBar1, "100")
                Else
                    Call FormCommand(frmMain, "open")
                    Call FormCommand(Me, "close")
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Unable to check for a valid update.", "Update Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call FormCommand(frmMain, "open")
            Call FormCommand(Me, "close")
        End Try
    End Sub

    Private Delegate Sub _FormCommand(ByVal Form As Form, ByVal Command As String)
    ''' <summary>
    ''' Thread safe method of interacting with Forms.
    ''' </summary>
    ''' <param name="Form">The Form you wish to affect.</param>
    ''' <param name="Command">Command to give the form; close or open</param>
    Private Sub FormCommand(ByVal Form As Form, ByVal Command As String)
        ' Tests this form's thread, relying on every form sharing the UI thread. Invoke re-enters
        ' this method there with the same arguments, and the worker waits until it returns.
        If Me.InvokeRequired Then
            Invoke(New _FormCommand(AddressOf FormCommand), Form, Command)
        Else
            ' Matching is exact and case-sensitive; any other command does nothing.
            If Command = "close" Then
                Form.Close()
            ElseIf Command = "open" Then
                Form.Show()
            End If
        End If
    End Sub

    Private Delegate Sub _UpdateControl(ByVal C As Object, ByVal T As String)
    ''' <summary>
    ''' Thread safe method interacting with controls
    ''' </summary>
    ''' <param name="C">The control you want to change.</param>
    ''' <param name="T">The string of text you want to change.</param>
    Private Sub UpdateControl(ByVal C As Object, ByVal T As String)
        If Me.InvokeRequired Then
            Invoke(New _UpdateControl(AddressOf UpdateControl), C, T)
        Else
            ' Text is read according to the control type: Label as text, ProgressBar through CInt
            ' and MetroButton through CBool. Other types are ignored. A bar value outside its
            ' Minimum..Maximum throws.
            If TypeOf C Is Label Then
                Dim LBL As Label = DirectCast(C, Label)
                LBL.Text = T
            ElseIf TypeOf C Is ProgressBar Then
                Dim PRB As ProgressBar = DirectCast(C, ProgressBar)
                PRB.Value = CInt(T)
                If CInt(T) = 100 Then
                    PRB.Visible = False
                End If
            ElseIf TypeOf C Is Youku_Downloader.MetroButton Then
                Dim BTN As Youku_Downloader.MetroButton = DirectCast(C, Youku_Downloader.MetroButton)
                BTN.Enabled = CBool(T)
            End If
        End If
    End Sub
    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        Dim Target As Uri = Nothing
        ' Only an absolute http or https address is opened; anything else is skipped, and the
        ' application exits either way.
        If Uri.TryCreate(Me.Url, UriKind.Absolute, Target) AndAlso _
           (Target.Scheme = Uri.UriSchemeHttp OrElse Target.Scheme = Uri.UriSchemeHttps) Then
            Process.Start(Me.Url)
        End If
        Application.Exit()
    End Sub
End Class
