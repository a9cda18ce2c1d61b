<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Pump

    ''' <summary>
    ''' Runs this thread's message loop until Done is true or ten seconds pass.
    ''' </summary>
    Function Until(ByVal Done As Func(Of Boolean)) As Boolean
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Do Until Done()
            If Watch.Elapsed.TotalSeconds > 10 Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' The open form with this title, or Nothing.
    ''' </summary>
    Function OpenForm(ByVal Title As String) As Form
        For Each F As Form In Application.OpenForms
            If F.Text = Title Then Return F
        Next
        Return Nothing
    End Function

End Module
