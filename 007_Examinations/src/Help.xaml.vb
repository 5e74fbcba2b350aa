' Opens examinations.pdf from the application's startup folder with its associated program when
' the help window loads.
Partial Public Class Help
    Private Sub help1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles help1.Loaded
        System.Diagnostics.Process.Start(System.Windows.Forms.Application.StartupPath & "\examinations.pdf")
    End Sub
End Class
