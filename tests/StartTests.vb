Imports Microsoft.Win32

''' <summary>The start: licence, logon and the database.</summary>
Public Class StartTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub StartLoadsEveryViewFromANewDatabase()
        ' A new licensed key pointing at a database with no seeded rows.
        NewRegistry(NewDatabase())
        Dim f As Form1 = Nothing
        ' No messages come up on a normal start.
        Assert.Empty(Start(f))
        Assert.True(f.Visible)
        Assert.Equal(4, f.TabControl1.TabCount)
        Assert.Equal("全ての報告書", f.ComboBox3.Text)
        Assert.Equal(2, f.DataGridView5.RowCount)
        Assert.Equal("報告書作成：カレンダークリック→フォーマット呼出→報告書入力↓", f.Label16.Text)
    End Sub

    <Fact>
    Public Sub LicenceFormRefusesAWrongNumberAndStoresTheRightOne()
        ' With the key gone there is no licence, so Start meets LINOFrm first.
        Registry.CurrentUser.DeleteSubKeyTree(Key, False)
        Dim f As Form1 = Nothing
        Dim stored As String = ""
        Dim shown = Start(f, New Action(Of Form)(
            Sub(d)
                Dim l As LINOFrm = DirectCast(d, LINOFrm)
                l.TextBox1.Text = "KtD9M2Pw0x"
                ' The first number differs from the accepted one only in the case of its last
                ' character; it is refused and nothing is stored yet.
                l.Button1.PerformClick()
                stored = Setting("LI-No")
                l.TextBox1.Text = "KtD9M2Pw0X"
                l.Button1.PerformClick()
            End Sub))
        Assert.Equal("ライセンス番号が正しくありません！", shown(0))
        Assert.Null(stored)
        Assert.Equal("KtD9M2Pw0X", Setting("LI-No"))
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub CancelOnTheLicenceFormEndsTheProgram()
        Registry.CurrentUser.DeleteSubKeyTree(Key, False)
        Dim f As Form1 = Nothing
        ' Cancelling the licence form leaves the main window hidden and KigenGire set to KikanEnd,
        ' with no licence stored.
        Start(f, New Action(Of Form)(Sub(d) DirectCast(d, LINOFrm).Button2.PerformClick()))
        Assert.False(f.Visible)
        Assert.Equal("KikanEnd", f.KigenGire)
        Assert.Null(Setting("LI-No"))
    End Sub

    <Fact>
    Public Sub LogonRefusesAWrongPasswordAndTakesTheStoredOne()
        NewRegistry(NewDatabase())
        ' The stored user ID is prefilled on the logon form; one wrong password gives exactly one
        ' message before the right one passes.
        Setting("UserID") = "taro"
        Setting("PassWord") = "himitsu"
        Dim f As Form1 = Nothing
        Dim shown = Start(f, New Action(Of Form)(
            Sub(d)
                Dim l As LogonGamen = DirectCast(d, LogonGamen)
                Assert.Equal("taro", l.TextBox1.Text)
                l.TextBox2.Text = "himitsu2"
                l.Button1.PerformClick()
                l.TextBox2.Text = "himitsu"
                l.Button1.PerformClick()
            End Sub))
        Assert.Equal({"ユーザーIDまたはパスワードが正しくありません！"}, shown)
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub CancelOnTheLogonFormEndsTheProgram()
        NewRegistry(NewDatabase())
        Setting("UserID") = "taro"
        Dim f As Form1 = Nothing
        ' Cancelling the logon form leaves the main window hidden.
        Start(f, New Action(Of Form)(Sub(d) DirectCast(d, LogonGamen).Button2.PerformClick()))
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub ADatabaseThatCannotBeOpenedShowsTheOpenErrorAndAnotherLoadsWithoutAQuestion()
        ' A path in a missing folder makes the open fail, yet the window still shows, with a
        ' single error message.
        NewRegistry("/tmp/no-such-folder/ActInfo.mdb")
        Dim f As Form1 = Nothing
        Dim shown = Start(f)
        Assert.StartsWith("データベースオープンエラー：", shown.Single())
        Assert.True(f.Visible)
        Dim db As String = NewDatabase()
        Row(db, "FrmtTbl", "1", "", "日報", "", "", "", "", "", "", "", "", "")
        Row(db, "FrmtTbl", "2", "", "週報", "", "", "", "", "", "", "", "", "")
        f.TabControl1.SelectedTab = f.TabPage5
        ' Button8 opens OpenFileDialog1, and ChooseFile types the new path and confirms; the only
        ' message is the completion notice, with no question first.
        shown = Answering(Sub() f.Button8.PerformClick(), ChooseFile(f.OpenFileDialog1, db))
        Assert.Equal({"活動管理帳情報の格納パス設定が完了しました。"}, shown)
        Assert.Equal(2L, Sql(db, "Select Count(*) From FrmtTbl"))
        ' The grid reloads from the new file; its third row, past the two stored formats, has no
        ' value in that column.
        Assert.Equal({"日報", "週報", Nothing}, f.DataGridView5.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(3).Value))
    End Sub
End Class
