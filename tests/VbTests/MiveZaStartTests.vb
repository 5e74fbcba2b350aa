' Part 004's start: the sign-in form (login) against the SQL Server stand-in's seeded users
' (stubs/SqlServer/schema/004_home.sql), then Home_Load's rights. Opens forms: needs a display.
Public Class MiveZaStartTests
    Private Const Flags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ' A global of MiveZa's module global1.
    Private Shared Function Glob(name As String) As Object
        Return GetType(MiveZa.login).Assembly.GetType("MiveZa.global1").GetField(name).GetValue(Nothing)
    End Function

    Private Shared Function Item(f As System.Windows.Forms.Form, name As String) As System.Windows.Forms.ToolStripMenuItem
        Return CType(f.GetType().GetProperty(name, Flags).GetValue(f), System.Windows.Forms.ToolStripMenuItem)
    End Function

    ' Types into the program's login (My.Forms.login, whose boxes Home.GetCentre reads), clicks
    ' "Sign in" and returns the Home it opened.
    Private Shared Function SignIn(user As String, pass As String) As System.Windows.Forms.Form
        Dim forms = GetType(MiveZa.login).Assembly.GetType("MiveZa.My.MyProject").GetProperty("Forms", Flags Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim f = CType(forms.GetType().GetProperty("login", Flags).GetValue(forms), MiveZa.login)
        CType(f.GetType().GetProperty("t_username", Flags).GetValue(f), System.Windows.Forms.TextBox).Text = user
        CType(f.GetType().GetProperty("t_password", Flags).GetValue(f), System.Windows.Forms.TextBox).Text = pass
        f.GetType().GetMethod("b_login_Click", Flags).Invoke(f, {f, EventArgs.Empty})
        Return System.Windows.Forms.Application.OpenForms.OfType(Of MiveZa.Home)().Single()
    End Function

    <Xunit.Fact>
    Public Sub SignInSetsWhatHomeReadsAndHomeShowsTheUsersRights()
        Dim home = SignIn("12001", "ravi123")
        Try
            Xunit.Assert.Equal("12001-RAVI", Glob("DEFAULTUSER"))
            Xunit.Assert.Equal("DL01", Glob("DEFAULTRCCODE"))
            Xunit.Assert.Equal("DL01,DL02", Glob("CENTRES"))
            Xunit.Assert.Contains("Server=sovereign-sql.example", CStr(Glob("CN1")))
            Xunit.Assert.Equal("2021-07-21", Glob("htreldate"))
            Xunit.Assert.Equal("Logged in as 12001-RAVI", Item(home, "UserToolStripMenuItem").Text)
            Xunit.Assert.Equal("DL01", Item(home, "CentreToolStripMenuItem").Text)
            Xunit.Assert.Equal("UPI,ADDR,REF,ENM,SMSD,ENRS,OSTR,FPVC,QRMR", Glob("SPLR"))
            Xunit.Assert.True(Item(home, "UPIConfirmationEntryToolStripMenuItem").Available)
            Xunit.Assert.True(Item(home, "FeeRefundAdjustmentToolStripMenuItem").Available)
            Xunit.Assert.True(Item(home, "ManagerToolStripMenuItem").Enabled)
            Xunit.Assert.True(Item(home, "GenderUpdationToolStripMenuItem").Available)
            Xunit.Assert.False(Item(home, "MachineActivationToolStripMenuItem").Available)
            Xunit.Assert.True(Item(home, "ExportMasterToolStripMenuItem").Enabled)
        Finally
            home.Close()
        End Try
    End Sub

    <Xunit.Fact>
    Public Sub AYesOnlyFewUserGetsOnlyTheNamedFinanceItems()
        Dim home = SignIn("12002", "meera123")
        Try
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
