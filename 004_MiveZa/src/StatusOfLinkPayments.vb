Imports System.Data.SqlClient

' Screen of the payment-link payments of the registration in current_regno: Enrollment > Approval shows
' it for a registration whose link payment has not come in, Home's Status Of Link Payments docks it.
Partial Public Class StatusOfLinkPayments

    Private Sub StatusOfLinkPayments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Status of link payments - " & current_regno
        Dim prm(0) As SqlParameter
        prm(0) = New SqlParameter("@regno", SqlDbType.VarChar, 25)
        prm(0).Value = current_regno
        dgLinkPayments.DataSource = enrcheck("sp_StatusOfLinkPayments", prm)
    End Sub
End Class
