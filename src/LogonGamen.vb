''' <summary>
''' Logon at start. Form1_Load fills TextBox1 with the stored UserID; only that ID with the stored
''' password closes the window with OK. Cancel closes it with Cancel, and the program ends.
''' </summary>
Public Class LogonGamen

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox1.Text <> Form1.UserID Or TextBox2.Text <> Form1.PassWord Then
            MessageBox.Show("ユーザーIDまたはパスワードが正しくありません！", "活動管理帳")
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
