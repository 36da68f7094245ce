Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' On Windows, DoEvents on a worker thread (AutoReceive handles a unit's call-in on one)
        ''' pumps that thread's own, empty message queue. Under Mono it pumps the windows' X queue
        ''' along with the UI thread, which now and then ends the program: off the UI thread it
        ''' does nothing, as on Windows.
        ''' </summary>
        Public Shadows Sub DoEvents()
            If OpenForms.Count > 0 AndAlso OpenForms(0).InvokeRequired Then Return
            MyBase.DoEvents()
        End Sub

    End Class

End Namespace
