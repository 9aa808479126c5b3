Imports Microsoft.Win32

''' <summary>
''' Turns logon on: a user ID and a password entered twice are stored as UserID and PassWord,
''' which Form1_Load then asks for through LogonGamen. Cancel stores nothing.
''' </summary>
Public Class LogonFrm

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MessageBox.Show("ユーザーIDを入力して下さい！", "活動管理帳")
            Exit Sub
        End If
        If LogonSave(TextBox1.Text, TextBox2.Text, TextBox3.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Stores the logon under the program's registry key. For a non-empty ID the password must not
    ''' be empty and must match its confirmation, or nothing is stored and False is returned. An
    ''' empty ID is stored with an empty password, which Form1_Load reads as no logon.
    ''' </summary>
    Public Shared Function LogonSave(ByVal UserID As String, ByVal PassWord As String, ByVal PassWord2 As String) As Boolean
        If UserID <> "" Then
            If PassWord = "" Then
                MessageBox.Show("パスワードを入力して下さい！", "活動管理帳")
                Return False
            End If
            If PassWord <> PassWord2 Then
                MessageBox.Show("確認用のパスワードが一致しません！", "活動管理帳")
                Return False
            End If
        End If

        Dim RKan As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Belbevan\ActKanriTyo")
        RKan.SetValue("UserID", UserID)
        RKan.SetValue("PassWord", PassWord)
        RKan.Close()
        MessageBox.Show("ログオン設定を保存しました。次回の起動から有効になります。", "活動管理帳")
        Return True
    End Function
End Class
