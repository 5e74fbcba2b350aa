' Records which enrollment documents were received for one registration number, and saves them
' through the "sp_SovProviosionalENoCheckList" procedure via enrcheck. Loading the form unticks
' the checklist boxes. Submit first checks that a registration number is entered and at least one
' box is ticked. It then builds 22 named parameters, one per document plus bookkeeping values, and
' reads the first cell of the returned table to decide between an error message and a success
' message followed by closing the form.
Imports System.Data.SqlClient
Public Class frmProvsionalEnoCheckList
    ''' <summary>
    ''' Start from an unticked checklist so nothing is saved unless the user ticks it on this visit.
    ''' </summary>
    Private Sub frmProvsionalEnoCheckList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ClearForm()
    End Sub

    ''' <summary>
    ''' Unticks the document checkboxes. It is called on load and again after a successful save,
    ''' just before the form closes. It is declared as a Function but sets no return value, so
    ''' callers invoke it with Call and ignore the result.
    ''' </summary>
    Private Function ClearForm()
        Me.chkAcHolder.Checked = False
        Me.chkAdmission.Checked = False
        Me.chkBoard.Checked = False
        Me.chkBonafide.Checked = False
        Me.chkDD.Checked = False
        Me.chkDefence.Checked = False
        Me.chkENoForm.Checked = False
        Me.chkHallTicket.Checked = False
        Me.chkLocalCheque.Checked = False
        Me.chkPassphoto.Checked = False
        Me.chkPhysical.Checked = False
        Me.chkPutri.Checked = False
        Me.chkSchoolID.Checked = False
        Me.chkSibling.Checked = False
        Me.chkStamp.Checked = False
        Me.chkTC.Checked = False
        Me.chkTeacher.Checked = False
        Me.chkWar.Checked = False
    End Function

    ''' <summary>
    ''' Validates the input, builds the parameter array, sends it in one call and reacts to the
    ''' first cell of the returned table.
    ''' </summary>
    Private Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click
        ' The save proceeds only when the registration number is non-empty and at least one
        ' checkbox is ticked. For example, with a blank number and three boxes ticked, the whole
        ' test is False and the else branch shows the prompt. And/Or do not short-circuit, but
        ' every operand is a plain property read, so evaluating them all has no side effects.
        If (Me.txtRegNo.Text <> "" And (Me.chkAcHolder.Checked = True Or Me.chkAdmission.Checked = True Or Me.chkBoard.Checked = True _
                                     Or Me.chkBonafide.Checked = True Or Me.chkCategory.Checked = True Or Me.chkDD.Checked = True Or Me.chkDefence.Checked = True Or Me.chkENoForm.Checked = True Or Me.chkHallTicket.Checked = True Or Me.chkLocalCheque.Checked = True _
                                     Or Me.chkPassphoto.Checked = True Or Me.chkPhysical.Checked = True Or Me.chkPutri.Checked = True Or Me.chkSchoolID.Checked = True Or Me.chkSibling.Checked = True Or Me.chkStamp.Checked = True _
                                     Or Me.chkTC.Checked = True Or Me.chkTeacher.Checked = True Or Me.chkWar.Checked = True)) Then
            ' The array is declared with upper bound 21, so it has 22 slots, indexes 0 to 21. Each
            ' slot is filled exactly once below before the array is handed to enrcheck.
            Dim arrParam(21) As SqlParameter
            ' The registration number goes through as typed, with no trimming, so leading or
            ' trailing spaces are sent as well.
            arrParam(0) = New SqlParameter("@RegNo", SqlDbType.VarChar, 30)
            arrParam(0).Direction = ParameterDirection.Input
            arrParam(0).Value = Me.txtRegNo.Text.ToString()

            ' Each document parameter follows the same pattern. A ticked box sends the checkbox's
            ' own caption text, and an unticked box sends the literal "NA". For example, if
            ' chkENoForm is ticked, @EnrForm receives whatever its Text property holds. Editing a
            ' checkbox caption therefore changes the value that gets stored.
            arrParam(1) = New SqlParameter("@EnrForm", SqlDbType.VarChar, 500)
            arrParam(1).Direction = ParameterDirection.Input
            If (Me.chkENoForm.Checked = True) Then
                arrParam(1).Value = Me.chkENoForm.Text
            Else
                arrParam(1).Value = "NA"
            End If

            arrParam(2) = New SqlParameter("@PassportPhoto", SqlDbType.VarChar, 500)
            arrParam(2).Direction = ParameterDirection.Input
            If (Me.chkPassphoto.Checked = True) Then
                arrParam(2).Value = Me.chkPassphoto.Text
            Else
                arrParam(2).Value = "NA"
            End If

            arrParam(3) = New SqlParameter("@StampSize", SqlDbType.VarChar, 500)
            arrParam(3).Direction = ParameterDirection.Input
            If (Me.chkStamp.Checked = True) Then
                arrParam(3).Value = Me.chkStamp.Text
            Else
                arrParam(3).Value = "NA"
            End If

            arrParam(4) = New SqlParameter("@AccHolder", SqlDbType.VarChar, 500)
            arrParam(4).Direction = ParameterDirection.Input
            If (Me.chkAcHolder.Checked = True) Then
                arrParam(4).Value = Me.chkAcHolder.Text
            Else
                arrParam(4).Value = "NA"
            End If

            arrParam(5) = New SqlParameter("@Hallticket", SqlDbType.VarChar, 500)
            arrParam(5).Direction = ParameterDirection.Input
            If (Me.chkHallTicket.Checked = True) Then
                arrParam(5).Value = Me.chkHallTicket.Text
            Else
                arrParam(5).Value = "NA"
            End If

            arrParam(6) = New SqlParameter("@Admission", SqlDbType.VarChar, 500)
            arrParam(6).Direction = ParameterDirection.Input
            If (Me.chkAdmission.Checked = True) Then
                arrParam(6).Value = Me.chkAdmission.Text
            Else
                arrParam(6).Value = "NA"
            End If

            arrParam(7) = New SqlParameter("@DD", SqlDbType.VarChar, 500)
            arrParam(7).Direction = ParameterDirection.Input
            If (Me.chkDD.Checked = True) Then
                arrParam(7).Value = Me.chkDD.Text
            Else
                arrParam(7).Value = "NA"
            End If

            arrParam(8) = New SqlParameter("@LocalCheque", SqlDbType.VarChar, 500)
            arrParam(8).Direction = ParameterDirection.Input
            If (Me.chkLocalCheque.Checked = True) Then
                arrParam(8).Value = Me.chkLocalCheque.Text
            Else
                arrParam(8).Value = "NA"
            End If

            arrParam(9) = New SqlParameter("@SchoolID", SqlDbType.VarChar, 500)
            arrParam(9).Direction = ParameterDirection.Input
            If (Me.chkSchoolID.Checked = True) Then
                arrParam(9).Value = Me.chkSchoolID.Text
            Else
                arrParam(9).Value = "NA"
            End If

            arrParam(10) = New SqlParameter("@Board", SqlDbType.VarChar, 500)
            arrParam(10).Direction = ParameterDirection.Input
            If (Me.chkBoard.Checked = True) Then
                arrParam(10).Value = Me.chkBoard.Text
            Else
                arrParam(10).Value = "NA"
            End If

            arrParam(11) = New SqlParameter("@TC", SqlDbType.VarChar, 500)
            arrParam(11).Direction = ParameterDirection.Input
            If (Me.chkTC.Checked = True) Then
                arrParam(11).Value = Me.chkTC.Text
            Else
                arrParam(11).Value = "NA"
            End If

            arrParam(12) = New SqlParameter("@Bonafide", SqlDbType.VarChar, 500)
            arrParam(12).Direction = ParameterDirection.Input
            If (Me.chkBonafide.Checked = True) Then
                arrParam(12).Value = Me.chkBonafide.Text
            Else
                arrParam(12).Value = "NA"
            End If

            arrParam(13) = New SqlParameter("@Physical", SqlDbType.VarChar, 500)
            arrParam(13).Direction = ParameterDirection.Input
            If (Me.chkPhysical.Checked = True) Then
                arrParam(13).Value = Me.chkPhysical.Text
            Else
                arrParam(13).Value = "NA"
            End If

            arrParam(14) = New SqlParameter("@War", SqlDbType.VarChar, 500)
            arrParam(14).Direction = ParameterDirection.Input
            If (Me.chkWar.Checked = True) Then
                arrParam(14).Value = Me.chkWar.Text
            Else
                arrParam(14).Value = "NA"
            End If

            arrParam(15) = New SqlParameter("@Defence", SqlDbType.VarChar, 500)
            arrParam(15).Direction = ParameterDirection.Input
            If (Me.chkDefence.Checked = True) Then
                arrParam(15).Value = Me.chkDefence.Text
            Else
                arrParam(15).Value = "NA"
            End If

            arrParam(16) = New SqlParameter("@Putri", SqlDbType.VarChar, 500)
            arrParam(16).Direction = ParameterDirection.Input
            If (Me.chkPutri.Checked = True) Then
                arrParam(16).Value = Me.chkPutri.Text
            Else
                arrParam(16).Value = "NA"
            End If

            arrParam(17) = New SqlParameter("@Teacher", SqlDbType.VarChar, 500)
            arrParam(17).Direction = ParameterDirection.Input
            If (Me.chkTeacher.Checked = True) Then
                arrParam(17).Value = Me.chkTeacher.Text
            Else
                arrParam(17).Value = "NA"
            End If

            ' chkCategory feeds @Category and counts toward the "at least one ticked" test above,
            ' like the other boxes.
            arrParam(18) = New SqlParameter("@Category", SqlDbType.VarChar, 500)
            arrParam(18).Direction = ParameterDirection.Input
            If (Me.chkCategory.Checked = True) Then
                arrParam(18).Value = Me.chkCategory.Text
            Else
                arrParam(18).Value = "NA"
            End If

            arrParam(19) = New SqlParameter("@Sibling", SqlDbType.VarChar, 500)
            arrParam(19).Direction = ParameterDirection.Input
            If (Me.chkSibling.Checked = True) Then
                arrParam(19).Value = Me.chkSibling.Text
            Else
                arrParam(19).Value = "NA"
            End If

            ' A fixed string naming the menu path of this screen, so each saved row shows which
            ' screen inserted it. It fits within the declared size of 150.
            arrParam(20) = New SqlParameter("@InsertedVia", SqlDbType.VarChar, 150)
            arrParam(20).Direction = ParameterDirection.Input
            arrParam(20).Value = "Sov -> New Enrollment -> Pending Form Entry - Provisional ENo Check List"

            ' A fixed "Insert" is passed as @option on every submit. This form never sends any
            ' other option value.
            arrParam(21) = New SqlParameter("@option", SqlDbType.VarChar, 30)
            arrParam(21).Direction = ParameterDirection.Input
            arrParam(21).Value = "Insert"

            ' The empty table created here is discarded as soon as enrcheck's returned table is
            ' assigned on the next line.
            Dim dt As New DataTable
            dt = enrcheck("sp_SovProviosionalENoCheckList", arrParam)

            ' If the call returns no rows, no message appears and the form stays open with its
            ' ticks intact.
            If (dt.Rows.Count > 0) Then
                ' Failure is detected by text alone: if the first column of the first row contains
                ' "Error" anywhere, the save is treated as failed. A generic message is shown, and
                ' the form keeps the user's entries so they can try again.
                If (InStr(dt.Rows.Item(0).Item(0).ToString, "Error") > 0) Then
                    MsgBox("Error in saving Proviosional ENo CheckList.")
                    Exit Sub
                Else
                    ' Any other first-cell text counts as success and is shown to the user as-is.
                    ' The form is then cleared and closed, so a further checklist needs the form
                    ' to be opened again.
                    MsgBox(dt.Rows.Item(0).Item(0).ToString)
                    Call ClearForm()
                    Me.Close()
                End If
            End If
        Else
            ' Shown whenever the check above fails, whether because the registration number is
            ' blank or because no box is ticked.
            MsgBox("Please check Registration number / check atleast 2 options from the check list")
        End If
    End Sub
End Class
