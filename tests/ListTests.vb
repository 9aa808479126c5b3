''' <summary>The 報告書一覧 tab and Form14.</summary>
Public Class ListTests
    Implements IDisposable
    Private ReadOnly db As String = NewDatabase()
    Private f As Form1

    Public Sub New()
        ' All rows are written before Start. Report 3 has empty Content and must not appear in the
        ' list.
        Row(db, "FrmtTbl", "20260101000000", "", "日報", "", "", "", "", "", "", "", "", "")
        Row(db, "FrmtTbl", "20260102000000", "", "週報", "", "", "", "", "", "", "", "", "")
        Row(db, "NippoTbl", "1", "", "2026/12/15", "15日の日報", "日報", "1", "", "", "", "")
        Row(db, "NippoTbl", "2", "", "2026/12/16", "16日の週報", "週報", "", "", "", "", "")
        Row(db, "NippoTbl", "3", "", "2026/12/17", "", "日報", "", "", "", "", "")
        NewRegistry(db)
        Start(f)
        f.TabControl1.SelectedTab = f.TabPage2
        ' 全ての報告書 lists reports of every format.
        f.ComboBox3.SelectedItem = "全ての報告書"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Function Listed() As String()
        ' Cells 2 and 4 hold the day and the format, joined by a space, as the expected strings
        ' show.
        Return f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value) & " " & CStr(r.Cells(4).Value)).ToArray()
    End Function

    <Fact>
    Public Sub TheListFollowsTheFormatAndAnEditIsSavedAndShownOnTheFirstTab()
        ' Newest day comes first, and the empty report 3 is left out.
        Assert.Equal({"2026/12/16 週報", "2026/12/15 日報"}, Listed())
        f.ComboBox3.SelectedItem = "日報"
        Assert.Equal({"2026/12/15 日報"}, Listed())
        ' Making row 0 current shows its content, and Label11 shows the day and format prefixed
        ' with ★.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(2)
        Assert.Equal("15日の日報", f.TextBox6.Text)
        Assert.Equal("★2026/12/15 日報", f.Label11.Text)
        f.TextBox6.Text = "15日の日報（修正）"
        ' Leave saves the edited text to NippoTbl and copies it to TextBox10 on the first tab.
        Raise(f.TextBox6, "Leave", EventArgs.Empty)
        Assert.Equal("15日の日報（修正）", Sql(db, "Select Content From NippoTbl WHERE NippoID = '1'"))
        Assert.Equal("15日の日報（修正）", f.TextBox10.Text)
    End Sub

    <Fact>
    Public Sub ADeletedReportGoesAfterYesAndComesBackAfterNo()
        ' Row 1 is report 1, the older one. After No, both the list and the table keep it.
        DeleteRow(f.DataGridView1, 1, DialogResult.No)
        Assert.Equal({"2026/12/16 週報", "2026/12/15 日報"}, Listed())
        Assert.Equal(1L, Sql(db, "Select Count(*) From NippoTbl WHERE NippoID = '1'"))
        DeleteRow(f.DataGridView1, 1, DialogResult.Yes)
        Assert.Equal(0L, Sql(db, "Select Count(*) From NippoTbl WHERE NippoID = '1'"))
        Assert.Equal(1L, Sql(db, "Select Count(*) From NippoTbl WHERE NippoID = '2'"))
    End Sub

    <Fact>
    Public Sub TextTypedWhileTheListIsEmptyIsLeftAlone()
        ' With no 週報 report left, picking 週報 empties the list. Text typed then must not be written
        ' to any report.
        Sql(db, "Delete From NippoTbl WHERE UsedFrmt = '週報'")
        f.ComboBox3.SelectedItem = "週報"
        f.TextBox6.Text = "メモ"
        Raise(f.TextBox6, "Leave", EventArgs.Empty)
        Assert.Equal("15日の日報", Sql(db, "Select Content From NippoTbl WHERE NippoID = '1'"))
    End Sub

    <Fact>
    Public Sub FileOutputWritesTheSelectedReportsToTheChosenFile()
        f.DataGridView1.ClearSelection()
        ' With nothing selected, output is refused with one message.
        Assert.Equal({"ファイルに出力したい報告書を報告書一覧上で指定してください！"}, Answering(Sub() f.Button10.PerformClick()))
        f.DataGridView1.Rows(0).Selected = True
        f.DataGridView1.Rows(1).Selected = True
        f.Button10.PerformClick()
        Dim out As Form14 = Application.OpenForms.OfType(Of Form14).Single()
        Assert.Equal("報告書内容のテキストファイル出力", out.Text)
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Dim shown = Answering(Sub() out.Button1.PerformClick(), ChooseFile(out.SaveFileDialog1, path))
        Dim line As String = vbCrLf & "++++++++++++++++++++++++++++++" & vbCrLf
        ' Reports are written in list order, newest first. Each is followed by CRLF, thirty plus
        ' signs and CRLF.
        Assert.Equal("16日の週報" & line & "15日の日報" & line, IO.File.ReadAllText(path))
        Assert.Equal({path & "に出力しました。"}, shown)
    End Sub

    <Fact>
    Public Sub SendingTheShownReportOpensTheMailWindow()
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(2)
        ' No address is registered, so a message asks for one, yet Form11 still opens for the
        ' shown report.
        Assert.Equal({"「報告書管理」タブの「ﾒｰﾙｱﾄﾞﾚｽ登録」ボタンをクリックし、送信先のメールアドレスを登録して下さい！"}, Answering(Sub() f.Button4.PerformClick()))
        Dim mail As Form11 = Application.OpenForms.OfType(Of Form11).Single()
        Assert.Equal("件名：★2026/12/16 週報", mail.Label1.Text)
        Assert.Equal("報告書をメール送信", mail.Text)
        ' The body ends each line with %0D%0A, including the last one.
        Assert.Equal("16日の週報%0D%0A", f.ThisMailstrBody)
    End Sub
End Class
