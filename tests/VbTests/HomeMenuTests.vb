' Part 004 Home's menu items through Home's own handlers, signed in as the seeded users of
' stubs/SqlServer/schema/004_home.sql and 004_menu.sql. Opens forms: needs a display.
Public Class HomeMenuTests

    ' Clicks a Home item while answering its dialogs: the input boxes get `answers` in turn (the last
    ' one again when they run out), a message box is read and closed. Returns the messages shown.
    Private Shared Function Click(home As MiveZa.Home, item As String, ParamArray answers As String()) As String
        ' Each message box's text is added here followed by "|", so messages "A" then "B" give
        ' "A|B|", and a click that shows no message box returns "", which the tests compare
        ' against.
        Dim shown As String = ""
        ' Counts the input boxes answered so far. The answer used is answers(Math.Min(asked,
        ' answers.Length - 1)), so with answers {"x", "y"} the third box gets "y" again.
        Dim asked As Integer = 0
        ' The timer keeps ticking while a dialog is still open, so each form is recorded here to
        ' be filled or read only once.
        Dim answered As New HashSet(Of System.Windows.Forms.Form)
        ' A Windows Forms timer ticks through the message loop, and a modal dialog keeps that loop
        ' running, so the ticks still arrive while PerformClick is blocked inside the handler.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' Only modal, visible forms count as dialogs. ToList takes a copy
                               ' first because answering a dialog closes it, which changes
                               ' OpenForms during the loop.
                               For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(x) x.Modal AndAlso x.Visible AndAlso Not answered.Contains(x)).ToList()
                                   answered.Add(f)
                                   ' A form with a msgbox_text field is read as a message box, and
                                   ' any other modal form as the input box.
                                   Dim message = f.GetType().GetField("msgbox_text", Flags)
                                   If message Is Nothing Then ' InputBox's form
                                       For Each box In AllControls(f).OfType(Of System.Windows.Forms.TextBox)()
                                           ' Every text box on the form gets the same answer, and
                                           ' an empty string when no answers were passed.
                                           box.Text = If(answers.Length = 0, "", answers(Math.Min(asked, answers.Length - 1)))
                                       Next
                                       asked += 1
                                       ' First throws when no button has an OK result or "OK"
                                       ' text, so the dialog stays open.
                                       AllControls(f).OfType(Of System.Windows.Forms.Button)().First(Function(b) b.DialogResult = System.Windows.Forms.DialogResult.OK OrElse b.Text = "OK").PerformClick()
                                   Else
                                       shown &= CStr(message.GetValue(f)) & "|"
                                       ' Setting DialogResult on a modal form closes it, and the
                                       ' handler sees OK.
                                       f.DialogResult = System.Windows.Forms.DialogResult.OK
                                   End If
                               Next
                           End Sub
        ' The timer starts before the click because PerformClick returns only after the handler
        ' and all its dialogs have finished.
        t.Start()
        Try
            ' The item is found by its property name on Home through Flags and must be a
            ' ToolStripMenuItem, or CType throws.
            CType(home.GetType().GetProperty(item, Flags).GetValue(home), System.Windows.Forms.ToolStripMenuItem).PerformClick()
        Finally
            ' The timer stops even when the handler throws, so it never answers dialogs from later
            ' tests.
            t.Stop()
        End Try
        Return shown
    End Function

    <Xunit.Fact>
    Public Sub IASReportExportsTheInstrumentsForCorporate()
        Dim home = SignIn("13983", "sunita123")
        Try
            ' Going back one second lets a file written in the same second as the click still
            ' count as new in Written.
            Dim start = Now.AddSeconds(-1)
            Xunit.Assert.Equal("", Click(home, "IASReportToolStripMenuItem", "2025-06-02"))
            Xunit.Assert.NotEmpty(Written("IASReport*.xlsx", start))
        Finally
            home.Close()
        End Try
    End Sub

    ' Logo Upload's InsertImage: the company code is the file's name without its extension, of any length.
    <Xunit.Fact>
    Public Sub LogoUploadStoresTheLogoUnderTheFilesName()
        SignIn("14044", "admin123").Close()
        Dim file = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.GetTempPath() & "logos").FullName, "ZZ.jpeg")
        IO.File.WriteAllBytes(file, {1, 2, 3})
        ' This calls global1's InsertImage with the file's path and the procedure name, and the
        ' result must convert to True.
        Xunit.Assert.True(CBool(CallGlob("InsertImage", file, "sp_LogoUpload")))
        Xunit.Assert.Equal(1L, Sql("SELECT COUNT(*) FROM companies WHERE companycode = 'ZZ'").Rows(0)(0))
    End Sub

    ''' <summary>
    ''' Returns the non-empty files in the temp folder that match the pattern and were written at or
    ''' after since, or an empty array when there are none.
    ''' </summary>
    Private Shared Function Written(pattern As String, since As Date) As String()
        Return IO.Directory.GetFiles(IO.Path.GetTempPath(), pattern).Where(Function(f) IO.File.GetLastWriteTime(f) >= since AndAlso New IO.FileInfo(f).Length > 0).ToArray()
    End Function

    ' Printed twice in one run: the second print rewrites the file the first one wrote.
    <Xunit.Fact>
    Public Sub PrintFeecalcSheetWritesItsPdfEachTime()
        Dim home = SignIn("13983", "sunita123")
        Try
            For i = 1 To 2
                ' The start time is taken again on each pass, so the second pass only accepts a
                ' file that was rewritten during that pass.
                Dim start = Now.AddSeconds(-1)
                Xunit.Assert.Equal("", Click(home, "PrintFeecalcSheetToolStripMenuItem", "26010"))
                Xunit.Assert.NotEmpty(Written("FeecalcSheet_26010.pdf", start))
            Next
        Finally
            home.Close()
        End Try
    End Sub

    <Xunit.Fact>
    Public Sub TaxDifferenceDemandPrintsTheAcknowledgementOfTheInstruments()
        Dim home = SignIn("13983", "sunita123")
        Try
            For i = 1 To 2
                Dim start = Now.AddSeconds(-1)
                ' Two answers, given in order to the dialog's two input boxes.
                Xunit.Assert.Equal("", Click(home, "STDifferenceDemandToolStripMenuItem", "1250000000091", "I0012"))
                Xunit.Assert.NotEmpty(Written("StrAck.pdf", start))
            Next
            ' Date.MinValue lets any StrAck.pdf match. Its text is then taken with pdftotext.
            Dim ack = SovHallTicketTests.Tool("pdftotext", Written("StrAck.pdf", Date.MinValue)(0))
            ' Runs of whitespace are collapsed to one space, so line breaks in the extracted text
            ' don't split the expected phrase.
            Xunit.Assert.Contains("Rs. 3000/-( Rupees Three Thousand Only)", Text.RegularExpressions.Regex.Replace(ack, "\s+", " "))
            ' A number as short as "125" produces a message box instead of a PDF.
            Xunit.Assert.Contains("Invalid Enrollment Number", Click(home, "STDifferenceDemandToolStripMenuItem", "125"))
        Finally
            home.Close()
        End Try
    End Sub

    <Xunit.Fact>
    Public Sub SelectedNotJoinedExportsThroughExportSNJ()
        Dim home = SignIn("13983", "sunita123")
        Try
            Dim start = Now.AddSeconds(-1)
            Xunit.Assert.Equal("", Click(home, "SelectedNotJoinedToolStripMenuItem", "2026-12-01"))
            Xunit.Assert.NotEmpty(Written("SelectedNotJoined*.xlsx", start))
            ' An earlier date has nothing to export, so the handler shows a message instead of
            ' writing a file.
            Xunit.Assert.Contains("No data is available", Click(home, "SelectedNotJoinedToolStripMenuItem", "2020-01-01"))
        Finally
            home.Close()
        End Try
    End Sub

    ' A second click on an item hosts a new default instance of its screen in place of the disposed one.
    <Xunit.Fact>
    Public Sub ASecondClickOnAnItemShowsItsScreenAgain()
        Dim home = SignIn("13983", "sunita123")
        Try
            Dim p7 = CType(home.GetType().GetProperty("Panel7", Flags).GetValue(home), System.Windows.Forms.Panel)
            For i = 1 To 2
                Xunit.Assert.Equal("", Click(home, "CreateCouponsToolStripMenuItem"))
                ' On both clicks, the control hosted first in Panel7 must be the very instance
                ' My.Forms currently returns for GenerateBarcode.
                Xunit.Assert.Same(MyForm("GenerateBarcode"), p7.Controls(0))
            Next
            Xunit.Assert.True(p7.Controls(0).Visible)
        Finally
            home.Close()
        End Try
    End Sub

    <Xunit.Fact>
    Public Sub MissingHallticketAnswersFromHomesCheckHallTicket()
        Dim home = SignIn("13983", "sunita123")
        Try
            Xunit.Assert.Contains("Hall ticket available: 1109029471107210004 ANITA SHARMA", Click(home, "MissingHallticketToolStripMenuItem", "1109029471107210004"))
            ' The "|" that Click appends makes sure a message ends in "NA".
            Xunit.Assert.Contains("NA|", Click(home, "MissingHallticketToolStripMenuItem", "999"))
        Finally
            home.Close()
        End Try
    End Sub
End Class
