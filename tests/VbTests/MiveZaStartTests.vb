' Part 004's start: the sign-in form (login) against the SQL Server stand-in's seeded users
' (stubs/SqlServer/schema/004_home.sql), then Home_Load's rights. Opens forms: needs a display.
Public Class MiveZaStartTests

    ''' <summary>
    ''' Reads the named menu item off the form through reflection with the shared Flags and casts
    ''' it. A name that matches no property leaves GetProperty with Nothing, so the GetValue call
    ''' throws.
    ''' </summary>
    Private Shared Function Item(f As System.Windows.Forms.Form, name As String) As System.Windows.Forms.ToolStripMenuItem
        Return CType(f.GetType().GetProperty(name, Flags).GetValue(f), System.Windows.Forms.ToolStripMenuItem)
    End Function

    <Xunit.Fact>
    Public Sub SignInSetsWhatHomeReadsAndHomeShowsTheUsersRights()
        Dim home = SignIn("12001", "ravi123")
        Try
            Xunit.Assert.Equal("12001-RAVI", Glob("DEFAULTUSER"))
            Xunit.Assert.Equal("DL01", Glob("DEFAULTRCCODE"))
            Xunit.Assert.Equal("DL01,DL02", Glob("CENTRES"))
            ' The Home menu repeats the globals the sign-in set: the user line shows DEFAULTUSER
            ' and the centre item shows DEFAULTRCCODE.
            Xunit.Assert.Equal("Logged in as 12001-RAVI", Item(home, "UserToolStripMenuItem").Text)
            Xunit.Assert.Equal("DL01", Item(home, "CentreToolStripMenuItem").Text)
            Xunit.Assert.Equal("UPI,ADDR,REF,ENM,SMSD,ENRS,OSTR,FPVC,QRMR", Glob("SPLR"))
            ' Available decides whether an item is shown at all, while Enabled only greys it out.
            ' The asserts below check hidden items and greyed items apart.
            Xunit.Assert.True(Item(home, "UPIConfirmationEntryToolStripMenuItem").Available)
            Xunit.Assert.True(Item(home, "FeeRefundAdjustmentToolStripMenuItem").Available)
            Xunit.Assert.True(Item(home, "ManagerToolStripMenuItem").Enabled)
            Xunit.Assert.True(Item(home, "GenderUpdationToolStripMenuItem").Available)
            Xunit.Assert.False(Item(home, "MachineActivationToolStripMenuItem").Available)
            Xunit.Assert.True(Item(home, "ExportMasterToolStripMenuItem").Enabled)
        Finally
            ' Closing in Finally keeps a failed assert from leaving this Home open for the next
            ' test.
            home.Close()
        End Try
    End Sub

    <Xunit.Fact>
    Public Sub AYesOnlyFewUserGetsOnlyTheNamedFinanceItems()
        Dim home = SignIn("12002", "meera123")
        Try
            ' With an empty SPLR, the named finance items are hidden and the manager and export
            ' items are greyed. Admissions, payment export and dues approval stay open.
            Xunit.Assert.Equal("", Glob("SPLR"))
            Xunit.Assert.False(Item(home, "UPIConfirmationEntryToolStripMenuItem").Available)
            Xunit.Assert.False(Item(home, "FeeRefundAdjustmentToolStripMenuItem").Available)
            Xunit.Assert.False(Item(home, "ManagerToolStripMenuItem").Enabled)
            Xunit.Assert.False(Item(home, "ExportMasterToolStripMenuItem").Enabled)
            Xunit.Assert.False(Item(home, "ExportRegistrationDataToolStripMenuItem").Enabled)
            Xunit.Assert.True(Item(home, "AdmissionsToolStripMenuItem").Enabled)
            Xunit.Assert.True(Item(home, "ExportPaymentsDataToolStripMenuItem").Enabled)
            Xunit.Assert.True(Item(home, "CancelDuesApprovalToolStripMenuItem1").Available)
        Finally
            home.Close()
        End Try
    End Sub
End Class
