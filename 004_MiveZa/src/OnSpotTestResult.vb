' Saves on-spot test scores. The Save handler runs three checks in order, and each one stops with
' a message if it fails: all three boxes must be filled, the registration number must carry "06"
' at its fifth and sixth characters, and both scores must be numbers from 0 to 90. Only then are
' the three values sent as text parameters to sp_Insert_OnSpotTestResult through enrcheck. Three
' KeyDown handlers limit typing in the boxes to digits and editing keys.
Imports System.Data.SqlClient

Public Class OnSpotTestResult

    Private Sub binsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If Trim(txtRegNo.Text) = "" Or Trim(txtMathsScore.Text) = "" Or Trim(txtMATScore.Text) = "" Then
            MsgBox(" All fields are required to process this request")
            Exit Sub
        End If

        ' OrElse skips Substring on text shorter than six characters, which would otherwise throw.
        ' For example, "2019061234" passes because Substring(4, 2) gives "06".
        If txtRegNo.Text.Length < 6 OrElse txtRegNo.Text.Substring(4, 2) <> "06" Then
            MsgBox("The Registration Number is not an On Spot Registration. Enter only On Spot Registration Number.")
            Exit Sub
        End If

        ' Both scores must be numeric and lie from 0 to 90 inclusive, matching the Max Marks labels.
        If (IsNumeric(txtMathsScore.Text) AndAlso IsNumeric(txtMATScore.Text) AndAlso Val(txtMathsScore.Text) >= 0 And Val(txtMathsScore.Text) <= 90 And Val(txtMATScore.Text) >= 0 And Val(txtMATScore.Text) <= 90) = False Then
            MsgBox("Subject's Score should be in between 0 and 90")
            Exit Sub
        End If

        ' The upper bound 2 gives three slots, indices 0 to 2.
        Dim params(2) As SqlParameter

        params(0) = New SqlParameter("@RegNo", SqlDbType.VarChar, 22)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = txtRegNo.Text

        params(1) = New SqlParameter("@MathsScore", SqlDbType.VarChar, 10)
        params(1).Direction = ParameterDirection.Input
        ' Scores go as the typed text, not as numbers, so "085" is sent unchanged even though Val
        ' read it as 85.
        params(1).Value = txtMathsScore.Text

        params(2) = New SqlParameter("@MATScore", SqlDbType.VarChar, 10)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = txtMATScore.Text

        Dim dt As New DataTable
        dt = enrcheck("sp_Insert_OnSpotTestResult", params)

        ' The reply's first row and first column are shown as the message; an empty result shows
        ' nothing.
        If dt.Rows.Count > 0 Then
            MsgBox(dt.Rows(0)(0).ToString)
        End If

    End Sub

    Private Sub txtRegNo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRegNo.KeyDown
        With e
            ' Chr of a top-row digit key code gives that digit, for example Keys.D5 (53) gives
            ' "5". Keypad digits pass through the range test instead.
            If Not IsNumeric(Chr(.KeyCode)) And Not .KeyCode = Keys.Back And Not .KeyCode = Keys.Delete And (.KeyCode < Keys.NumPad0 Or .KeyCode > Keys.NumPad9) And Not .KeyCode = Keys.Apps Then
                .SuppressKeyPress = True
            End If
            ' C, V and Control are allowed again after the filter, so copy and paste key
            ' combinations still reach the box.
            If .KeyCode = Keys.C Or .KeyCode = Keys.ControlKey Or .KeyCode = Keys.V Then
                .SuppressKeyPress = False
            End If
        End With
    End Sub
    Private Sub txtMathsScore_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMathsScore.KeyDown
        With e
            If Not IsNumeric(Chr(.KeyCode)) And Not .KeyCode = Keys.Back And Not .KeyCode = Keys.Delete And (.KeyCode < Keys.NumPad0 Or .KeyCode > Keys.NumPad9) And Not .KeyCode = Keys.Apps Then
                .SuppressKeyPress = True
            End If
            If .KeyCode = Keys.C Or .KeyCode = Keys.ControlKey Or .KeyCode = Keys.V Then
                .SuppressKeyPress = False
            End If
        End With
    End Sub
    Private Sub txtMATScore_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMATScore.KeyDown
        With e
            If Not IsNumeric(Chr(.KeyCode)) And Not .KeyCode = Keys.Back And Not .KeyCode = Keys.Delete And (.KeyCode < Keys.NumPad0 Or .KeyCode > Keys.NumPad9) And Not .KeyCode = Keys.Apps Then
                .SuppressKeyPress = True
            End If
            If .KeyCode = Keys.C Or .KeyCode = Keys.ControlKey Or .KeyCode = Keys.V Then
                .SuppressKeyPress = False
            End If
        End With
    End Sub

    Private Sub txtRegNo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRegNo.TextChanged

    End Sub

End Class
