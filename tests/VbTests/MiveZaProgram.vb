' Part 004 as its tests reach it: the program's default forms (My.Forms), their controls and
' handlers, its module global1, the SQL stand-in through the program's own connection string, and
' the sign-in through its login form.
Imports System.Reflection
Imports System.Windows.Forms

Friend Module MiveZaProgram
    Friend Const Flags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly Asm As Assembly = GetType(MiveZa.login).Assembly

    Friend Function MyForm(name As String) As Form
        Dim forms = Asm.GetType("MiveZa.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(name).GetValue(forms), Form)
    End Function

    Friend Function Ctl(f As Object, name As String) As Object
        Return f.GetType().GetProperty(name, Flags).GetValue(f)
    End Function

    Friend Sub Handler(f As Object, name As String)
        f.GetType().GetMethod(name, Flags).Invoke(f, {f, EventArgs.Empty})
    End Sub

    Friend Function Glob(name As String) As Object
        Return Asm.GetType("MiveZa.global1").GetField(name).GetValue(Nothing)
    End Function

    Friend Sub SetGlob(name As String, value As Object)
        Asm.GetType("MiveZa.global1").GetField(name).SetValue(Nothing, value)
    End Sub

    Friend Function CallGlob(name As String, ParamArray args As Object()) As Object
        Return Asm.GetType("MiveZa.global1").GetMethod(name).Invoke(Nothing, args)
    End Function

    Friend Function Sql(text As String) As DataTable
        Dim t As New DataTable()
        Using c As New SqlClient.SqlConnection(CStr(Glob("CN1")))
            Call New SqlClient.SqlDataAdapter(text, c).Fill(t)
        End Using
        Return t
    End Function

    ' The files the program opened, one a line, as the test script's recording xdg-open logs them.
    Friend ReadOnly Opened As String = Environment.GetEnvironmentVariable("OPENED_LOG")

    ' Eform1's pane n (1 or 2) of its split container split, where the enrolment screens dock.
    Friend Function Pane(split As String, n As Integer) As Control
        Dim s = CType(Ctl(MyForm("Eform1"), split), SplitContainer)
        Return If(n = 1, s.Panel1, s.Panel2)
    End Function

    ' A control's controls, and theirs, all the way down.
    Friend Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' Enrollment > Approval's list (enrapp), then the Action button of the registration's row, which it returns.
    Friend Function ClickAction(regno As String) As DataGridViewRow
        Dim a As New MiveZa.enrapp()
        a.Show()
        Dim g = CType(Ctl(a, "dgschol1"), DataGridView)
        Dim row = g.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(1).Value) = regno)
        a.GetType().GetMethod("dgschol1_CellContentClick", Flags).Invoke(a, {g, New DataGridViewCellEventArgs(g.Columns("Action").Index, row.Index)})
        Return row
    End Function

    ' Types into the program's login (whose boxes Home.GetCentre reads), clicks "Sign in" and returns
    ' the Home it opened (Nothing when the sign-in was refused).
    Friend Function SignIn(user As String, pass As String) As MiveZa.Home
        Dim f = MyForm("login")
        Ctl(f, "t_username").Text = user
        Ctl(f, "t_password").Text = pass
        Handler(f, "b_login_Click")
        Return Application.OpenForms.OfType(Of MiveZa.Home)().SingleOrDefault()
    End Function
End Module

' Answers the message and input boxes a handler shows, from a timer on the test's thread, and records
' each box's text; the program's own dialogs go once each to Fill where a test sets it.
Friend Class Dialogs
    Implements IDisposable
    Public ReadOnly Shown As New List(Of String)
    Public Input As String = ""
    Public Fill As Action(Of Form)
    Private ReadOnly Filled As New HashSet(Of Form)
    Private WithEvents Timer As New Timer With {.Interval = 50}

    Public Sub New()
        Timer.Start()
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
            Dim message = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If message Is Nothing AndAlso Fill IsNot Nothing AndAlso f.GetType().Assembly Is GetType(MiveZa.Home).Assembly Then
                Dim answer = Fill
                If Filled.Add(f) Then f.BeginInvoke(Sub() answer(f))
                Continue For
            End If
            Shown.Add(If(message IsNot Nothing, CStr(message.GetValue(f)), f.Text))
            For Each t In AllControls(f).OfType(Of TextBox)()
                t.Text = Input
            Next
            Dim texts = AllControls(f).OfType(Of Button)().Select(Function(b) b.Text.Replace("&", "")).ToList()
            If message Is Nothing Then
                AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
            Else
                f.DialogResult = If(texts.Contains("Yes"), DialogResult.Yes, DialogResult.OK)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
    End Sub
End Class
