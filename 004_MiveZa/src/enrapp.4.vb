Partial Public Class enrapp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears four panels, records the current screen and sizes Eform1, then embeds a new enrapp
    ''' and a new enrapp1 in the two halves of its split container.
    ''' </summary>
    Friend Sub refreshscreen()
        clearpanel11()
        clearpanel12()
        clearpanel21()
        clearpanel22()

        current_screen = "Approval"

        Dim screens() As Screen
        Dim screenHeight As Integer
        Dim screenWidth As Integer

        With Eform1
            screens = Screen.AllScreens
            screenHeight = screens(0).Bounds.Height
            screenWidth = screens(0).Bounds.Width
            .Panel7.Width = screenWidth
            ' Gives the left pane four fifths of the width; for example, 1366 * 4 / 5 = 1092.8,
            ' which is rounded to 1093.
            .SplitContainer1.SplitterDistance = screenWidth * 4 / 5
        End With

        Dim approvalcrtl As New enrapp()
        ' A form must stop being top-level before it can be added to another control's Controls
        ' collection.
        approvalcrtl.TopLevel = False
        Eform1.SplitContainer1.Panel1.Controls.Add(approvalcrtl)
        approvalcrtl.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        approvalcrtl.Dock = DockStyle.Fill
        Eform1.ltitle.Text = "Enrollment Approval Screen"

        Dim approvalcrtl1 As New enrapp1()
        approvalcrtl1.TopLevel = False
        Eform1.SplitContainer1.Panel2.Controls.Add(approvalcrtl1)
        approvalcrtl1.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        approvalcrtl1.Dock = DockStyle.Fill

        ' Any error from showing either form appears only as a message box.
        Try
            approvalcrtl.Show()
            approvalcrtl1.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
