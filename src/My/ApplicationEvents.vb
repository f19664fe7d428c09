Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The first argument, "en" or "zh", picks the captions before the main window loads.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count > 0 Then
                GUI = e.CommandLine(0)
            End If
        End Sub
    End Class
End Namespace
