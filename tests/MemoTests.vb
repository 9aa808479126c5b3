''' <summary>The メモ作成 tab and the reminders of Form13.</summary>
Public Class MemoTests
    Implements IDisposable
    ''' <summary>
    ''' Each fact gets its own database file, so MemoTbl starts empty unless Memo writes to it.
    ''' </summary>
    Private ReadOnly db As String = NewDatabase()
    Private f As Form1

    Public Sub New()
        NewRegistry(db)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Sub Open()
        Start(f)
        ' TabPage3 holds the memo list, DataGridView3.
        f.TabControl1.SelectedTab = f.TabPage3
    End Sub

    Private Sub Memo(id As String, title As String, content As String, flag As Boolean)
        ' The fifth value is the flag, stored in MemoTbl's RFU column, as later facts read back.
        Row(db, "MemoTbl", id, "", title, content, flag, "", "", "", "")
    End Sub

    Private Function Reminders() As Form13()
        Return Application.OpenForms.OfType(Of Form13).ToArray()
    End Function

    <Fact>
    Public Sub ATitleAddsAMemoAndItsFlagAndContentAreSaved()
        Open()
        ' Row 0 is the new row. Setting cell 3 adds the memo, and cell 5 is the flag saved to RFU.
        f.DataGridView3.CurrentCell = f.DataGridView3.Rows(0).Cells(3)
        f.DataGridView3.Rows(0).Cells(3).Value = "買い物"
        f.DataGridView3.CurrentCell = f.DataGridView3.Rows(0).Cells(5)
        f.DataGridView3.Rows(0).Cells(5).Value = True
        f.TextBox4.Text = "牛乳"
        ' Leave saves TextBox4 as the current memo's Content, and Label33 shows its title.
        Raise(f.TextBox4, "Leave", EventArgs.Empty)
        Assert.Equal("買い物", Sql(db, "Select MemoName From MemoTbl"))
        Assert.Equal(True, Sql(db, "Select RFU From MemoTbl"))
        Assert.Equal("牛乳", Sql(db, "Select Content From MemoTbl"))
        Assert.Equal("買い物", f.Label33.Text)
        ' Row 1 is the next new row, so a second memo is added.
        TypeIn(f.DataGridView3, 1, 3, "会議")
        Assert.Equal(2L, Sql(db, "Select Count(*) From MemoTbl WHERE MemoName IN ('買い物', '会議')"))
    End Sub

    <Fact>
    Public Sub ContentTypedBeforeATitleWarnsOnceAndIsNotSaved()
        Memo("1", "買い物", "", False)
        Open()
        ' Row 1 is the untitled new row below the one memo.
        f.DataGridView3.CurrentCell = f.DataGridView3.Rows(1).Cells(3)
        Dim shown = Answering(
            Sub()
                ' Two changes to the text give one warning, and memo 1's Content stays empty.
                f.TextBox4.Text = "牛"
                f.TextBox4.Text = "牛乳"
                Raise(f.TextBox4, "Leave", EventArgs.Empty)
            End Sub)
        Assert.Equal({"最初にメモ標題から入力してください！"}, shown)
        Assert.Equal("", Sql(db, "Select Content From MemoTbl"))
    End Sub

    <Fact>
    Public Sub ContentTypedIntoTheEmptyListWarnsToo()
        Open()
        f.DataGridView3.CurrentCell = f.DataGridView3.Rows(0).Cells(3)
        ' Even with no memos, the warning comes on the text change itself, without Leave.
        Assert.Equal({"最初にメモ標題から入力してください！"}, Answering(Sub() f.TextBox4.Text = "牛乳"))
    End Sub

    <Fact>
    Public Sub AFlagTickedBeforeATitleIsSavedWithTheTitle()
        Memo("1", "買い物", "", False)
        Open()
        ' The flag is ticked on the untitled new row, then row 0 is clicked. No memo is stored
        ' yet, so the count is 1.
        Click(f.DataGridView3, 1, 5)
        Click(f.DataGridView3, 0, 3)
        Assert.Equal(1L, Sql(db, "Select Count(*) From MemoTbl"))
        ' Typing the title afterwards stores the memo with the flag ticked earlier.
        TypeIn(f.DataGridView3, 1, 3, "会議")
        Assert.Equal(True, Sql(db, "Select RFU From MemoTbl WHERE MemoName = '会議'"))
    End Sub

    <Fact>
    Public Sub ADeletedMemoGoesAfterYesAndComesBackAfterNo()
        Memo("1", "買い物", "", False)
        Memo("2", "会議", "", False)
        Open()
        ' No keeps 会議 in row 1. Yes on row 0 deletes 買い物 only.
        Assert.Equal({"メモ「会議」を削除しますか？"}, DeleteRow(f.DataGridView3, 1, DialogResult.No))
        Assert.Equal("会議", f.DataGridView3.Rows(1).Cells(3).Value)
        Dim shown = DeleteRow(f.DataGridView3, 0, DialogResult.Yes)
        Assert.Equal({"メモ「買い物」を削除しますか？"}, shown)
        Assert.Equal("会議", Sql(db, "Select MemoName From MemoTbl"))
    End Sub

    <Fact>
    Public Sub TheSelectedMemosGoToFileOutputAndTheShownOneToMail()
        Memo("1", "買い物", "牛乳" & vbCrLf & "卵", False)
        Memo("2", "会議", "10時", False)
        Open()
        f.DataGridView3.ClearSelection()
        ' With no memo selected, output is refused with one message.
        Assert.Equal({"ファイルに出力したいメモをメモ一覧上で指定してください！"}, Answering(Sub() f.Button13.PerformClick()))
        f.DataGridView3.Rows(0).Selected = True
        f.DataGridView3.Rows(1).Selected = True
        f.Button13.PerformClick()
        Dim out As Form14 = Application.OpenForms.OfType(Of Form14).Single()
        Assert.Equal("メモ内容のテキストファイル出力", out.Text)
        ' Each memo becomes ●, the title, CRLF, the content, then a blank line. Content line
        ' breaks are kept as CRLF.
        Assert.Equal("●買い物" & vbCrLf & "牛乳" & vbCrLf & "卵" & vbCrLf & vbCrLf & "●会議" & vbCrLf & "10時" & vbCrLf & vbCrLf, f.FileOutCnt)
        f.DataGridView3.CurrentCell = f.DataGridView3.Rows(0).Cells(3)
        ' Button1 mails the current memo. Answering takes whatever message comes before Form11
        ' opens.
        Answering(Sub() f.Button1.PerformClick())
        Dim mail As Form11 = Application.OpenForms.OfType(Of Form11).Single()
        Assert.Equal("メモをメール送信", mail.Text)
        Assert.Equal("件名：買い物", mail.Label1.Text)
        ' The subject is the memo title, and the body's CRLFs become %0D%0A with one more at the
        ' end.
        Assert.Equal("牛乳%0D%0A卵%0D%0A", f.ThisMailstrBody)
    End Sub

    <Fact>
    Public Sub AFlaggedMemoPopsUpAtTheStartAndItsEditsAreSaved()
        Memo("1", "買い物", "牛乳", True)
        Memo("2", "会議", "10時", False)
        Open()
        ' Only memo 1 is flagged, so exactly one Form13 is open after the start.
        Dim r As Form13 = Reminders().Single()
        Assert.Equal("買い物", r.TextBox1.Text)
        Assert.Equal("牛乳", r.TextBox4.Text)
        r.TextBox4.Text = "牛乳と卵"
        ' Each field is saved on its own Leave. The new title also reaches row 0 of the list.
        Raise(r.TextBox4, "Leave", EventArgs.Empty)
        r.TextBox1.Text = "スーパー"
        Raise(r.TextBox1, "Leave", EventArgs.Empty)
        Assert.Equal("牛乳と卵", Sql(db, "Select Content From MemoTbl WHERE MemoID = '1'"))
        Assert.Equal("スーパー", Sql(db, "Select MemoName From MemoTbl WHERE MemoID = '1'"))
        Assert.Equal("スーパー", f.DataGridView3.Rows(0).Cells(3).Value)
    End Sub

    <Fact>
    Public Sub DoneClearsTheFlagAndSeenOnlyCloses()
        Memo("1", "買い物", "", True)
        Memo("2", "会議", "", True)
        Open()
        Dim r As Form13() = Reminders()
        Assert.Equal(2, r.Length)
        ' Button1 clears memo 1's flag in MemoTbl and in the list's cell 5. Button2 closes 会議's
        ' reminder and leaves its flag set.
        r.Single(Function(x) x.TextBox1.Text = "買い物").Button1.PerformClick()
        r.Single(Function(x) x.TextBox1.Text = "会議").Button2.PerformClick()
        Assert.Empty(Reminders())
        Assert.Equal(False, Sql(db, "Select RFU From MemoTbl WHERE MemoID = '1'"))
        Assert.Equal(True, Sql(db, "Select RFU From MemoTbl WHERE MemoID = '2'"))
        Assert.Equal(False, f.DataGridView3.Rows(0).Cells(5).Value)
    End Sub

    <Fact>
    Public Sub AReminderClosesAfterSixtyIdleSecondsOrWhenItsFlagIsCleared()
        Memo("1", "買い物", "", True)
        Memo("2", "会議", "", True)
        Open()
        Dim r As Form13() = Reminders()
        ' Fifty-nine Tick events leave the first reminder open, and the sixtieth hides it.
        For i As Integer = 1 To 59
            Raise(r(0).Timer1, "Tick", EventArgs.Empty)
        Next
        Assert.True(r(0).Visible)
        Raise(r(0).Timer1, "Tick", EventArgs.Empty)
        Assert.False(r(0).Visible)
        f.DataGridView3.CurrentCell = f.DataGridView3.Rows(1).Cells(5)
        ' Clearing the flag in the list makes the second reminder's next Tick hide it.
        f.DataGridView3.Rows(1).Cells(5).Value = False
        Raise(r(1).Timer1, "Tick", EventArgs.Empty)
        Assert.False(r(1).Visible)
    End Sub
End Class
