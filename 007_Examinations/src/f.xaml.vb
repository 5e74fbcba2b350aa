''' <summary>
''' The main window that Login opens after a sign-in: one button for each window of the part.
''' </summary>
Partial Public Class f
    ''' <summary>
    ''' Each handler here builds a fresh window and shows it without waiting for it, so every click
    ''' opens another instance and this window stays usable; nothing keeps a reference to the new
    ''' window.
    ''' </summary>
    Private Sub bBatchassociation_Click(sender As Object, e As RoutedEventArgs) Handles bBatchassociation.Click
        ' Call lets the statement begin with New, so Show runs on the new instance without a
        ' variable to hold it.
        Call New Batchassociation().Show()
    End Sub

    Private Sub bConceptCode_Click(sender As Object, e As RoutedEventArgs) Handles bConceptCode.Click
        Call New ConceptCode().Show()
    End Sub

    Private Sub bCopymarkingscheme_Click(sender As Object, e As RoutedEventArgs) Handles bCopymarkingscheme.Click
        Call New Copymarkingscheme().Show()
    End Sub

    ''' <summary>
    ''' The button and the class have different names: bCopyschedule opens CopyScheduleWindow, just
    ''' as bPublish and bSendmail open PublishWindow and SendMailWindow further down.
    ''' </summary>
    Private Sub bCopyschedule_Click(sender As Object, e As RoutedEventArgs) Handles bCopyschedule.Click
        Call New CopyScheduleWindow().Show()
    End Sub

    Private Sub bEditconcept_Click(sender As Object, e As RoutedEventArgs) Handles bEditconcept.Click
        Call New Editconcept().Show()
    End Sub

    Private Sub bEditresponse_Click(sender As Object, e As RoutedEventArgs) Handles bEditresponse.Click
        Call New Editresponse().Show()
    End Sub

    Private Sub bFinalise_Click(sender As Object, e As RoutedEventArgs) Handles bFinalise.Click
        Call New Finalise().Show()
    End Sub

    Private Sub bHelp_Click(sender As Object, e As RoutedEventArgs) Handles bHelp.Click
        Call New Help().Show()
    End Sub

    Private Sub bImageDetails_Click(sender As Object, e As RoutedEventArgs) Handles bImageDetails.Click
        Call New ImageDetails().Show()
    End Sub

    Private Sub bPerformancereport_Click(sender As Object, e As RoutedEventArgs) Handles bPerformancereport.Click
        Call New Performancereport().Show()
    End Sub

    Private Sub bPrintsubjective_Click(sender As Object, e As RoutedEventArgs) Handles bPrintsubjective.Click
        Call New Printsubjective().Show()
    End Sub

    Private Sub bPublish_Click(sender As Object, e As RoutedEventArgs) Handles bPublish.Click
        Call New PublishWindow().Show()
    End Sub

    Private Sub bSendmail_Click(sender As Object, e As RoutedEventArgs) Handles bSendmail.Click
        Call New SendMailWindow().Show()
    End Sub

    Private Sub bEditcorrectanswers_Click(sender As Object, e As RoutedEventArgs) Handles bEditcorrectanswers.Click
        Call New Editcorrectanswers().Show()
    End Sub

    Private Sub bHorizontal_Click(sender As Object, e As RoutedEventArgs) Handles bHorizontal.Click
        Call New Horizontal().Show()
    End Sub

    ''' <summary>
    ''' bMarkingscheme opens the Editmarkingscheme window, not a class named after the button, so
    ''' renaming either one must be matched on this line.
    ''' </summary>
    Private Sub bMarkingscheme_Click(sender As Object, e As RoutedEventArgs) Handles bMarkingscheme.Click
        Call New Editmarkingscheme().Show()
    End Sub
End Class
