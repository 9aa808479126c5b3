''' <summary>ﾒｰﾙｱﾄﾞﾚｽ登録 (Form9), mail sending (Form11) and the help windows.</summary>
Public Class MailTests
    Implements IDisposable
    Private ReadOnly db As String = NewDatabase()
    Private f As Form1

    Public Sub New()
        NewRegistry(db)
        ' Every fact starts the program in its constructor, before any address rows are written.
        Start(f)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Function OpenAddresses() As Form9
        f.TabControl1.SelectedTab = f.TabPage5
        ' Button17 on TabPage5 opens Form9, which must be the only one open for Single.
        f.Button17.PerformClick()
        Return Application.OpenForms.OfType(Of Form9).Single()
    End Function

    Private Sub Address(srno As String, ad As String)
        ' IF NOT EXISTS lets repeated calls share one table. Only the first call creates it, and
        ' each call adds a row.
        Sql(db, "Create Table IF NOT EXISTS MailAdTbl(Srno TEXT(50), MailAd TEXT(255), RFU MEMO, RFU2 TEXT(50))")
        Row(db, "MailAdTbl", srno, ad, "", "")
    End Sub

    <Fact>
    Public Sub TheAddressTableIsCreatedAndAnAddressTypedIsAddedAndEdited()
        Dim w As Form9 = OpenAddresses()
        ' Opening Form9 on a new database leaves an empty MailAdTbl that can be counted.
        Assert.Equal(0L, Sql(db, "Select Count(*) From MailAdTbl"))
        TypeIn(w.DataGridView5, 0, 2, "taro@example.jp")
        Assert.Equal("taro@example.jp", Sql(db, "Select MailAd From MailAdTbl"))
        ' Typing again on row 0 edits the same address, so the table stays at one row.
        TypeIn(w.DataGridView5, 0, 2, "jiro@example.jp")
        Assert.Equal("jiro@example.jp", Sql(db, "Select MailAd From MailAdTbl"))
        Assert.Equal(1L, Sql(db, "Select Count(*) From MailAdTbl"))
    End Sub

    <Fact>
    Public Sub AddressesAreNumberedToTheWidthOfTheCountAndDeletedAfterYes()
        ' These are ten addresses with Srno 10 to 19.
        For i As Integer = 10 To 19
            Address(i.ToString(), "user" & i & "@example.jp")
        Next
        Dim w As Form9 = OpenAddresses()
        ' Numbers are padded to the width of the count: ten rows give width 2, so row 0 shows " 1"
        ' and row 9 shows "10".
        Assert.Equal(" 1", w.DataGridView5.Rows(0).Cells(1).Value)
        Assert.Equal("10", w.DataGridView5.Rows(9).Cells(1).Value)
        Assert.Equal({"サイトMailAd「user10@example.jp」を削除しますか？"}, DeleteRow(w.DataGridView5, 0, DialogResult.No))
        ' Eleven rows remain: the ten addresses plus the new row.
        Assert.Equal(11, w.DataGridView5.RowCount)
        ' The question's reader is closed, so the file takes another writer.
        Sql(db, "UPDATE MailAdTbl SET RFU2 = ''")
        ' Yes deletes only the Srno 10 row, leaving nine.
        DeleteRow(w.DataGridView5, 0, DialogResult.Yes)
        Assert.Equal(0L, Sql(db, "Select Count(*) From MailAdTbl WHERE Srno = '10'"))
        Assert.Equal(9L, Sql(db, "Select Count(*) From MailAdTbl"))
    End Sub

    <Fact>
    Public Sub TheMailWindowRefusesThePlaceholderAndRemembersTheAddressChosen()
        ' These are inserted as Srno 2, then Srno 1. The combo lists the Srno 1 address first, so
        ' it follows Srno rather than insertion order.
        Address("2", "b@example.jp")
        Address("1", "z@example.jp")
        f.TextBox10.Text = "一行目" & vbCrLf & "二行目"
        f.Button16.PerformClick()
        Dim mail As Form11 = Application.OpenForms.OfType(Of Form11).Single()
        Assert.Equal({"z@example.jp", "b@example.jp"}, mail.ComboBox1.Items.Cast(Of String))
        Assert.Equal("件名：" & f.Label16.Text, mail.Label1.Text)
        ' Each CRLF becomes %0D%0A, and one more is appended at the end.
        Assert.Equal("一行目%0D%0A二行目%0D%0A", f.ThisMailstrBody)
        ' Sending with no address chosen is refused.
        Assert.Equal({"宛先メールアドレスを選択して下さい！"}, Answering(Sub() mail.Button1.PerformClick()))
        mail.ComboBox1.SelectedIndex = 1
        ' The send request fails with a message naming the chosen address, and the window is
        ' hidden anyway.
        Assert.Equal({"b@example.jpへのメール送信要求ができませんでした！"}, Answering(Sub() mail.Button1.PerformClick()))
        Assert.False(mail.Visible)
        f.Button16.PerformClick()
        ' Reopening the window selects the address chosen last time.
        Assert.Equal("b@example.jp", Application.OpenForms.OfType(Of Form11).Single().ComboBox1.Text)
    End Sub

    <Fact>
    Public Sub EachHelpButtonOpensItsHelpWindow()
        ' Each help window must be closed by its Button1 before the next opens, so Single always
        ' finds exactly one Form10.
        Dim help = Sub(page As TabPage, button As Button, title As String)
                       f.TabControl1.SelectedTab = page
                       button.PerformClick()
                       Dim h As Form10 = Application.OpenForms.OfType(Of Form10).Single()
                       Assert.Equal(title, h.Text)
                       Assert.Contains("【", h.TextBox1.Text)
                       h.Button1.PerformClick()
                       Assert.Empty(Application.OpenForms.OfType(Of Form10))
                   End Sub
        help(f.TabPage1, f.Button2, "報告書作成操作の説明")
        help(f.TabPage2, f.Button19, "報告書一覧操作の説明")
        help(f.TabPage5, f.Button9, "フォーマット管理操作の説明")
        help(f.TabPage3, f.Button12, "メモ作成操作の説明")
        ' The address window's own help button also opens Form10, with its own title.
        help(f.TabPage5, OpenAddresses().Button2, "宛先メールアドレス登録操作の説明")
    End Sub
End Class
