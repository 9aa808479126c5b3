' Lets the user choose a recipient address and passes a prepared mail to the system's default mail
' handler through a mailto URI. On load it shows Form1's subject in Label1 and sets the window
' title from Form1.ThisMailShubetu. It then fills the combo box from MailAdTbl and preselects the
' address remembered in Form1.MailAdByUser. Picking an address writes it back to
' Form1.MailAdByUser, so the next opening starts with it. Button1 builds the URI from Form1's
' subject and body, and both buttons close the form.
Imports System.Data.OleDb

Public Class Form11
    Private Com As OleDbCommand

    Private Sub Form11_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Label1.Text = "件名：" & Form1.ThisMailstrSubject
        Me.Text = Form1.ThisMailShubetu
        Me.SetUserMailAd()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The placeholder prompt is still showing when no address was picked or remembered, so
        ' sending is refused.
        If Me.ComboBox1.Text = "宛先メールアドレス選択" Then
            MessageBox.Show("宛先メールアドレスを選択して下さい！", "活動管理帳")
            Exit Sub
        End If

        Dim strBody As String
        Dim strSubject As String

        strBody = Form1.ThisMailstrBody
        strSubject = Form1.ThisMailstrSubject

        ' For example, EscapeDataString turns an encoded break in the body into %250D%250A, and
        ' the Replace restores it to %0D%0A.
        Try
            ' Subject and body are percent-encoded; the body's line breaks come already encoded as %0D%0A.
            System.Diagnostics.Process.Start("mailto:" + Me.ComboBox1.Text + "?subject=" + Uri.EscapeDataString(strSubject) + "&body=" + Uri.EscapeDataString(strBody).Replace("%250D%250A", "%0D%0A"))
        Catch ex As Exception
            ' If Process.Start fails, for instance because no mailto handler is registered, only
            ' this message is shown and the form still closes.
            MessageBox.Show(Me.ComboBox1.Text + "へのメール送信要求ができませんでした！", "活動管理帳")
        End Try

        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub SetUserMailAd()

        Dim strSqlBun As String
        Dim rd As OleDbDataReader

        Me.ComboBox1.Items.Clear()

        ' An empty remembered address falls back to the placeholder prompt that Button1_Click
        ' checks for.
        If Form1.MailAdByUser = "" Then
            Me.ComboBox1.Text = "宛先メールアドレス選択"
        Else
            Me.ComboBox1.Text = Form1.MailAdByUser
        End If

        strSqlBun = "Select * From MailAdTbl ORDER BY Srno ASC"

        Try
            ' The query runs on the shared connection Form1.cn, which must already be open for
            ' ExecuteReader.
            Com = New OleDbCommand(strSqlBun, Form1.cn)
            rd = Com.ExecuteReader()

            While rd.Read()
                ' GetString(1) adds the second column of each row, in Srno order.
                Me.ComboBox1.Items.Add(rd.GetString(1))
            End While

        Catch ex As Exception
            ' Any failure while reading, such as a missing table, shows the registration
            ' instructions and leaves the list empty.
            MessageBox.Show("「報告書管理」タブの「ﾒｰﾙｱﾄﾞﾚｽ登録」ボタンをクリックし、送信先のメールアドレスを登録して下さい！", "活動管理帳")
            If rd IsNot Nothing Then rd.Close()
            Exit Sub
        End Try

        rd.Close()

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Storing the choice on Form1 keeps it across later openings of this dialog.
        Form1.MailAdByUser = Me.ComboBox1.Text
    End Sub
End Class
