''' <summary>The 報告書作成 tab.</summary>
Public Class ReportTests
    Implements IDisposable
    ''' <summary>
    ''' Each test gets a fresh database file, because xUnit builds a new instance of the class for
    ''' every test, so rows added here never reach another test.
    ''' </summary>
    Private ReadOnly db As String = NewDatabase()
    ''' <summary>
    ''' Start fills this through ByRef with the program's default Form1, so it stays Nothing until a
    ''' test calls Start.
    ''' </summary>
    Private f As Form1

    Public Sub New()
        ' The 日報 template carries #YYYY/MM/DD# and #YYYY/MM# markers that a picked day fills in:
        ' 2026/12/15 turns it into 日付:2026/12/15 月:2026/12.
        Row(db, "FrmtTbl", "20260101000000", "2026/01/01 00:00", "日報", "日付:#YYYY/MM/DD# 月:#YYYY/MM#", "", "", "", "", "", "", "", "")
        Row(db, "FrmtTbl", "20260102000000", "2026/01/02 00:00", "週報", "週の報告", "", "", "", "", "", "", "", "")
        ' Licenses the registry key and points it at this file, so Start opens the seeded
        ' database.
        NewRegistry(db)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>
    ''' Raises DateSelected itself, the event a mouse pick on the calendar raises, with a range of
    ''' one day.
    ''' </summary>
    Private Sub PickDay(day As Date)
        f.MonthCalendar2.SetDate(day)
        Raise(f.MonthCalendar2, "DateSelected", New DateRangeEventArgs(day, day))
    End Sub

    ''' <summary>
    ''' Setting Text and then raising Leave mimics typing and tabbing away, which is when the form
    ''' reacts.
    ''' </summary>
    Private Sub Type(box As TextBox, text As String)
        box.Text = text
        Raise(box, "Leave", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub APickedDayShowsTheTemplateFilledInAndThatDaysGoals()
        ' One goal row is keyed by month and one by year, so the 15th shows both.
        Row(db, "MokuhyoTbl", "1", "", "2026/12", "12月の目標", "", "", "", "", "")
        Row(db, "MokuhyoTbl", "2", "", "2026", "今年の目標", "", "", "", "", "")
        Start(f)
        PickDay(#12/15/2026#)
        Assert.Equal("日付:2026/12/15 月:2026/12", f.TextBox10.Text)
        Assert.True(f.Label5.Visible)
        Assert.Equal("★2026/12/15(火) 日報", f.Label16.Text)
        Assert.Equal("12月の目標", f.TextBox13.Text)
        Assert.Equal("今年の目標", f.TextBox5.Text)
    End Sub

    <Fact>
    Public Sub AnotherFormatIsSavedAndShowsThatDaysReportInIt()
        ' A stored 週報 report for that day wins over the 週報 template, and Label5 hides, unlike the
        ' template case above.
        Row(db, "NippoTbl", "1", "", "2026/12/15", "週報の内容", "週報", "", "", "", "", "")
        Start(f)
        PickDay(#12/15/2026#)
        f.ComboBox1.SelectedItem = "週報"
        Assert.Equal("週報の内容", f.TextBox10.Text)
        Assert.False(f.Label5.Visible)
        ' Choosing the format also marks it as the used one in FrmtTbl.
        Assert.Equal("週報", Sql(db, "Select FrmtName From FrmtTbl WHERE Used = '1'"))
    End Sub

    <Fact>
    Public Sub AReportTypedIsSavedAndIsTheOneShownAtTheNextStart()
        Start(f)
        PickDay(#12/15/2026#)
        Type(f.TextBox10, "今日の報告")
        Type(f.TextBox10, "今日の報告（修正）")
        ' Typing twice on the same day rewrites its one row, so only one row with content exists.
        Assert.Equal(1L, Sql(db, "Select Count(*) From NippoTbl WHERE Content <> ''"))
        PickDay(#12/16/2026#)
        Type(f.TextBox10, "翌日の報告")
        ' Coming back to the 15th reloads the corrected text from the database.
        PickDay(#12/15/2026#)
        Assert.Equal("今日の報告（修正）", f.TextBox10.Text)
        PickDay(#12/16/2026#)
        ' The 16th is the last day picked before closing, so it is the one restored at the next
        ' start.
        f.Close()
        Start(f)
        Assert.Equal("翌日の報告", f.TextBox10.Text)
        Assert.Equal("★2026/12/16(水) 日報", f.Label16.Text)
    End Sub

    <Fact>
    Public Sub GoalsAreSavedPerMonthAndPerYear()
        Start(f)
        PickDay(#12/15/2026#)
        Type(f.TextBox13, "12月の目標")
        Type(f.TextBox5, "2026年の目標")
        ' Neither the month 2027/01 nor the year 2027 has goals, so both boxes empty; the 1st of
        ' December shares both keys with the 15th, so both return from the two rows.
        PickDay(#1/5/2027#)
        Assert.Equal("", f.TextBox13.Text)
        Assert.Equal("", f.TextBox5.Text)
        PickDay(#12/1/2026#)
        Assert.Equal("12月の目標", f.TextBox13.Text)
        Assert.Equal("2026年の目標", f.TextBox5.Text)
        Assert.Equal(2L, Sql(db, "Select Count(*) From MokuhyoTbl"))
    End Sub

    <Fact>
    Public Sub QuitAsksThenSavesFormatAndDayForTheNextStart()
        Start(f)
        PickDay(#12/15/2026#)
        f.ComboBox1.SelectedItem = "週報"
        ' Answering No keeps the window open, and the question is the only message shown.
        Assert.Equal({"活動管理帳を終了しますか？"}, Answering(Sub() f.Button28.PerformClick(), DialogResult.No))
        Assert.True(f.Visible)
        Answering(Sub() f.Button28.PerformClick(), DialogResult.Yes)
        Assert.False(f.Visible)
        ' After Yes the format and day are stored, so the restart shows the 週報 template for the
        ' 15th.
        Start(f)
        Assert.Equal("週報", f.ComboBox1.Text)
        Assert.Equal("★2026/12/15(火) 週報", f.Label16.Text)
        Assert.Equal("週の報告", f.TextBox10.Text)
    End Sub

    <Fact>
    Public Sub ClosingTheWindowSavesTheDayToo()
        Start(f)
        PickDay(#12/15/2026#)
        f.Close()
        ' Closing the window, not Button28, still marks the picked day as current for the 日報
        ' format.
        Assert.Equal("2026/12/15", Sql(db, "Select TrgtDay From NippoTbl WHERE NCurrent = '1' AND UsedFrmt = '日報'"))
    End Sub

    <Fact>
    Public Sub ReportLookupListsTheStoredReportsAndShowsTheOneClicked()
        Row(db, "NippoTbl", "1", "", "2026/12/14", "14日の日報", "日報", "", "", "", "", "")
        Row(db, "NippoTbl", "2", "", "2026/12/15", "15日の週報", "週報", "", "", "", "", "")
        ' This row has empty content, so the lookup lists only the other two, newest first.
        Row(db, "NippoTbl", "3", "", "2026/12/16", "", "日報", "", "", "", "", "")
        Start(f)
        f.Button5.PerformClick()
        Dim look As Form2 = Application.OpenForms.OfType(Of Form2).Single()
        Assert.Equal({"2026/12/15 週報", "2026/12/14 日報"}, look.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value) & " " & CStr(r.Cells(1).Value)))
        ' Column 0 of row index 1 is the second listed row, the 14th's report.
        Raise(look.DataGridView1, "CellClick", New DataGridViewCellEventArgs(0, 1))
        Assert.Equal("14日の日報", look.TextBox1.Text)
        Assert.True(look.TextBox1.ReadOnly)
        look.Button1.PerformClick()
        Assert.False(look.Visible)
    End Sub

    <Fact>
    Public Sub TheClockShowsTheTimeEverySecond()
        Start(f)
        ' One Tick is raised by hand instead of waiting a second for the timer.
        Raise(f.Timer1, "Tick", EventArgs.Empty)
        Assert.StartsWith(Date.Now.ToString("本日：yyyy/MM/dd("), f.Label17.Text)
        Assert.Equal(1000, f.Timer1.Interval)
        Assert.True(f.Timer1.Enabled)
    End Sub
End Class
