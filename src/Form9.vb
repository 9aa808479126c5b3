Imports System.Data.OleDb            '<---忘れずに必ず追加！！

''' <summary>
''' Keeps DataGridView5 and the MailAdTbl table in step: rows are loaded sorted by address, edited
''' cells are written back by Srno, and database rows that no longer appear in the grid are deleted
''' after the user confirms.
''' </summary>
Public Class Form9
    ''' <summary>
    ''' Set to 1 while code writes cells, so CellValueChanged skips saving them. It starts at 1 until
    ''' the first load, because the empty grid reports its new-row line as deleted when it is created.
    ''' </summary>
    Dim DGV5KoshinTyu As Integer = 1
    ''' <summary>
    ''' A single shared command object; DGV5Disp and the delete handler each replace it with a new
    ''' command before running their query.
    ''' </summary>
    Dim Com As OleDbCommand

    Private Sub Form9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is filled while the flag is still 1, and only then cleared, so that rows added
        ' during loading are never written back.
        Call DGV5Disp()
        DGV5KoshinTyu = 0

    End Sub

    Private Sub DGV5Disp()

        Dim dr As OleDbDataReader           'データリーダー
        Dim CntTtl As Integer               '全件数
        Dim ListCnt As Integer              '表示件数カウント
        Dim strShiteiSQL As String          '指定SQL文
        Dim RecSQL As String                '件数取得用SQL文

        RecSQL = "Select Count(*) From MailAdTbl"
        ' Any failure of the count query is taken to mean the table is missing, so the table is
        ' created through Form1 and the count is treated as zero.
        Try
            Com = New OleDbCommand(RecSQL, Form1.cn)
            CntTtl = CInt(Com.ExecuteScalar())                   '全件数取得
        Catch ex As Exception
            Form1.SQLBun = "Create Table MailAdTbl(Srno TEXT(50), MailAd TEXT(255), RFU MEMO, RFU2 TEXT(50))"
            Form1.RInfoDBAccess()
            CntTtl = 0
        End Try



        ' With no records, the grid is emptied and no reader is opened.
        If CntTtl = 0 Then
            DataGridView5.Rows.Clear()
            Exit Sub
        End If

        'データ取得用SQLビルド
        strShiteiSQL = "Select * From MailAdTbl ORDER BY MailAd ASC"
        ' If the select fails, the error is reported and the grid keeps its previous rows.
        Try
            Com = New OleDbCommand(strShiteiSQL, Form1.cn)
            dr = Com.ExecuteReader()               'データリーダーを作成し、使用可能にする
        Catch ex As Exception
            Call Form1.DBSelectErrorMsg(strShiteiSQL, ex.Message)
            Exit Sub
        End Try

        DataGridView5.Rows.Clear()

        While dr.Read
            Dim ListCntStr As String        '表示件数（文字型）

            'データを取得
            ListCntStr = (ListCnt + 1).ToString

            '行番がインデント揃えのため、半角スペース調整する
            If CntTtl.ToString.Length - ListCntStr.Length = 1 Then
                ' Row numbers are padded to the width of the total count. With 120 records, row 5
                ' becomes "5", which is 2 characters shorter than "120", so it becomes "  5".
                ListCntStr = " " & ListCntStr
            ElseIf CntTtl.ToString.Length - ListCntStr.Length = 2 Then
                ListCntStr = "  " & ListCntStr
            ElseIf CntTtl.ToString.Length - ListCntStr.Length = 3 Then
                ListCntStr = "   " & ListCntStr
            ElseIf CntTtl.ToString.Length - ListCntStr.Length = 4 Then
                ListCntStr = "    " & ListCntStr
            ElseIf CntTtl.ToString.Length - ListCntStr.Length = 5 Then
                ListCntStr = "      " & ListCntStr
            End If

            'データグリッドビューに１行配置
            DGV5KoshinTyu = 1
            ' Column 0 holds the Srno key used by the update and delete handlers, column 1 the
            ' padded row number, and columns 2 and 3 both receive the address.
            DataGridView5.Rows.Add(dr.GetString(0), ListCntStr, dr.GetString(1), dr.GetString(1))
            DGV5KoshinTyu = 0
            ListCnt += 1
        End While

        dr.Close()
    End Sub

    Private Sub DataGridView5_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellValueChanged
        'このイベントは画面表示時にも発生するので、プログラム更新中は以降を飛ばす
        If DGV5KoshinTyu = 1 Then Exit Sub
        ' When Form1.NewRowLater returns True, this change is not saved here.
        If Form1.NewRowLater(DataGridView5, e, AddressOf DataGridView5_CellValueChanged) Then Exit Sub

        ' The flag stays set for the whole save, so the grid reload done after an insert does not
        ' trigger this handler again.
        DGV5KoshinTyu = 1
        Try
            Dim Rec As DataGridViewRow

            '更新
            Rec = DataGridView5.Rows(DataGridView5.CurrentRow.Index)
            ' The current row's address is saved under its Srno, with single quotes doubled so
            ' they survive inside the SQL literal.
            Form1.SQLBun = "UPDATE MailAdTbl SET MailAd = '" & Convert.ToString(Rec.Cells(2).Value).Replace("'", "''") & "' WHERE Srno = '" & Convert.ToString(Rec.Cells(0).Value).Replace("'", "''") & "'"
            Form1.RInfoDBAccess()

            ''↑の更新で必ず１件更新されるはず。
            ''もしないなら追加
            If Form1.UpdateCount = 0 Then
                ' When no record was updated, the row is new. It is inserted with a Srno built
                ' from the current time to the second, and its two RFU fields are left empty.
                Form1.SQLBun = "INSERT INTO MailAdTbl VALUES(" & "'" & Date.Now.ToString("yyyyMMddHHmmss") & "'" & _
                               ",'" & Convert.ToString(Rec.Cells(2).Value).Replace("'", "''") & "'" & _
                               ",'','')"
                Form1.RInfoDBAccess()

                '再表示
                Call DGV5Disp()
            End If

        Catch ex As Exception

        End Try
        DGV5KoshinTyu = 0

    End Sub

    ''' <summary>
    ''' Every database record is checked against the grid's Srno values. Any record that is missing
    ''' from the grid is offered for deletion.
    ''' </summary>
    Private Sub DataGridView5_UserDeletedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView5.UserDeletedRow
        ''DBからデータを読み出す
        'SQL文作成

        Dim dr As OleDbDataReader           'データリーダー
        Dim NextCnt As Integer = 0
        Dim strShiteiSQL As String          '指定SQL文
        Dim Rec As DataGridViewRow
        Dim KensuCnt As Integer = 0

        ' Reloads done by code clear the grid, and those changes must not count as user deletions.
        If DGV5KoshinTyu = 1 Then Exit Sub
        strShiteiSQL = "Select * From MailAdTbl"
        Try
            Com = New OleDbCommand(strShiteiSQL, Form1.cn)
            dr = Com.ExecuteReader()               'データリーダーを作成し、使用可能にする
        Catch ex As Exception
            Call Form1.DBSelectErrorMsg(strShiteiSQL, ex.Message)
            Exit Sub
        End Try

        While dr.Read
            KensuCnt = 0
            ' The loop stops at RowCount - 2, so the grid's trailing new-row line is skipped.
            For NextCnt = 0 To DataGridView5.RowCount - 2
                Rec = DataGridView5.Rows(NextCnt)
                If dr.GetString(0) = Rec.Cells(0).Value Then
                    KensuCnt = KensuCnt + 1
                    Exit For
                End If
            Next
            If KensuCnt = 0 Then

                ' Answering No ends the whole scan and reloads the grid, which brings the declined
                ' row back. Answering Yes deletes the record by its Srno and the scan continues.
                If MessageBox.Show("サイトMailAd" & "「" & dr.GetString(1) & "」を削除しますか？", "活動管理帳", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    dr.Close()
                    Call DGV5Disp()
                    Exit Sub
                Else
                    Form1.SQLBun = "Delete FROM MailAdTbl WHERE Srno = '" & dr.GetString(0).Replace("'", "''") & "'"
                    Form1.RInfoDBAccess()
                End If
            End If
        End While

        dr.Close()

    End Sub

    Private Sub DataGridView5_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridView5.KeyDown
        ' The key event and the delete handler are handed to Form1.DeletedLater.
        Form1.DeletedLater(DataGridView5, e, AddressOf DataGridView5_UserDeletedRow)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '終了
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Form10 opens modeless, and this grid is not reloaded when Form10 closes.
        Dim MailAd As New Form10
        MailAd.Show()

    End Sub
End Class
