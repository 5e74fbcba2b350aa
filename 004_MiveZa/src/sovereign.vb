' The program's access to the sovereign database: the DBClass library's Sovereign (getSovereignSData,
' getSovereignSDataP) called in the form the code uses, and the academic year.
Module sovereign
    Function getsdata(ByVal spname As String) As DataTable
        Return New DBClass.Sovereign().getSovereignSData(spname)
    End Function

    ''' <summary>
    ''' Runs spname with the parameters gathered on cmd.
    ''' </summary>
    Function getsdatap(ByVal spname As String, ByVal cmd As SqlClient.SqlCommand) As DataTable
        Dim param(cmd.Parameters.Count - 1) As SqlClient.SqlParameter
        cmd.Parameters.CopyTo(param, 0)
        cmd.Parameters.Clear()
        Return New DBClass.Sovereign().getSovereignSDataP(spname, param)
    End Function

    Function finday() As String
        Return LinkPay.finday()
    End Function
End Module
