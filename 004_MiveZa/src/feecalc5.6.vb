Imports System.Data.SqlClient

Partial Public Class feecalc5

    ''' <summary>
    ''' The Edit screen's grid: the instruments recorded for current_regno, as sp_getinsts gives
    ''' them to the fee calculation sheet.
    ''' </summary>
    Private Sub refreshdgschol1()
        Dim SqlParams(0) As SqlParameter
        SqlParams(0) = New SqlParameter("@regno", SqlDbType.NVarChar, 20)
        SqlParams(0).Value = current_regno
        dgschol1.DataSource = enrcheck("sp_getinsts", SqlParams)
    End Sub

End Class
