Imports System.Data.OleDb

''' <summary>
''' Looks up stored reports while one is being written: NippoTbl's reports, newest day first, with
''' the empty placeholder rows left out as in the report list. A click shows the report read-only.
''' </summary>
Public Class Form2
    Private Com As OleDbCommand

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SQLStr As String
        Dim Dr As OleDbDataReader

        SQLStr = "Select TrgtDay, UsedFrmt, Content From NippoTbl WHERE Content <> '' ORDER BY TrgtDay DESC"
        Try
            Com = New OleDbCommand(SQLStr, Form1.cn)
            Dr = Com.ExecuteReader()
        Catch ex As Exception
            Form1.DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try

        Do While Dr.Read
            DataGridView1.Rows.Add(Dr.GetString(0), Dr.GetString(1), Dr.GetString(2))
        Loop
        Dr.Close()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex < 0 Then Exit Sub
        TextBox1.Text = DataGridView1.Rows(e.RowIndex).Cells(2).Value
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
