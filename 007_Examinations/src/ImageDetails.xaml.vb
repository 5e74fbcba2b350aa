' Searches student records by centre and batch or enrolment number, shows each match's stored
' photo with its detail row, and can store or delete photos in the database. On load the centre
' list is filled, and leaving the centre list fills the batch list for the selected centres. The
' search button puts the chosen filters into the shared fields centres, batches and CC, then
' starts bw. Its DoWork fills dpt with the matches and dtm with the first match's details, and its
' completion handler binds the grid and loads the first image on the UI thread. The navigation
' handlers then move currentcnt through dpt, reloading image, details and the "Record n/N" label
' each time.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Media.Imaging

''' <summary>
''' Interaction logic for ImageDetails.xaml
''' </summary>
Partial Public Class ImageDetails
    Inherits Window

    ''' <summary>
    ''' Runs the search off the UI thread; the search button replaces this instance before each run.
    ''' </summary>
    Dim WithEvents bw As New System.ComponentModel.BackgroundWorker
    Dim WithEvents bw1 As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Captured when the window is constructed, so it is the dispatcher of the thread that created
    ''' the window.
    ''' </summary>
    Dim MyDispatcher = System.Windows.Threading.Dispatcher.CurrentDispatcher

    ''' <summary>
    ''' Filters set by the search button and read by bw_DoWork; they must be assigned before
    ''' RunWorkerAsync is called.
    ''' </summary>
    Dim centres = ""
    Dim batches = ""
    Dim qpcodes = ""

    ''' <summary>
    ''' Search results, one row per match, with the enrolment number in column 0; every navigation
    ''' handler indexes into it.
    ''' </summary>
    Dim dpt As New DataTable
    ''' <summary>
    ''' Detail rows for the record being shown; showdetail clears and refills this same table, so
    ''' the grid bound to its DefaultView follows without rebinding.
    ''' </summary>
    Dim dtm As New DataTable
    ''' <summary>
    ''' Zero-based index into dpt of the record shown, or -1 when the last search found nothing or
    ''' failed.
    ''' </summary>
    Dim currentcnt As Integer
    ''' <summary>
    ''' Copy of the centre code from the last search, used by showdetail during navigation.
    ''' </summary>
    Dim CC As String


    ''' <summary>
    ''' Reads the whole file into a byte array and passes it to storedProc with an enrolment number
    ''' taken from the file name; returns True on success and False after showing a message on any
    ''' exception.
    ''' </summary>
    Function InsertImage(ByRef imgName As String, ByRef storedProc As String) As Boolean
        Dim readInfo As System.IO.FileInfo
        Dim imgLength As Int64
        Dim stream As FileStream
        Dim imgBinaryData As Byte()
        Dim enr As String
        Try
            If IsDBNull(imgName) Then
                MessageBox.Show("Please provide an image to save.")
                Exit Function
            End If

            readInfo = New FileInfo(imgName)
            imgLength = readInfo.Length

            Dim cnStr As String = fmodule.ScienceConnection

            stream = New FileStream(imgName.Trim(), FileMode.Open)
            Using stream

                ' ReDim gives upper bound length-1, so the array holds exactly the file's length
                ' in bytes.
                ReDim imgBinaryData(Convert.ToInt32(imgLength - 1))
                stream.Read(imgBinaryData, 0, imgLength)

                Using cn As New System.Data.SqlClient.SqlConnection(cnStr)
                    Using cm As New System.Data.SqlClient.SqlCommand

                        cn.Open()
                        cm.Connection = cn
                        cm.CommandType = CommandType.StoredProcedure
                        cm.CommandText = storedProc

                        cm.Parameters.AddWithValue("@image_data", imgBinaryData)
                        enr = imgName
                        ' Each pass removes everything up to and including the first backslash, so
                        ' "C:\pics\A1234.jpg" becomes "pics\A1234.jpg" and then "A1234.jpg".
                        While InStr(enr, "\") > 0
                            enr = Replace(enr, enr.Substring(0, InStr(enr, "\")), "", 1, 1)
                        End While
                        ' Drops the extension, whatever its length, so "A1234.jpg" gives "A1234". The
                        ' file must be named as the enrolment number.
                        enr = System.IO.Path.GetFileNameWithoutExtension(enr)

                        cm.Parameters.AddWithValue("@enrollmentno", enr)
                        cm.ExecuteNonQuery()
                        Return True
                    End Using
                End Using
            End Using
        Catch sqlExp As System.Data.SqlClient.SqlException
            ' Exception text is cut to its first 120 characters so the message box stays small.
            If sqlExp.ToString.Length <= 120 Then
                MessageBox.Show(sqlExp.ToString)
                Return False
            Else
                MessageBox.Show(sqlExp.ToString.Substring(0, 120))
                Return False
            End If

        Catch fileExp As System.Exception
            If fileExp.ToString.Length <= 120 Then
                MessageBox.Show(fileExp.ToString)
                Return False
            Else
                MessageBox.Show(fileExp.ToString.Substring(0, 120))
                Return False
            End If

        End Try
    End Function

    ''' <summary>
    ''' Runs storedProc with imgName as the enrolment number, decodes column 0 of the returned row
    ''' as an image, shows it in Picturebox1 and returns it. With no rows the returned BitmapImage
    ''' was never initialised; on any exception it shows the text and returns Nothing, which clears
    ''' the picture at the callers.
    ''' </summary>
    Function GetImageFromDB(ByRef imgName As String, ByRef storedProc As String) As System.Windows.Media.Imaging.BitmapImage

        Dim cnStr As String = fmodule.ScienceConnection
        Dim tmpImg As New BitmapImage
        Dim imgByte As Byte() = Nothing
        Dim imgMemoryStream As MemoryStream = Nothing
        Dim dReader As SqlDataReader = Nothing

        Try
            Using cn As New System.Data.SqlClient.SqlConnection(cnStr)
                Using cmGetImg As New System.Data.SqlClient.SqlCommand
                    With cmGetImg
                        .Connection = cn
                        .CommandType = CommandType.StoredProcedure
                        .CommandText = storedProc
                        .Parameters.AddWithValue("@enrollmentno", imgName)

                        .Connection.Open()
                        dReader = .ExecuteReader
                    End With

                    While dReader.Read
                        imgByte = dReader.GetValue(0)
                        ' The byte array wraps the database value directly and becomes the
                        ' bitmap's stream source.
                        imgMemoryStream = New MemoryStream(imgByte, 0, imgByte.Length)

                        tmpImg.BeginInit()
                        tmpImg.StreamSource = imgMemoryStream
                        tmpImg.EndInit()
                        Picturebox1.Source = tmpImg
                    End While

                    Return tmpImg
                End Using
            End Using
        Catch sqlExp As System.Data.SqlClient.SqlException
            MessageBox.Show(sqlExp.ToString)
            Return Nothing
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return Nothing
        End Try
    End Function

    Function DeleteImageFromDB(ByRef imgName As String, ByRef storedProc As String) As String

        Dim cnStr As String = fmodule.ScienceConnection
        Dim tmpImg As System.Windows.Controls.Image = Nothing
        Dim imgByte As Byte() = Nothing
        Dim imgMemoryStream As MemoryStream = Nothing
        Dim dReader As SqlDataReader = Nothing

        Try
            Using cn As New System.Data.SqlClient.SqlConnection(cnStr)
                Using cmGetImg As New System.Data.SqlClient.SqlCommand
                    With cmGetImg
                        .Connection = cn
                        .CommandType = CommandType.StoredProcedure
                        .CommandText = storedProc
                        .Parameters.AddWithValue("@image_name", imgName)

                        .Connection.Open()
                        .ExecuteNonQuery()
                    End With
                End Using
                Return "TRUE"
            End Using
        Catch sqlExp As System.Data.SqlClient.SqlException
            MessageBox.Show(sqlExp.ToString)
            Return "FALSE"
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return "FALSE"

        End Try
    End Function

    ''' <summary>
    ''' Fills the centre list: "*" in applicablecentres selects the function returning all centres,
    ''' any other value is passed to the filtering function. Column 0 of each row becomes one list
    ''' item.
    ''' </summary>
    Private Sub ImageDetails1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles ImageDetails1.Loaded
        Dim CONN = New SqlConnection(fmodule.ExaminationsConnection)
        Try
            CONN.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try

        Dim dtx As New DataTable

        Dim selcmd As New SqlDataAdapter
        If applicablecentres = "*" Then
            selcmd = New SqlDataAdapter("SELECT * FROM fn_applicablecentresall ()", CONN)
        Else
            selcmd = New SqlDataAdapter("SELECT * FROM fn_applicablecentres (@centres)", CONN)
            selcmd.SelectCommand.Parameters.AddWithValue("@centres", applicablecentres & "")
        End If
        selcmd.SelectCommand.CommandType = CommandType.Text
        selcmd.Fill(dtx)
        CONN.Close()

        ' Clearing first keeps repeated loads from duplicating items.
        clcentres.Items.Clear()
        Dim drow As DataRow
        For Each drow In dtx.Rows
            clcentres.Items.Add(drow.Item(0).ToString())

        Next

    End Sub

    ''' <summary>
    ''' Builds the search filters from the controls and starts the background search; a click while
    ''' bw is busy is ignored.
    ''' </summary>
    Private Sub Image_button1_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Image_button1.Click

        If bw.IsBusy Then Exit Sub
        Picturebox1.Source = Nothing
        datagrid1.ItemsSource = Nothing
        centres = ""
        batches = ""
        qpcodes = ""
        If clcentres.SelectedItems.Count = 0 Then
            ' With no centre selected, defaultsccode is used as it is. A single
            ' selected centre gives its bare two-character code.
            centres = defaultsccode
        ElseIf clcentres.SelectedItems.Count = 1 Then
            For Each sitem In clcentres.SelectedItems
                Dim st As String = CType(sitem, String)
                ' The centre code is the first two characters of the list item, so every item must
                ' be at least two characters long.
                centres = centres & st.Substring(0, 2)
            Next
        Else
            MsgBox("Please select only one centre.")
            Exit Sub
        End If

        CC = centres

        ' Text typed in textbox1 takes priority over the batch list and is used as the search term
        ' as it stands.
        If Trim(textbox1.Text) = "" Then
            If clbatch.SelectedItems.Count = 0 Then
                batches = ""
            Else
                batches = ""
                For Each sitem In clbatch.SelectedItems
                    Dim st As String = CType(sitem, String)
                    batches = batches & st & " OR "

                Next
                ' Turns the joined list into an OR expression: "B1 OR B2 OR " loses, in turn, the
                ' trailing space, "R", "O" and space, giving "B1 OR B2".
                batches = batches.ToString.TrimEnd(" ").TrimEnd("R").TrimEnd("O").TrimEnd(" ")
                batches &= ""
            End If

        Else
            batches = Trim(textbox1.Text)
        End If


        ' Assigning a new instance to the WithEvents field moves the Handles bindings to it. A
        ' click during a running search is ignored at the start of this handler.
        bw = New System.ComponentModel.BackgroundWorker
        ' The busy indicator is cleared in bw_RunWorkerCompleted.
        busybar.IsBusy = True
        bw.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Reloads the batch list for the centres now selected, passing their two-character codes
    ''' joined without separators, so "AB…" and "CD…" give "ABCD".
    ''' </summary>
    Private Sub clcentres_LostFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles clcentres.LostFocus

        Dim str3 As String = ""
        For Each sitem In clcentres.SelectedItems
            Dim st As String = CType(sitem, String)
            str3 &= st.Substring(0, 2)
        Next

        Dim CONN = New SqlConnection(fmodule.ScienceConnection)
        Try
            CONN.Open()
        Catch ex As Exception
            MsgBox("Error in connection.")
            Exit Sub
        End Try

        Dim dtx As New DataTable

        Dim selcmd As New SqlDataAdapter
        selcmd = New SqlDataAdapter("SELECT * FROM fn_bcodes (@centres)", CONN)
        selcmd.SelectCommand.Parameters.AddWithValue("@centres", str3)
        selcmd.SelectCommand.CommandType = CommandType.Text
        selcmd.Fill(dtx)
        CONN.Close()

        clbatch.Items.Clear()
        Dim drow As DataRow
        For Each drow In dtx.Rows
            clbatch.Items.Add(drow.Item(0).ToString())

        Next

    End Sub

    ''' <summary>
    ''' Full-text searches every indexed column of the detail table for eno within centre CC and
    ''' loads the matches into the shared dtm. It runs from the worker thread in bw_DoWork and from
    ''' the UI thread when navigating.
    ''' </summary>
    Private Sub showdetail(ByVal CC, ByVal eno)
        Dim CONN = New SqlConnection(fmodule.ScienceConnection)
        Try
            CONN.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try

        Dim dty As New DataTable
        Dim adapter As SqlDataAdapter
        Dim sql = "SELECT * FROM studentdetailst WHERE  CONTAINS((*), @eno)  and cstudy=@cc"

        adapter = New SqlDataAdapter(sql, CONN)
        adapter.SelectCommand.Parameters.AddWithValue("@eno", eno)
        adapter.SelectCommand.Parameters.AddWithValue("@cc", CC)
        adapter.SelectCommand.CommandType = CommandType.Text
        dtm.Clear()
        adapter.Fill(dtm)

        CONN.Close()
    End Sub


    Private Sub clcentres_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles clcentres.SelectionChanged
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so it only fills dpt and dtm; all control updates happen in
    ''' bw_RunWorkerCompleted.
    ''' </summary>
    Private Sub bw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        Dim sqlstr = "SELECT * FROM studentdetailst WHERE  CONTAINS((batchcode,enrollmentno), '" & batches & "')  and cstudy='" & centres & "'"
        Dim CONN = New SqlConnection(fmodule.ScienceConnection)
        Try
            CONN.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try

        ' A fresh table for each search, so rows from an earlier search never remain.
        dpt = New DataTable

        Dim selcmd As New SqlDataAdapter
        selcmd = New SqlDataAdapter("SELECT * FROM fn_imagecheck (@centres, @batches)", CONN)
        selcmd.SelectCommand.Parameters.AddWithValue("@centres", centres)
        ' Wraps the term in double quotes with a trailing asterisk, making a full-text prefix
        ' term: batches "B1" is sent as "B1*" inside quotes.
        selcmd.SelectCommand.Parameters.AddWithValue("@batches", """" & batches & "*""")
        selcmd.SelectCommand.CommandType = CommandType.Text
        Try
            selcmd.Fill(dpt)
        Finally
            CONN.Close()
        End Try

        ' -1 marks an empty result; the completion handler enables navigation only when this is 0.
        currentcnt = -1
        If (dpt.Rows.Count > 0) Then
            currentcnt = 0
        End If

        If (dpt.Rows.Count > 0) Then

            showdetail(CC, dpt.Rows(0)(0).ToString)   'dpt contains the string for the image dt
            currentcnt = 0

        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the search. With no matches currentcnt is -1 and the label reads
    ''' "Record 0/0"; with matches it enables the navigation group, binds dtm and loads the first
    ''' image.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        'returned info: dpt contains the string for the image dt
        If e.Error IsNot Nothing Then
            currentcnt = -1
            GroupBox1.IsEnabled = False
            MsgBox("Error in search. Please try again.")
        End If
        label3.Text = "Record " + (currentcnt + 1).ToString + "/" + dpt.Rows.Count.ToString
        If currentcnt = 0 Then
            GroupBox1.IsEnabled = True
            datagrid1.ItemsSource = dtm.DefaultView
            Picturebox1.Source = GetImageFromDB(dpt.Rows(0)(0).ToString, "uspgetimage")
        End If

        busybar.IsBusy = False

    End Sub

    ''' <summary>
    ''' Jumps to the first row of dpt, so dpt must hold at least one row.
    ''' </summary>
    Private Sub MoveFirst_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        Picturebox1.Source = GetImageFromDB(dpt.Rows(0)(0).ToString, "uspgetimage")
        showdetail(CC, dpt.Rows(0)(0).ToString)
        currentcnt = 0
        label3.Text = "Record " + (currentcnt + 1).ToString + "/" + dpt.Rows.Count.ToString
    End Sub

    Private Sub bw1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw1.DoWork

        busybar.IsBusy = True

    End Sub

    Private Sub bw1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw1.RunWorkerCompleted

    End Sub

    ''' <summary>
    ''' Steps back one row; at the first record the index stays 0 and only the label and a message
    ''' update.
    ''' </summary>
    Private Sub MovePrevious_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles MovePrevious.Click
        If currentcnt > 0 Then
            currentcnt = currentcnt - 1
            Picturebox1.Source = GetImageFromDB(dpt.Rows(currentcnt)(0).ToString, "uspgetimage")
            showdetail(CC, dpt.Rows(currentcnt)(0).ToString)
            label3.Text = "Record " + (currentcnt + 1).ToString + "/" + dpt.Rows.Count.ToString
        Else
            currentcnt = 0
            label3.Text = "Record " + (currentcnt + 1).ToString + "/" + dpt.Rows.Count.ToString
            MsgBox("First record.")
        End If
    End Sub

    ''' <summary>
    ''' Steps forward one row; at the last record it reloads that row and shows a message, so with 3
    ''' rows and currentcnt 2 the index stays 2.
    ''' </summary>
    Private Sub MoveNext_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles MoveNext.Click
        If currentcnt < (dpt.Rows.Count - 1) Then
            currentcnt = currentcnt + 1
            Picturebox1.Source = GetImageFromDB(dpt.Rows(currentcnt)(0).ToString, "uspgetimage")
            showdetail(CC, dpt.Rows(currentcnt)(0).ToString)
            label3.Text = "Record " + (currentcnt + 1).ToString + "/" + dpt.Rows.Count.ToString
        Else
            currentcnt = dpt.Rows.Count - 1
            Picturebox1.Source = GetImageFromDB(dpt.Rows(currentcnt)(0).ToString, "uspgetimage")
            showdetail(CC, dpt.Rows(currentcnt)(0).ToString)
            label3.Text = "Record " + (currentcnt + 1).ToString + "/" + dpt.Rows.Count.ToString
            MsgBox("Last record.")
        End If
    End Sub

    ''' <summary>
    ''' Jumps to the final row: with 5 rows the index becomes 4 and the label reads "Record 5/5".
    ''' </summary>
    Private Sub MoveLast_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles MoveLast.Click
        Picturebox1.Source = GetImageFromDB(dpt.Rows(dpt.Rows.Count - 1)(0).ToString, "uspgetimage")

        currentcnt = dpt.Rows.Count - 1

        showdetail(CC, dpt.Rows(currentcnt)(0).ToString)
        label3.Text = "Record " + (currentcnt + 1).ToString + "/" + dpt.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Jumps to the one-based record number typed in textbox2. Val reads the leading number, so
    ''' "3abc" with 5 rows selects index 2, and empty text gives 0 and is reported out of range.
    ''' </summary>
    Private Sub textbox2_LostFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles textbox2.LostFocus

        If (Val(textbox2.Text) <= dpt.Rows.Count And Val(textbox2.Text) >= 1) Then
            ' The Double result is converted to Integer with rounding, so "2.7" gives 1.7, which
            ' rounds to index 2.
            currentcnt = Val(textbox2.Text) - 1
            Picturebox1.Source = GetImageFromDB(dpt.Rows(currentcnt)(0).ToString, "uspgetimage")
            showdetail(CC, dpt.Rows(currentcnt)(0).ToString)
            label3.Text = "Record " + (currentcnt + 1).ToString + "/" + dpt.Rows.Count.ToString
        Else
            MsgBox("Record number outof range.")
        End If

    End Sub

    Private Sub textbox2_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.TextChangedEventArgs) Handles textbox2.TextChanged

    End Sub

    ''' <summary>
    ''' Deletes the stored image for the enrolment number typed in textbox1, after first counting
    ''' its rows in images; empty text does nothing.
    ''' </summary>
    Private Sub Image_button2_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Image_button2.Click
        If Trim(textbox1.Text) <> "" Then
            Dim CONN = New SqlConnection(fmodule.ScienceConnection)
            Try
                CONN.Open()
            Catch ex As Exception
                MsgBox("Error in connection. Please check the network connection or try again.")
                Exit Sub
            End Try

            Dim dtx As New DataTable

            Dim selcmd As New SqlDataAdapter
            selcmd = New SqlDataAdapter("SELECT count(*) FROM images where enrollmentno=@enrollmentno", CONN)
            selcmd.SelectCommand.Parameters.AddWithValue("@enrollmentno", Trim(textbox1.Text))
            selcmd.SelectCommand.CommandType = CommandType.Text
            selcmd.Fill(dtx)
            CONN.Close()

            ' Count 0 means no image row exists, so the procedure is not called and a message is
            ' shown instead.
            If (dtx.Rows(0)(0)) > 0 Then

                Dim connection As New SqlConnection(fmodule.ScienceConnection)
                Dim cmd As New SqlCommand
                Dim param As New SqlParameter

                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "uspDeleteImage"
                param = New SqlParameter("@enrollmentno", SqlDbType.VarChar)
                cmd.Connection = connection

                cmd.Parameters.Clear()
                cmd.Parameters.Add(param)

                param.Value = Trim(textbox1.Text)
                connection.Open()
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    connection.Close()
                End Try

                label3.Text = "Image for " & Trim(textbox1.Text) & " is deleted."
            Else
                MsgBox("Image not found")

            End If
        Else

        End If

    End Sub

End Class
