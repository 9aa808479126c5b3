''' <summary>
''' Writes the reports or memos that Form1 put in FileOutTiTle and FileOutCnt to a text file.
''' </summary>
Public Class Form14
    Private FileOutCnt As String

    Private Sub Form14_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Kept here, since the next ファイル出力 overwrites Form1's copy.
        FileOutCnt = Form1.FileOutCnt
        Me.Text = Form1.FileOutTiTle
        TextBox1.Text = FileOutCnt
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Try
            System.IO.File.WriteAllText(SaveFileDialog1.FileName, FileOutCnt)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "活動管理帳")
            Exit Sub
        End Try
        MessageBox.Show(SaveFileDialog1.FileName & "に出力しました。", "活動管理帳")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
