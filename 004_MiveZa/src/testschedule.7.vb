Imports System.Data.SqlClient

Partial Public Class testschedule

    ''' <summary>
    ''' The seat status of the chosen test date, centre and test: sp_getseatingstatus gives four
    ''' rows (capacity, already allotted, this plan, left) of the label column, the nine category
    ''' columns and the total, which the board's edits then keep up to date.
    ''' </summary>
    Private Sub loadstatusdg()
        Dim params(2) As SqlParameter
        params(0) = New SqlParameter("@testdate", SqlDbType.NVarChar, 20)
        params(0).Value = Date.ParseExact(cmbtdate.Text, "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture).ToString("yyyy-MM-dd")
        params(1) = New SqlParameter("@testcentre", SqlDbType.NVarChar, 20)
        params(1).Value = cmbtest.Text.Substring(0, cmbtest.Text.IndexOf(":"))
        params(2) = New SqlParameter("@TestName", SqlDbType.NVarChar, 190)
        params(2).Value = cmbTestName.Text
        dgstatus.DataSource = enrcheck("sp_getseatingstatus", params)
    End Sub

End Class
