' Fills the payment cells of the grid row at rowval from form fields and runs stored procedures
' that look up or update NEFT payment records. returnneft and returnOnline read a found flag and
' its amount, date and serial fields, which must all be set before the call. Each then resets its
' flag, so a second call without fresh data takes the PDC path. Each database helper builds a
' parameterised stored-procedure command, opens a connection with OpenConnection4 and fills a
' DataTable. The helpers that return a table hand back a one-column "desc" error row instead of
' throwing when the fill fails.
Imports System.Data.SqlClient


Partial Public Class feecalc5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has three outcomes: a full NEFT fill when the flag is 1 and a serial exists, a bare "PDC"
    ''' label when the flag is 1 but the serial is 0, and a PDC row with cleared cells when the flag
    ''' is not 1.
    ''' </summary>
    Sub returnneft()
        If neft_payment_found = 1 Then
            ' A serial of 0 with the flag set changes only column 6 and leaves columns 5 and 7 to
            ' 9 as they were.
            If neft_slno <> 0 Then
                dg.Rows(rowval).Selected = True
                dg.Item(5, rowval).Value = neft_amt
                dg.Item(6, rowval).Value = "NEFT"
                ' Convert.ToDateTime throws if neft_date cannot be parsed as a date, and that
                ' would stop the method before the flag is reset.
                dg.Item(7, rowval).Value = Convert.ToDateTime(neft_date).ToString("yyyy-MM-dd")
                dg.Item(8, rowval).Value = neft_slno
                dg.Item(9, rowval).Value = "Axis Bank"
                ' Amount, date, serial and bank columns are locked, but column 6 stays editable.
                dg.Item(5, rowval).ReadOnly = True
                dg.Item(7, rowval).ReadOnly = True
                dg.Item(8, rowval).ReadOnly = True
                dg.Item(9, rowval).ReadOnly = True
            Else
                dg.Item(6, rowval).Value = "PDC"
            End If
            ' Resetting here makes the next call fall into the PDC branch unless the flag is set
            ' again.
            neft_payment_found = 0
            dg.Enabled = True
        Else
            dg.Enabled = True
            dg.Item(6, rowval).Value = "PDC"
            ' The cells receive DBNull's string form, which is text, rather than DBNull itself.
            dg.Item(5, rowval).Value = System.DBNull.Value.ToString
            dg.Item(7, rowval).Value = System.DBNull.Value.ToString
            dg.Item(8, rowval).Value = System.DBNull.Value.ToString
            dg.Item(9, rowval).Value = System.DBNull.Value.ToString
        End If
    End Sub

    Friend Function NEFT_findpayment(regno As String, fav1 As String) As DataTable
        Dim dt As DataTable = New DataTable()
        Dim cmd As SqlCommand
        cmd = New SqlCommand("NEFT_find_type")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()

        Dim p_regno As SqlParameter = New SqlParameter("@neftdetail", SqlDbType.NVarChar, 50)
        p_regno.Direction = ParameterDirection.Input
        p_regno.Value = regno
        cmd.Parameters.Add(p_regno)

        Dim p_fav As SqlParameter = New SqlParameter("@actype", SqlDbType.NVarChar, 50)
        p_fav.Direction = ParameterDirection.Input
        p_fav.Value = fav1
        cmd.Parameters.Add(p_fav)

        Dim adp As SqlDataAdapter
        adp = New SqlDataAdapter(cmd)
        ' The connection is set after the adapter is created, which works because Fill uses the
        ' command's connection when it runs.
        cmd.Connection = OpenConnection4()
        Try
            adp.Fill(dt)

        Catch ex As Exception
            ' A failed Fill is turned into a single row holding "Error " plus the exception text,
            ' so the caller gets a table rather than an exception.
            dt.Columns.Add("desc", Type.[GetType]("System.String"))
            dt.Rows.Add("Error " & ex.ToString())
        End Try
        ' This line runs after either a successful fill or a caught failure, because the Catch
        ' block does not rethrow.
        CloseConnection(cmd.Connection)
        Return dt
    End Function


    ''' <summary>
    ''' The Integer amount widens to the BigInt parameter without loss. Any rows the procedure
    ''' returns come back as the result table.
    ''' </summary>
    Private Function NEFT_Update(regno As String, fav As String, amt As Integer, insid As String) As DataTable
        Dim dt As DataTable = New DataTable()
        Dim cmd As SqlCommand
        cmd = New SqlCommand("sp_updateNEFTAcno")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()

        Dim p_regno As SqlParameter = New SqlParameter("@regno", SqlDbType.NVarChar, 50)
        p_regno.Direction = ParameterDirection.Input
        p_regno.Value = regno
        cmd.Parameters.Add(p_regno)

        Dim p_fav As SqlParameter = New SqlParameter("@fav", SqlDbType.NVarChar, 500)
        p_fav.Direction = ParameterDirection.Input
        p_fav.Value = fav
        cmd.Parameters.Add(p_fav)

        Dim p_amt As SqlParameter = New SqlParameter("@amt", SqlDbType.BigInt)
        p_amt.Direction = ParameterDirection.Input
        p_amt.Value = amt
        cmd.Parameters.Add(p_amt)

        Dim p_insid As SqlParameter = New SqlParameter("@insid", SqlDbType.NVarChar, 500)
        p_insid.Direction = ParameterDirection.Input
        p_insid.Value = insid
        cmd.Parameters.Add(p_insid)
        Dim adp As SqlDataAdapter
        adp = New SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection4()
        Try
            adp.Fill(dt)

        Catch ex As Exception
            dt.Columns.Add("desc", Type.[GetType]("System.String"))
            dt.Rows.Add("Error " & ex.ToString())
        End Try
        CloseConnection(cmd.Connection)
        Return dt
    End Function

    Private Function NEFT_findmahindra(accno As String) As DataTable
        Dim dt As DataTable = New DataTable()
        Dim cmd As SqlCommand
        cmd = New SqlCommand("sp_checkNEFTmahindra")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        Dim p_accno As SqlParameter = New SqlParameter("@applid", SqlDbType.NVarChar, 50)
        p_accno.Direction = ParameterDirection.Input
        p_accno.Value = accno
        cmd.Parameters.Add(p_accno)
        Dim adp As SqlDataAdapter
        adp = New SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection4()
        Try
            adp.Fill(dt)
        Catch ex As Exception
            dt.Columns.Add("desc", Type.[GetType]("System.String"))
            dt.Rows.Add("Error " & ex.ToString())
        End Try
        CloseConnection(cmd.Connection)
        Return dt
    End Function

    ''' <summary>
    ''' The result table is dropped; a failure is rethrown to the caller once the connection is
    ''' closed.
    ''' </summary>
    Private Sub NEFT_updatefindmahindra(accno As String, eno As String)
        Dim dt As DataTable = New DataTable()
        Dim cmd As SqlCommand
        cmd = New SqlCommand("sp_checkNEFTmahindraU")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        Dim p_accno As SqlParameter = New SqlParameter("@applid", SqlDbType.NVarChar, 50)
        p_accno.Direction = ParameterDirection.Input
        p_accno.Value = accno
        cmd.Parameters.Add(p_accno)
        Dim p_eno As SqlParameter = New SqlParameter("@eno", SqlDbType.NVarChar, 50)
        p_eno.Direction = ParameterDirection.Input
        p_eno.Value = eno
        cmd.Parameters.Add(p_eno)
        Dim adp As SqlDataAdapter
        adp = New SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection4()
        Try
            adp.Fill(dt)
        Catch ex As Exception
            ' This error row lives only in the local table and is lost when the following Throw
            ' rethrows the original exception.
            dt.Columns.Add("desc", Type.[GetType]("System.String"))
            dt.Rows.Add("Error " & ex.ToString())
            Throw
        Finally
            ' Closing here in Finally releases the connection on the rethrow path as well as on
            ' success.
            CloseConnection(cmd.Connection)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors returnneft, using the Online_* fields, the "Online" label and its own bank text in
    ''' column 9.
    ''' </summary>
    Sub returnOnline()
        If Online_payment_found = 1 Then
            If Online_slno <> 0 Then
                dg.Rows(rowval).Selected = True
                dg.Item(5, rowval).Value = Online_Amt
                dg.Item(6, rowval).Value = "Online"
                dg.Item(7, rowval).Value = Convert.ToDateTime(Online_date).ToString("yyyy-MM-dd")
                dg.Item(8, rowval).Value = Online_slno
                dg.Item(9, rowval).Value = "Online ICICI Bank"
                dg.Item(5, rowval).ReadOnly = True
                dg.Item(7, rowval).ReadOnly = True
                dg.Item(8, rowval).ReadOnly = True
                dg.Item(9, rowval).ReadOnly = True
            Else
                dg.Item(6, rowval).Value = "PDC"
            End If
            ' Online_payment_found is reset only inside this branch, and the serial-0 case also
            ' clears it.
            Online_payment_found = 0
            dg.Enabled = True
        Else
            dg.Enabled = True
            dg.Item(6, rowval).Value = "PDC"
            dg.Item(5, rowval).Value = System.DBNull.Value.ToString
            dg.Item(7, rowval).Value = System.DBNull.Value.ToString
            dg.Item(8, rowval).Value = System.DBNull.Value.ToString
            dg.Item(9, rowval).Value = System.DBNull.Value.ToString
        End If
    End Sub
End Class
