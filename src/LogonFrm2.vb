''' <summary>
''' Changes the logon. Form1 sets TextBox1, NowUserID and KyuPassWord from the registry; only the
''' current password lets the ID in TextBox1 and a new password be stored. An emptied ID turns
''' logon off. Cancel stores nothing.
''' </summary>
Public Class LogonFrm2
    Public NowUserID As String = ""
    Public KyuPassWord As String = ""

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox2.Text <> KyuPassWord Then
            MessageBox.Show("現在のパスワードが正しくありません！", "活動管理帳")
            Exit Sub
        End If
        If TextBox1.Text = "" Then
            TextBox3.Text = ""
            TextBox4.Text = ""
        End If
        If LogonFrm.LogonSave(TextBox1.Text, TextBox3.Text, TextBox4.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
