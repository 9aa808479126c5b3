''' <summary>ログオン設定: LogonFrm and LogonFrm2, as the next start's LogonGamen sees them.</summary>
Public Class LogonTests
    Implements IDisposable
    Private f As Form1

    Public Sub New()
        ' Each fact starts with its own empty database and settings.
        NewRegistry(NewDatabase())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>Restarts the program and answers its logon with the password; returns the messages.</summary>
    Private Function Restart(password As String) As List(Of String)
        ' f is Nothing on the first call, hence the null-conditional close of the previous
        ' instance.
        f?.Close()
        ' Only the password is typed. LogonGamen's TextBox1 arrives filled with the stored user
        ' ID.
        Dim shown = Start(f, New Action(Of Form)(
            Sub(d)
                DirectCast(d, LogonGamen).TextBox2.Text = password
                DirectCast(d, LogonGamen).Button1.PerformClick()
            End Sub))
        f.TabControl1.SelectedTab = f.TabPage5
        Return shown
    End Function

    Private Function Change(current As String, id As String, password As String) As List(Of String)
        ' Both new-password boxes get the same value. If OK leaves LogonFrm2 open, as on a wrong
        ' current password, Cancel closes it so the call can return.
        Return Answering(Sub() f.Button14.PerformClick(), New Action(Of Form)(
            Sub(d)
                Dim l As LogonFrm2 = DirectCast(d, LogonFrm2)
                Assert.Equal("taro", l.TextBox1.Text)
                l.TextBox1.Text = id
                l.TextBox2.Text = current
                l.TextBox3.Text = password
                l.TextBox4.Text = password
                l.Button1.PerformClick()
                If l.Visible Then l.Button2.PerformClick()
            End Sub))
    End Function

    <Fact>
    Public Sub LogonTurnedOnIsAskedForAtTheNextStart()
        Start(f)
        f.TabControl1.SelectedTab = f.TabPage5
        ' Yes turns logon on. The first OK fails on the mismatched confirmation, and the second
        ' stores the ID and password.
        Dim shown = Answering(Sub() f.Button14.PerformClick(), DialogResult.Yes, New Action(Of Form)(
            Sub(d)
                Dim l As LogonFrm = DirectCast(d, LogonFrm)
                l.TextBox1.Text = "taro"
                l.TextBox2.Text = "himitsu"
                l.TextBox3.Text = "himitsu2"
                l.Button1.PerformClick()
                l.TextBox3.Text = "himitsu"
                l.Button1.PerformClick()
            End Sub))
        Assert.Equal({"活動管理帳のログオン機能を使用にしますか？", "確認用のパスワードが一致しません！", "ログオン設定を保存しました。次回の起動から有効になります。"}, shown)
        ' An empty message list means the right password let the program start without complaint.
        Assert.Empty(Restart("himitsu"))
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub AChangeNeedsTheCurrentPasswordAndTakesEffectAtTheNextStart()
        Setting("UserID") = "taro"
        Setting("PassWord") = "himitsu"
        Restart("himitsu")
        ' A wrong current password shows one message, and the stored ID and password stay as they
        ' were.
        Assert.Equal("現在のパスワードが正しくありません！", Change("himitsu2", "jiro", "aikotoba")(0))
        Assert.Equal("taro", Setting("UserID"))
        Assert.Equal("himitsu", Setting("PassWord"))
        Change("himitsu", "taro", "aikotoba")
        ' After the change the old password is refused, and the main window is not shown.
        Assert.Equal({"ユーザーIDまたはパスワードが正しくありません！"}, Restart("himitsu"))
        Assert.False(f.Visible)
        Assert.Empty(Restart("aikotoba"))
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub AnEmptiedIdTurnsLogonOff()
        Setting("UserID") = "taro"
        Setting("PassWord") = "himitsu"
        Restart("himitsu")
        ' LogonFrm2 clears both password boxes for an empty ID, so LogonSave stores an empty ID
        ' and password.
        Change("himitsu", "", "")
        f.Close()
        ' Starting with no dialog handler shows no message, so no logon window was asked for.
        Assert.Empty(Start(f))
        Assert.True(f.Visible)
    End Sub
End Class
