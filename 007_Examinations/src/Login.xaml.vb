' Signs a user in by checking credentials through stored procedures on a background worker, then
' resolves centre settings back on the UI thread. Button1 copies the trimmed credentials into
' shared variables and starts the worker, whose DoWork calls logine2012 to set loginstatus, the
' user label, the registry centre code and the applicable centres. RunWorkerCompleted then reads
' loginstatus. On success it shows the next window and looks up the default centre's name;
' otherwise it clears the fields and reveals the error label. The worker exchanges data only
' through these shared values, so they must be set before RunWorkerAsync.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Microsoft.Win32

Public Class Login

    Private WithEvents bw As New BackgroundWorker

    ''' <summary>
    ''' Runs spLogin and keeps the first column of the last row returned. An empty result returns
    ''' early with loginstatus still 0, which the completion handler treats as a failed sign-in.
    ''' </summary>
    Private Sub logine2012(ByVal uname, ByVal pass)
        Dim cn As New SqlConnection(ExaminationsConnection)
        Dim cm As New SqlCommand
        cm.CommandType = CommandType.StoredProcedure
        cm.CommandText = "spLogin"
        'Validate the user from the login page from sov2012
        Dim par As SqlParameter
        par = New SqlParameter("@user", SqlDbType.VarChar)
        cm.Parameters.Add(par)
        par.Value = uname
        par = New SqlParameter("@pass", SqlDbType.VarChar)
        cm.Parameters.Add(par)
        par.Value = pass
        Try
            cm.Connection = cn
            cn.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please try again.")
            ' A connection failure also leaves loginstatus unchanged, so the failed-login path
            ' runs after the message.
            Exit Sub
        End Try
        Dim data As SqlDataReader
        Dim est As String = ""
        Try
            data = cm.ExecuteReader
            While data.Read()
                est = data.GetValue(0)
            End While
        Finally
            If data IsNot Nothing Then data.Close()
            cn.Close()
        End Try
        If est = "" Then
            Exit Sub
        End If

        ''User is valid here.
        loginstatus = 1
        ' For example, a user "abc" whose row returned "X" becomes "abc - X".
        defaultuser = uname & " - " & est

        defaultsccode = ftext()

        'We are then retrieving for the user the applicable exam centres
        cm.Parameters.Clear()
        cm.CommandText = "spexam_centres"
        par = New SqlParameter("@user", SqlDbType.VarChar)         'returns the applicable exam centre for comparison in Module 1
        cm.Parameters.Add(par)
        par.Value = uname
        Try
            cm.Connection = cn
            cn.Open()
        Catch ex As Exception
            MsgBox("Error in Connection. Please try again.")
            loginstatus = 0
            ' This runs on the worker thread, so closing the window has to go through the window's
            ' Dispatcher.
            Dispatcher.Invoke(New Action(AddressOf Close))
            Exit Sub
        End Try

        est = ""
        data = cm.ExecuteReader

        While data.Read()
            est = data.GetValue(0)
        End While

        data.Close()
        cn.Close()

        ' When no centres come back, the registry centre code serves as the only applicable
        ' centre.
        If est = "" Then
            applicablecentres = defaultsccode
        Else
            applicablecentres = est
        End If

    End Sub

    ''' <summary>
    ''' If the key or the Centre value cannot be read, the raised error is caught by On Error Resume
    ''' Next and the Err check. The value then falls back to an empty string, and the function
    ''' returns 0.
    ''' </summary>
    Private Function ftext()
        Dim key As RegistryKey
        key = Registry.LocalMachine.OpenSubKey("Software\Sovereign")
        On Error Resume Next
        Dim str As Object
        str = key.GetValue("Centre")
        If Err.Number Then
            str = ""
            Err.Number = 0
        End If
        If str <> "" Then Return str
        Return 0
    End Function


    ''' <summary>
    ''' End stops the whole application, not just this window.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button1.Click
        ''Add code for starting a BW
        bw = New BackgroundWorker
        bw.WorkerSupportsCancellation = True
        busybar.IsBusy = True

        ' Resetting the flag keeps a previous success from carrying into this attempt.
        loginstatus = 0
        uname = Trim(UsernameTextBox.Text)
        pass = Trim(PasswordTextBox.Password)
        bw.RunWorkerAsync()

    End Sub

    Private Sub Window1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Window1.Loaded
        'Login page is loaded here so set the login status to zero.
        loginstatus = 0
    End Sub

    Private Sub UsernameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.TextChangedEventArgs) Handles UsernameTextBox.TextChanged
        Label3.Visibility = Windows.Visibility.Hidden
    End Sub

    Private Sub Test_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)

    End Sub

    Private Sub bw_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        logine2012(uname, pass)
    End Sub

    Private Sub bw_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        ' Exceptions thrown inside DoWork arrive here through e.Error rather than being raised.
        If e.Error IsNot Nothing Then
            MsgBox("An error occurred while signing in. Please try again.")
            busybar.IsBusy = False
            Exit Sub
        End If
        If loginstatus = 1 Then

            Dim frm As New f
            frm.Show()

            'Get the default centre
            Dim cn As New SqlConnection(ScienceConnection)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Error in connection. Please check the network connection or try again.")
                Exit Sub
            End Try

            ''Insert code to get the default centre
            Dim dt As New DataTable
            Dim da As New SqlDataAdapter
            da = New SqlDataAdapter("SELECT studycentrename FROM studycentres where studycentrecode=@code", cn)
            da.SelectCommand.CommandType = CommandType.Text
            ' The registry code captured during logine2012 is passed as a parameter, not joined
            ' into the SQL text.
            da.SelectCommand.Parameters.AddWithValue("@code", defaultsccode)
            da.Fill(dt)
            cn.Close()
            ' If several rows match, the last one wins. Apostrophes are stripped from the name.
            If dt.Rows.Count > 0 Then
                For Each Row As DataRow In dt.Rows
                    defaultcentre = Replace(Row(0).ToString, "'", "")
                Next
            Else
                ' Without a matching row, the raw code is used as the centre name.
                defaultcentre = defaultsccode
            End If

            loginstatus = 1

        Else
            UsernameTextBox.Text = ""
            PasswordTextBox.Password = ""
            UsernameTextBox.Focus()

            Label3.Visibility = Windows.Visibility.Visible
            ' Each failed attempt sets the label's angle to -45, unless it is exactly 360, in
            ' which case it resets to 0.
            If Trans_RotatingLabel.Angle = 360 Then
                Trans_RotatingLabel.Angle = 0
            Else : Trans_RotatingLabel.Angle = -45
            End If

        End If

        busybar.IsBusy = False

    End Sub

End Class
