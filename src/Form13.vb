' Shows one memo from MemoTbl for editing in a form that closes itself. Load copies the memo text
' and name from Form1 into TextBox4 and TextBox1 while the self-change flags are raised, so those
' assignments do not count as edits, and it takes the memo ID from Form1.ThisMemoID. A one-second
' timer counts idle ticks and closes the form at 60. On each tick it also rechecks the memo row
' and closes the form when the row's fifth column is False. Typing marks a save as pending, and
' leaving the box writes the text with a timestamp, then refreshes Form1's memo grid.
Imports System.Data.OleDb

Public Class Form13
    Private Com As OleDbCommand
    ''' <summary>
    ''' Counts timer ticks since the last edit, so 60 means about a minute without typing.
    ''' </summary>
    Private LoopCnt As Integer = 0
    Private ThisMemoID As String = "" '現在処理中のメモID
    Private SelfChngSign As Integer = 0 'TextBox4自身での変更であれば１、アプリでの変更であれば０
    Private TxtChngSign As Integer = 0 'TextBox4での変更であれば１
    Private SelfChngSignH As Integer = 0 'TextBox1自身での変更であれば１、アプリでの変更であれば０
    Private TxtChngSignH As Integer = 0 'TextBox1での変更であれば１

    Private Sub Form13_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Raising the flag makes the TextChanged event caused by this assignment return early, so
        ' no save is marked pending.
        Me.SelfChngSign = 1
        Me.TextBox4.Text = Form1.FukiDasiMemo
        Me.SelfChngSign = 0

        Me.SelfChngSignH = 1
        Me.TextBox1.Text = Form1.FukiDasiMemoName
        Me.SelfChngSignH = 0

        Me.Timer1.Interval = 1000 '１秒
        ' Tick runs on the UI thread, so the first tick comes only after Load returns and
        ' ThisMemoID has been set.
        Me.Timer1.Enabled = True

        Me.ThisMemoID = Form1.ThisMemoID

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        Dim strBun As String
        Dim rd As OleDbDataReader

        Me.LoopCnt = Me.LoopCnt + 1

        ' Close does not leave this handler, so the query below still runs on this tick.
        If Me.LoopCnt = 60 Then
            Me.Close()
        End If


        strBun = "Select * From MemoTbl WHERE MemoID = ?"

        Try
            Com = New OleDbCommand(strBun, Form1.cn)
            ' OleDb binds the ? placeholders by position, so the parameter name is ignored and the
            ' order must match.
            Com.Parameters.AddWithValue("@MemoID", Me.ThisMemoID)
            rd = Com.ExecuteReader()

        Catch ex As Exception
            ' A failed query closes the form without a message.
            Me.Close()
            Exit Sub
        End Try

        While rd.Read()

            ' The form closes as soon as any matching row has False in column index 4.
            If rd.GetValue(4) = False Then '実施済フラグ
                rd.Close()
                Me.Close()
                Exit Sub
            End If
        End While

        rd.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Dim RFU As Boolean = False

        ' The Boolean concatenates as text, giving for example "UPDATE MemoTbl SET RFU = False
        ' WHERE MemoID = '7'", which is handed to Form1 through SQLBun.
        Form1.SQLBun = "UPDATE MemoTbl SET RFU = " & RFU & " WHERE MemoID = '" & Me.ThisMemoID & "'"

        Form1.RInfoDBAccess()
        Form1.MemoDGV3Disp()

        Me.Close()

    End Sub

    Private Sub TextBox4_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox4.TextChanged

        If Me.SelfChngSign = 1 Then
            Exit Sub
        End If

        ' Typing restarts the idle count, so the form stays open while it is being edited.
        Me.LoopCnt = 0

        Me.TxtChngSign = 1

    End Sub

    Private Sub TextBox4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Leave

        Dim Dtime As String
        Dim strMemo As String

        ' The flag is cleared before saving, so a failed save is not retried on the next Leave
        ' unless the user types again.
        If Me.TxtChngSign = 1 Then

            Me.TxtChngSign = 0

            strMemo = Me.TextBox4.Text

            ' Stored as minute-precision text in year/month/day hour:minute form.
            Dtime = DateTime.Now.ToString("yyyy/MM/dd HH:mm")

            Try
                Com = New OleDbCommand("UPDATE MemoTbl SET SKTime = ? , Content = ? WHERE MemoID = ?", Form1.cn)
                Com.Parameters.AddWithValue("@SKTime", Dtime)
                Com.Parameters.AddWithValue("@Content", strMemo)
                Com.Parameters.AddWithValue("@MemoID", Me.ThisMemoID)
                Com.ExecuteNonQuery()
            Catch ex As Exception
                ' On failure the memo grid on Form1 is not refreshed.
                MessageBox.Show(ex.Message, "活動管理帳")
                Exit Sub
            End Try
            Form1.MemoDGV3Disp()

        End If

    End Sub

    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged

        If Me.SelfChngSignH = 1 Then
            Exit Sub
        End If

        Me.TxtChngSignH = 1

        Me.LoopCnt = 0

    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave

        Dim Dtime As String
        Dim strMemo As String

        ' Mirrors the TextBox4 save, but writes MemoName from TextBox1 using its own pending flag.
        If Me.TxtChngSignH = 1 Then

            Me.TxtChngSignH = 0

            strMemo = Me.TextBox1.Text

            Dtime = DateTime.Now.ToString("yyyy/MM/dd HH:mm")

            Try
                Com = New OleDbCommand("UPDATE MemoTbl SET SKTime = ? , MemoName = ? WHERE MemoID = ?", Form1.cn)
                Com.Parameters.AddWithValue("@SKTime", Dtime)
                Com.Parameters.AddWithValue("@MemoName", strMemo)
                Com.Parameters.AddWithValue("@MemoID", Me.ThisMemoID)
                Com.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "活動管理帳")
                Exit Sub
            End Try
            Form1.MemoDGV3Disp()

        End If

    End Sub

End Class
