''' <summary>The フォーマット管理 tab.</summary>
Public Class FormatTests
    Implements IDisposable
    ''' <summary>
    ''' Each fact gets a new class instance, so each fact also gets its own database file and never
    ''' sees another fact's FrmtTbl rows.
    ''' </summary>
    Private ReadOnly db As String = NewDatabase()
    Private f As Form1

    Public Sub New()
        ' This runs before any fact body, so the settings built from db are in place before Open
        ' starts the program.
        NewRegistry(db)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Sub Open()
        ' Every fact that asserts on seeded rows writes them with Row or Formats before calling
        ' this.
        Start(f)
        f.TabControl1.SelectedTab = f.TabPage5
    End Sub

    Private Sub Formats(ParamArray names As String())
        ' The FrmtID is the 1-based position as text, so Formats("日報A", "Weekly") stores IDs "1"
        ' and "2", which later facts query by FrmtID. The name is the third value.
        For i As Integer = 0 To names.Length - 1
            Row(db, "FrmtTbl", (i + 1).ToString(), "", names(i), "", "", "", "", "", "", "", "", "")
        Next
    End Sub

    ''' <summary>Types a name into the grid and commits it with Return, as a user does.</summary>
    Private Sub Enter(row As Integer, text As String)
        ' Cell 3 is the format-name column, the one every fact reads back. The commit goes through
        ' the Return key rather than a direct Value assignment.
        f.DataGridView5.CurrentCell = f.DataGridView5.Rows(row).Cells(3)
        f.DataGridView5.BeginEdit(True)
        f.DataGridView5.EditingControl.Text = text
        Press(f.DataGridView5.EditingControl, Keys.Return)
    End Sub

    Private Function Name(row As Integer, text As String) As List(Of String)
        ' The cell is made current before the value is set, so the edit lands on that row.
        ' DoEvents lets its handlers run inside Answering, which collects any messages they show.
        f.DataGridView5.CurrentCell = f.DataGridView5.Rows(row).Cells(3)
        Return Answering(Sub()
                             f.DataGridView5.Rows(row).Cells(3).Value = text
                             Application.DoEvents()
                         End Sub)
    End Function

    <Fact>
    Public Sub NamesAddFormatsToBothListsAndARenameIsCarriedIntoTheReports()
        ' Both tables name 日報 before any format exists, so renaming row 0 later shows whether the
        ' rename reaches both tables.
        Row(db, "NippoTbl", "1", "", "2026/12/15", "報告", "日報", "", "", "", "", "")
        Row(db, "GeppoTbl", "1", "", "2026/12", "月報", "日報", "", "", "", "", "")
        Open()
        ' Naming the empty new row adds a format without a message. ComboBox3 lists the same names
        ' after a leading 全ての報告書 entry.
        Assert.Empty(Name(0, "日報"))
        Assert.Equal({"日報"}, f.ComboBox1.Items.Cast(Of String))
        Assert.Equal({"全ての報告書", "日報"}, f.ComboBox3.Items.Cast(Of String))
        ' Renaming the same row keeps FrmtTbl at one row and rewrites UsedFrmt in NippoTbl.
        Assert.Empty(Name(0, "業務日報"))
        Assert.Equal({"業務日報"}, f.ComboBox1.Items.Cast(Of String))
        Assert.Equal(1L, Sql(db, "Select Count(*) From FrmtTbl"))
        Assert.Equal("業務日報", Sql(db, "Select UsedFrmt From NippoTbl"))
        ' Row 1 is the new row below the first format, so this adds a second format.
        TypeIn(f.DataGridView5, 1, 3, "週報")
        Assert.Equal({"業務日報", "週報"}, f.ComboBox1.Items.Cast(Of String))
        Assert.Equal("業務日報", Sql(db, "Select UsedFrmt From GeppoTbl"))
    End Sub

    <Fact>
    Public Sub ARenameCommittedWithReturnIsSavedAndTheProgramRunsOn()
        Formats("日報A", "Weekly")
        Open()
        ' With two formats seeded, row 0 is FrmtID 1, so the committed name is read back by that
        ' ID.
        Enter(0, "Daily")
        Assert.Equal("Daily", Sql(db, "Select FrmtName From FrmtTbl WHERE FrmtID = '1'"))
        Assert.Equal("Daily", f.DataGridView5.Rows(0).Cells(3).Value)
        Assert.Equal({"Daily", "Weekly"}, f.ComboBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub AnEmptyOrDuplicateNameIsRefused()
        Row(db, "FrmtTbl", "1", "", "日報", "", "", "", "", "", "", "", "", "")
        Row(db, "FrmtTbl", "2", "", "週報", "", "", "", "", "", "", "", "", "")
        Open()
        ' An empty name and then a name another row already has are each refused with one message,
        ' and row 2's stored name stays unchanged.
        Assert.Equal({"フォーマット名を入力して下さい！"}, Name(1, ""))
        Assert.Equal({"フォーマット名が重複しています。他のフォーマット名とは異なった名前を入力して下さい！"}, Name(1, "日報"))
        Assert.Equal("週報", Sql(db, "Select FrmtName From FrmtTbl WHERE FrmtID = '2'"))
    End Sub

    <Fact>
    Public Sub TheTemplateOfAFormatJustAddedIsSavedIntoItAtEachEdit()
        Formats("日報A", "Weekly")
        Open()
        ' Two formats are seeded, so row 2 is the new row and this adds a third format, which
        ' Label18 then shows.
        Enter(2, "Monthly")
        Assert.Equal("Monthly", f.Label18.Text)
        ' Two passes prove that each Leave overwrites the new format's Content, not only the first
        ' one.
        For Each template As String In {"■#YYYY/MM# の月報", "■#YYYY/MM# の月報（改）"}
            Assert.Empty(Answering(Sub()
                                       f.TextBox11.Text = template
                                       Raise(f.TextBox11, "Leave", EventArgs.Empty)
                                   End Sub))
            Assert.Equal(template, Sql(db, "Select Content From FrmtTbl WHERE FrmtName = 'Monthly'"))
        Next
        ' The template goes only to the new format, so format 1's Content stays empty.
        Assert.Equal("", Sql(db, "Select Content From FrmtTbl WHERE FrmtID = '1'"))
    End Sub

    <Fact>
    Public Sub ATemplateTypedBeforeTheFirstFormatIsNamedWarns()
        Open()
        Dim shown = Answering(Sub()
                                  f.TextBox11.Text = "■#YYYY/MM/DD#"
                                  Raise(f.TextBox11, "Leave", EventArgs.Empty)
                              End Sub)
        Assert.Equal({"最初にフォーマット名から入力してください！"}, shown)
    End Sub

    <Fact>
    Public Sub ADeletedFormatGoesAfterYes()
        Row(db, "FrmtTbl", "1", "", "日報", "", "", "", "", "", "", "", "", "")
        Row(db, "FrmtTbl", "2", "", "週報", "", "", "", "", "", "", "", "", "")
        Open()
        ' After No, the grid still has 3 rows: two formats plus the new row.
        Assert.Equal({"フォーマット「日報」を使用している報告書が参照できなくなります。フォーマット「日報」を削除しますか？"}, DeleteRow(f.DataGridView5, 0, DialogResult.No))
        Assert.Equal(3, f.DataGridView5.RowCount)
        DeleteRow(f.DataGridView5, 0, DialogResult.Yes)
        Assert.Equal("週報", Sql(db, "Select FrmtName From FrmtTbl"))
        Assert.Equal({"週報"}, f.ComboBox1.Items.Cast(Of String))
        Assert.Equal({"全ての報告書", "週報"}, f.ComboBox3.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub AnotherDatabaseIsPickedStoredAndEveryViewReloaded()
        Dim other As String = NewDatabase()
        Row(other, "FrmtTbl", "1", "", "他の日報", "", "", "", "", "", "", "", "", "")
        Formats("日報", "週報")
        Open()
        ' Row 1 is made current first. After the reload, row 0 must show the other file's only
        ' format.
        f.DataGridView5.CurrentCell = f.DataGridView5.Rows(1).Cells(3)
        ' The open dialog is answered with the other database's path.
        Dim shown = Answering(Sub() f.Button8.PerformClick(), ChooseFile(f.OpenFileDialog1, other))
        Assert.Equal({"活動管理帳情報の格納パス設定が完了しました。"}, shown)
        Assert.Equal(other, Setting("ActInfoPath"))
        Assert.Equal(other, f.TextBox3.Text)
        Assert.Equal("他の日報", f.DataGridView5.Rows(0).Cells(3).Value)
        Assert.Equal({"他の日報"}, f.ComboBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub AFileThatIsNoDatabaseShowsTheOpenError()
        ' A unique temporary name with an .mdb extension holds plain text. OleDbConnection.Open's
        ' schema query fails on it, so the error surfaces when the file is opened.
        Dim bad As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
        IO.File.WriteAllText(bad, "これはデータベースではありません。")
        Open()
        Dim shown = Answering(Sub() f.Button8.PerformClick(), ChooseFile(f.OpenFileDialog1, bad))
        ' Two messages appear. Only the second, the open error, is checked.
        Assert.Equal(2, shown.Count)
        Assert.StartsWith("データベースオープンエラー：", shown(1))
    End Sub
End Class
