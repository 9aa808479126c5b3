Imports Microsoft.Win32

''' <summary>
''' Asks for the LI-No that Form1_Load checks. Only that number is accepted; it is stored under the
''' program's registry key and the window closes with OK. Closed any other way, it sets
''' Form1.KigenGire so that the main window, closing at once, saves nothing.
''' </summary>
Public Class LINOFrm

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox1.Text <> "KtD9M2Pw0X" Then
            MessageBox.Show("ライセンス番号が正しくありません！", "活動管理帳")
            Exit Sub
        End If

        Dim RKan As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Belbevan\ActKanriTyo")
        RKan.SetValue("LI-No", TextBox1.Text)
        RKan.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub LINOFrm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            Form1.KigenGire = "KikanEnd"
        End If
    End Sub
End Class
