' Wraps a set of report and export queries. Each routine packs its arguments into an array of
' input SqlParameter objects and hands that array, with the name in spname, to enrcheck. It
' returns or discards the DataTable that comes back; ExportdataT instead passes the name alone to
' enrcheckT. The module fields DEFAULTRCCODE, DEFAULTUSER, CENTRES and IASReportVar hold
' session-wide values that several routines read, so they must be set before those calls. A
' CENTRES of "*" is swapped for DEFAULTRCCODE in some routines but sent literally in others. Every
' failure is shown in a message box with the full exception text and then swallowed, so
' table-returning functions hand back an empty DataTable instead of throwing.
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Imaging
Partial Module global1

    Public DEFAULTRCCODE, DEFAULTUSER, CENTRES, IASReportVar As String
    Public RPIData As String

    Function ExportRepeatersdata(ByVal td1, ByVal spname) As DataTable
        Dim upd As DataTable

        Try
            ' VB array declarations give the upper index, so param(0) holds one parameter and
            ' param(2) elsewhere holds three.
            Dim param(0) As SqlParameter
            param(0) = New SqlParameter("@TestDate", SqlDbType.Date, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1

            upd = New DataTable
            upd = enrcheck(spname, param)
            Return upd

        Catch ex As Exception
            ' A fresh empty table is returned after the message so callers can read Rows.Count
            ' without checking for Nothing.
            MsgBox(ex.ToString)
            Return New DataTable
        End Try
    End Function
    ''' <summary>
    ''' CentCodes goes out as given, with no "*" substitution, and any text past the declared 250
    ''' characters is cut by the parameter's Size.
    ''' </summary>
    Function ExportdataCorp(ByVal CentCodes, ByVal spname) As DataTable
        Dim upd As DataTable

        Try
            Dim param(0) As SqlParameter
            param(0) = New SqlParameter("@CC", SqlDbType.VarChar, 250)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = CentCodes
            upd = New DataTable
            upd = enrcheck(spname, param)
            Return upd
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return New DataTable
        End Try
    End Function


    ''' <summary>
    ''' The user filter comes from the DEFAULTUSER field rather than an argument, so that field must
    ''' be set first. td1 and td2 are VarChar(10): a yyyy-MM-dd string fits exactly, and longer text
    ''' is cut to ten characters.
    ''' </summary>
    Function ExportNEFTdat(ByVal td1, ByVal td2, ByVal spname) As DataTable
        Dim upd As DataTable
        Try
            Dim param(2) As SqlParameter
            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1

            param(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            param(1).Direction = ParameterDirection.Input
            param(1).Value = td2

            param(2) = New SqlParameter("@user", SqlDbType.VarChar, 50)
            param(2).Direction = ParameterDirection.Input
            param(2).Value = DEFAULTUSER

            upd = New DataTable
            upd = enrcheck(spname, param)
            Return upd

        Catch ex As Exception
            MsgBox(ex.ToString)
            Return New DataTable
        End Try
    End Function

    ''' <summary>
    ''' Sends the same two date strings as ExportNEFTdat, but the third value is the caller's
    ''' DateType, up to 100 characters, instead of DEFAULTUSER.
    ''' </summary>
    Function ExportAxisdata(ByVal td1, ByVal td2, ByVal spname, ByVal DateType) As DataTable
        Dim upd As DataTable
        Try
            Dim param(2) As SqlParameter
            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1

            param(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            param(1).Direction = ParameterDirection.Input
            param(1).Value = td2

            param(2) = New SqlParameter("@DateType", SqlDbType.VarChar, 100)
            param(2).Direction = ParameterDirection.Input
            param(2).Value = DateType

            upd = New DataTable
            upd = enrcheck(spname, param)
            Return upd

        Catch ex As Exception
            MsgBox(ex.ToString)
            Return New DataTable
        End Try
    End Function
    Function fnExportNEFTModifyDetails(ByVal td1, ByVal td2, ByVal Options, ByVal spname) As DataTable
        Dim upd As DataTable

        Try
            Dim param(2) As SqlParameter
            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1

            param(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            param(1).Direction = ParameterDirection.Input
            param(1).Value = td2

            param(2) = New SqlParameter("@option", SqlDbType.VarChar, 10)
            param(2).Direction = ParameterDirection.Input
            param(2).Value = Options

            upd = New DataTable
            upd = enrcheck(spname, param)
            Return upd

        Catch ex As Exception
            MsgBox(ex.ToString)
            Return New DataTable
        End Try
    End Function
    Function ExportFullDataCor(ByVal td1, ByVal spname) As DataTable

        ' upd starts as an empty table and is replaced only when enrcheck returns, so an exception
        ' leaves that empty table to be returned after the message box.
        Dim upd As New DataTable
        Try
            Dim param(0) As SqlParameter
            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1
            upd = enrcheck(spname, param)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return upd

    End Function

    Function ExportFullDataCor1(ByVal td1, ByVal MobNo, ByVal spname) As DataTable

        Dim upd As New DataTable
        Try
            Dim param(1) As SqlParameter
            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1
            param(1) = New SqlParameter("@MobNo", SqlDbType.VarChar, 12)
            param(1).Direction = ParameterDirection.Input
            param(1).Value = MobNo

            upd = enrcheck(spname, param)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return upd

    End Function
    Function ExportdataT(ByVal spname) As DataTable

        ' No parameters are built here, and dt1 stays the empty table it was created as if
        ' enrcheckT throws.
        Dim dt1 As New DataTable
        Try
            dt1 = enrcheckT(spname)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return dt1
    End Function
    ''' <summary>
    ''' Returns "" when the procedure ran, a time-out message for the user when its first cell
    ''' reports one, or the error message when the call fails.
    ''' </summary>
    Function prepareexportcp(ByVal td1, ByVal td2, ByVal pname, ByVal spname) As String
        Dim str1 As String = ""
        Dim param(3) As SqlParameter
        Dim ds52 As DataTable
        Try
            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1

            param(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            param(1).Direction = ParameterDirection.Input
            param(1).Value = td2

            param(2) = New SqlParameter("@centre", SqlDbType.VarChar, 200)
            param(2).Direction = ParameterDirection.Input
            ' A CENTRES of "*" is replaced by DEFAULTRCCODE; any other value goes through
            ' unchanged.
            If CENTRES = "*" Then
                param(2).Value = DEFAULTRCCODE
            Else
                param(2).Value = CENTRES
            End If

            param(3) = New SqlParameter("@param", SqlDbType.VarChar, 200)
            param(3).Direction = ParameterDirection.Input
            param(3).Value = pname

            ds52 = New DataTable
            ds52 = enrcheck(spname, param)
            ' Only the first cell of the first row is inspected. InStr returns the 1-based
            ' position of "Time out" or 0, comparing case-sensitively under the default binary
            ' text comparison, so "time out" would not match. An empty result table counts as
            ' success.
            If ds52.Rows.Count > 0 Then
                If (InStr(ds52.Rows(0).Item(0).ToString(), "Time out") > 0) Then

                    str1 = "Time out Error! Please try after some time"
                End If
            End If
        Catch ex As Exception
            ' The full exception is shown and its shorter Message is also returned, so a caller
            ' that displays the result shows the error a second time.
            MsgBox(ex.ToString)
            str1 = ex.Message
        End Try
        Return str1

    End Function

    ''' <summary>
    ''' Discards whatever enrcheck returns, so the caller gets no result and learns of a failure
    ''' only through the message box.
    ''' </summary>
    Sub prepareexportcor(ByVal td1, ByVal spname)
        Dim param(0) As SqlParameter
        Dim ds52 As DataTable
        Try
            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1

            ds52 = New DataTable
            ds52 = enrcheck(spname, param) 'spname - sproc name for exportdata

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike prepareexportcp, this sends CENTRES as it stands, so "*" goes out literally rather
    ''' than being replaced by DEFAULTRCCODE; the result is discarded as in prepareexportcor.
    ''' </summary>
    Sub prepareexportc(ByVal td1, ByVal td2, ByVal spname)
        Dim param(2) As SqlParameter
        Dim ds52 As DataTable
        Try

            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1

            param(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            param(1).Direction = ParameterDirection.Input
            param(1).Value = td2

            param(2) = New SqlParameter("@centres", SqlDbType.VarChar, 200)
            param(2).Direction = ParameterDirection.Input
            param(2).Value = CENTRES

            ds52 = New DataTable
            ds52 = enrcheck(spname, param) 'spname - sproc name for exportdata

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the same three values as prepareexportc but returns the table, which stays empty if
    ''' enrcheck throws.
    ''' </summary>
    Function prepareexportc1(ByVal td1, ByVal td2, ByVal spname) As DataTable
        Dim ds52 As New DataTable

        Try
            Dim param(2) As SqlParameter
            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1

            param(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            param(1).Direction = ParameterDirection.Input
            param(1).Value = td2

            param(2) = New SqlParameter("@centres", SqlDbType.VarChar, 200)
            param(2).Direction = ParameterDirection.Input
            param(2).Value = CENTRES

            ds52 = enrcheck(spname, param) 'spname - sproc name for exportdata
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return ds52
    End Function

    Function ExportToExcel(ByVal td1, ByVal td2, ByVal spname) As DataTable
        Dim ds As New DataTable
        Try
            Dim param(2) As SqlParameter
            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1

            param(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            param(1).Direction = ParameterDirection.Input
            param(1).Value = td2

            param(2) = New SqlParameter("@centres", SqlDbType.VarChar, 200)
            param(2).Direction = ParameterDirection.Input
            ' Only the exact text "For Corporate" forces "*"; a different casing fails this
            ' equality under the default binary comparison and sends CENTRES instead.
            If IASReportVar = "For Corporate" Then
                param(2).Value = "*"
            Else
                param(2).Value = CENTRES
            End If

            ds = enrcheck(spname, param)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Only the two date strings are sent; no module field is read.
    ''' </summary>
    Function ExportToExcel2Param(ByVal td1, ByVal td2, ByVal spname) As DataTable
        Dim ds As New DataTable
        Try
            Dim param(1) As SqlParameter
            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1

            param(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            param(1).Direction = ParameterDirection.Input
            param(1).Value = td2

            ds = enrcheck(spname, param)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return ds
    End Function

    Function ExportRPIData(ByVal ENo, ByVal User, ByVal spname, ByVal RPIData) As DataTable
        Dim ds As New DataTable
        Try
            Dim param(2) As SqlParameter
            param(0) = New SqlParameter("@EnrollmentNo", SqlDbType.VarChar, 20)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = ENo

            param(1) = New SqlParameter("@username", SqlDbType.VarChar, 30)
            param(1).Direction = ParameterDirection.Input
            param(1).Value = User

            param(2) = New SqlParameter("@Option", SqlDbType.VarChar, 30)
            param(2).Direction = ParameterDirection.Input
            param(2).Value = RPIData

            ds = enrcheck(spname, param)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return ds
    End Function


    ''' <summary>
    ''' The CENTRES argument hides the module field, so the caller's value is sent unchanged, with
    ''' no "*" substitution.
    ''' </summary>
    Function ExportToExcel3Param(ByVal td1, ByVal td2, ByVal CENTRES, ByVal spname) As DataTable
        Dim ds As New DataTable
        Try
            Dim param(2) As SqlParameter
            param(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = td1

            param(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            param(1).Direction = ParameterDirection.Input
            param(1).Value = td2

            param(2) = New SqlParameter("@centres", SqlDbType.VarChar, 200)
            param(2).Direction = ParameterDirection.Input
            param(2).Value = CENTRES

            ds = enrcheck(spname, param)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return ds
    End Function


    Function ExportToExcelRegData(ByVal td1, ByVal td2, ByVal CENTRES, ByVal Param, ByVal spname, ByVal UserID) As DataTable
        Dim ds As New DataTable
        Try
            Dim sqlParams(4) As SqlParameter
            sqlParams(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = td1

            sqlParams(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = td2

            sqlParams(2) = New SqlParameter("@centre", SqlDbType.VarChar, 200)
            sqlParams(2).Direction = ParameterDirection.Input
            ' This is the CENTRES argument, not the module field, and a "*" is passed through
            ' literally.
            sqlParams(2).Value = CENTRES

            sqlParams(3) = New SqlParameter("@param", SqlDbType.VarChar, 200)
            sqlParams(3).Direction = ParameterDirection.Input
            sqlParams(3).Value = Param


            sqlParams(4) = New SqlParameter("@UserID", SqlDbType.VarChar, 200)
            sqlParams(4).Direction = ParameterDirection.Input
            sqlParams(4).Value = UserID

            ds = enrcheck(spname, sqlParams)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return ds
    End Function


    Function ExportToExcelEnrolData(ByVal td1, ByVal td2, ByVal CENTRES, ByVal Param, ByVal spname) As DataTable
        Dim ds As New DataTable
        Try
            Dim sqlParams(3) As SqlParameter
            sqlParams(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = td1

            sqlParams(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = td2

            sqlParams(2) = New SqlParameter("@centres", SqlDbType.VarChar, 200)
            sqlParams(2).Direction = ParameterDirection.Input
            ' The "*" test applies to the CENTRES argument, which hides the module field, but the
            ' replacement still comes from the module's DEFAULTRCCODE.
            If CENTRES = "*" Then
                sqlParams(2).Value = DEFAULTRCCODE
            Else
                sqlParams(2).Value = CENTRES
            End If

            sqlParams(3) = New SqlParameter("@option", SqlDbType.VarChar, 200)
            sqlParams(3).Direction = ParameterDirection.Input
            sqlParams(3).Value = Param


            ds = enrcheck(spname, sqlParams)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return ds
    End Function


End Module
