Namespace My
    Partial Friend Class MyApplication

        ''' <summary>
        ''' Ends the program at once when the main form has closed, as Windows does. Mono would
        ''' abort the schedule worker instead, and its Catch would log an error and show a message.
        ''' </summary>
        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown
            End
        End Sub
    End Class
End Namespace
