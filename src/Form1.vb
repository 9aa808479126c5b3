' Runs an activity log stored in a Jet (.mdb) database through the single OleDb connection cn,
' covering daily reports in NippoTbl, report formats in FrmtTbl, memos in MemoTbl, and monthly and
' yearly goals in MokuhyoTbl. Load reads the path and logon settings from the current user's
' registry and opens the connection. It then fills the combos, the report editor, the goals and
' three grids, and each step reads what the one before it set. Writes are built as SQL text in
' SQLBun and run by RInfoDBAccess, whose UpdateCount tells callers whether an UPDATE hit a row or
' an INSERT is needed. Flags are raised around the code's own changes so the change handlers skip
' them.
Imports Microsoft.Win32
Public Class Form1
    ''' <summary>
    ''' The one connection every query in this class runs on. Load opens it on ActInfoPath, and
    ''' Button8 closes it and reopens it on a newly chosen file.
    ''' </summary>
    Public cn As New System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Shared by all queries; each query replaces it with a new command before executing.
    ''' </summary>
    Dim Com As System.Data.OleDb.OleDbCommand
    ''' <summary>
    ''' ID of the format row last clicked or written. New IDs are the current time as
    ''' yyyyMMddHHmmss, so ordering by ID orders formats by creation time.
    ''' </summary>
    Dim FrmtID As String
    ''' <summary>
    ''' ID of the memo row last clicked or written; an empty ID stands for a row not yet stored in
    ''' MemoTbl.
    ''' </summary>
    Dim MemoID As String

    ''' <summary>
    ''' Statement for RInfoDBAccess to run; set it first, then call RInfoDBAccess.
    ''' </summary>
    Public SQLBun As String
    ''' <summary>
    ''' Rows affected by the last UPDATE or INSERT that RInfoDBAccess executed. Other statement
    ''' kinds and failed statements leave the previous count in place, so read it right after the
    ''' UPDATE it belongs to.
    ''' </summary>
    Public UpdateCount As Integer

    ''' <summary>
    ''' Receives the licence value read from the registry at startup.
    ''' </summary>
    Public InputLINO As String = ""
    Public UserID As String = ""
    Public PassWord As String = ""

    ''' <summary>
    ''' File path of the database, used as the Data Source of cn and shown in TextBox3.
    ''' </summary>
    Public ActInfoPath As String = ""
    ''' <summary>
    ''' When it equals "KikanEnd", closing the window skips CntFormatSave.
    ''' </summary>
    Public KigenGire As String = ""

    ''' <summary>
    ''' At 999 the database error dialogs of RInfoDBAccess and DBSelectErrorMsg stay silent; at 0
    ''' the next error shows.
    ''' </summary>
    Dim NoMsgSign As Integer = 0
    ''' <summary>
    ''' Set to 1 while SetFrmtNameToCombo or SetFrmtNameToCombo2 rebuilds a combo. CntFormatSave,
    ''' reached through ComboBox1's change event, does nothing during that time.
    ''' </summary>
    Dim ComboChangeByMe As Integer = 0

    ''' <summary>
    ''' Day the report editor works on, held as date text and empty until a day is picked or
    ''' restored. Later code slices it by position (year at 0-3, month at 5-6, day at 8-9), so it
    ''' must keep the yyyy/MM/dd shape.
    ''' </summary>
    Dim NippoDayByUser As String = ""
    Public TrgtDateByUser As String
    Public TrgtDateByUser2 As String
    Public TrgtMonthByUser As String

    ''' <summary>
    ''' Key of the monthly goal in MokuhyoTbl, which is the first seven characters of the report
    ''' day: year, slash and month.
    ''' </summary>
    Dim TukiMokuhyoTrgTime As String
    ''' <summary>
    ''' Key of the yearly goal, which is the first four characters of the report day.
    ''' </summary>
    Dim NenMokuhyoTrgTime As String

    Dim GeppoContent As String
    ''' <summary>
    ''' Working buffer for report text, holding either a stored report or a format's template.
    ''' </summary>
    Dim NippoContent As String
    Public FormatByClick As String
    Public FormatByClick2 As String
    Public FormatByClick4 As String
    Public NippoYobidasiCancel As String = ""
    Public NippoSanshoCancel As String = ""
    Public GeppoYobidasiCancel As String = ""
    ''' <summary>
    ''' Row of DataGridView5 to reselect after FormatDGV5Disp refills it. CntCellIndexM does the
    ''' same for DataGridView3 and MemoDGV3Disp.
    ''' </summary>
    Dim CntCellIndex As Integer
    Dim CntCellIndexM As Integer
    ''' <summary>
    ''' Mail body, subject and kind, handed to Form11 through these public fields before it is
    ''' shown.
    ''' </summary>
    Public ThisMailstrBody As String
    Public ThisMailstrSubject As String
    Public ThisMailShubetu As String
    ''' <summary>
    ''' Title and text of a memo for a Form13, together with ThisMemoID. FukiDasiGamen sets them
    ''' just before each Show.
    ''' </summary>
    Public FukiDasiMemo As String
    Public FukiDasiMemoName As String
    ''' <summary>
    ''' Set to 1 while the code itself clears or fills DataGridView3 or DataGridView5. Their
    ''' CellValueChanged and UserDeletedRow handlers then return at once instead of writing to the
    ''' database.
    ''' </summary>
    Dim DGV3KoshinMuyo As Integer = 0
    Dim DGV5KoshinMuyo As Integer = 0
    Public MailAdByUser As String = ""
    ''' <summary>
    ''' Title and text handed to Form14 for output to a text file.
    ''' </summary>
    Public FileOutTiTle As String
    Public FileOutCnt As String
    Public ThisMemoID As String = ""
    ''' <summary>
    ''' Row of DataGridView1 last clicked, reselected after NippoDGV1Disp refills the list.
    ''' </summary>
    Dim IchiRanCellCnt As Integer
    ''' <summary>
    ''' Guards for writes made by the code. SelfUpSign holds "Yes" while TextBox10 is set, and
    ''' SelfUpSign2 holds 1 while TextBox6 is set, so their TextChanged handlers do not mark the
    ''' text as typed.
    ''' </summary>
    Dim SelfUpSign As String = ""
    Dim SelfUpSign2 As String = ""
    ''' <summary>
    ''' The same guards for TextBox11 and TextBox4; the code sets them to 1 around its own writes
    ''' and back to 0 afterwards.
    ''' </summary>
    Dim FmtSelfUpSign As String = ""
    Dim MemoSelfUpSign As String = ""
    ''' <summary>
    ''' Dirty flags, set by typing and cleared by the Leave handler that saves: HokokuChng for
    ''' TextBox10, HokokuChng2 for TextBox6, FmtChng for TextBox11 and MemoChng for TextBox4.
    ''' </summary>
    Dim HokokuChng As Integer = 0
    Dim HokokuChng2 As Integer = 0
    Dim FmtChng As Integer = 0
    Dim MemoChng As Integer = 0
    ''' <summary>
    ''' Set to 1 once the "enter the title first" warning has shown, so it shows only once per visit
    ''' to the box. The memo box and the format box share it, and both Leave handlers reset it.
    ''' </summary>
    Dim NoKeikokuSign As Integer = 0

    ''' <summary>
    ''' Closing the window stores the current format and report day unless KigenGire is "KikanEnd".
    ''' </summary>
    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If KigenGire = "KikanEnd" Then Exit Sub
        CntFormatSave()
    End Sub

    ''' <summary>
    ''' Startup runs the licence check, then the optional logon, then the connection, then the fill
    ''' sequence. A Cancel in either dialog closes the form and ends the application before the
    ''' database is touched.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ActToriLogon As New LogonGamen
        Dim LINOFrm As New LINOFrm
        ' RKan starts at the current user's hive. OpenSubKey returns Nothing when the key is
        ' missing, so the GetValue that follows throws and control lands in the Catch, which asks
        ' for the licence.
        Dim RKan As RegistryKey = Registry.CurrentUser
        Dim LINOvalue As String = ""
        Try
            RKan = RKan.OpenSubKey("Software\Belbevan\ActKanriTyo")
            LINOvalue = RKan.GetValue("LI-No")
            ActInfoPath = RKan.GetValue("ActInfoPath")
            UserID = RKan.GetValue("UserID")
            PassWord = RKan.GetValue("PassWord")
            RKan.Close()
            ' The stored licence value must match this fixed text. Otherwise LINOFrm asks for it,
            ' and Cancel closes the form and ends the application.
            If LINOvalue <> "KtD9M2Pw0X" Then
                LINOFrm.ShowDialog()
                If LINOFrm.DialogResult = Windows.Forms.DialogResult.Cancel Then
                    Me.Close()
                    Application.Exit()
                    Exit Sub
                End If
            End If
            InputLINO = LINOvalue
        Catch ex As Exception
            ' Any failure while reading the key, including a missing key, also leads to LINOFrm;
            ' values read before the failure stay set.
            LINOFrm.ShowDialog()
            If LINOFrm.DialogResult = Windows.Forms.DialogResult.Cancel Then
                Me.Close()
                Application.Exit()
                Exit Sub
            End If
        End Try

        ' The logon dialog appears only when a user ID is stored, and it opens with that ID filled
        ' in; Cancel ends the application.
        If UserID <> "" Then
            ActToriLogon.TextBox1.Text = UserID
            ActToriLogon.ShowDialog()
            If ActToriLogon.DialogResult = Windows.Forms.DialogResult.Cancel Then
                Me.Close()
                Application.Exit()
                Exit Sub
            End If
        End If

        ' Uses the Jet 4.0 provider on the stored file. With no stored path the Data Source is
        ' empty and Open fails below.
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ActInfoPath

        Try
            cn.Open()
        Catch ex As Exception
            ' On failure Load stops here, so the combos, the editor and the grids stay empty.
            ' Later queries then fail and report through DBSelectErrorMsg.
            MessageBox.Show("データベースオープンエラー：" & ex.Message, "活動管理帳")
            Exit Sub
        End Try

        Timer1.Interval = 1000
        ' Up to 365 days can be selected, but DateSelected uses only the last one.
        MonthCalendar2.MaxSelectionCount = 365

        ' Order matters here. The combos first get their names and the last used format.
        ' NippoSelfOutput then sets NippoDayByUser and both combos from the current report, and
        ' the goal loaders and the report list read those values.
        SetFrmtNameToCombo(ComboBox1)
        SetFrmtNameToCombo2(ComboBox3)
        NippoSelfOutput()
        TukiMokuhyouOutput()
        NenMokuhyouOutput()
        NippoDGV1Disp(ComboBox3.Text)
        FormatDGV5Disp()
        TextBox3.Text = ActInfoPath
        CntCellIndex = 0
        CntCellIndexM = 0
        MemoDGV3Disp()
        FukiDasiGamen()
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Only the report list tab does any work: selecting it reloads DataGridView1 with the
        ' ComboBox3 filter, so edits made elsewhere appear. Tabs are matched by their exact text,
        ' full-width spaces included.
        If TabControl1.SelectedTab.Text = "　★報告書作成　" Then
        ElseIf TabControl1.SelectedTab.Text = "　☆報告書一覧　" Then
            NippoDGV1Disp(ComboBox3.Text)
        ElseIf TabControl1.SelectedTab.Text = "　◎フォーマット管理　" Then
        ElseIf TabControl1.SelectedTab.Text = "　●メモ作成　" Then
        End If
    End Sub


    ''' <summary>
    ''' After a Yes answer this ends the program, saving first. Application.Exit then closes this
    ''' form, so FormClosed runs CntFormatSave a second time. That run finds the report row the
    ''' first run wrote and updates it instead of inserting another.
    ''' </summary>
    Private Sub Button28_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        Dim retval As Integer
        retval = MessageBox.Show("活動管理帳を終了しますか？", "活動管理帳", MessageBoxButtons.YesNo)
        If retval = vbYes Then
            CntFormatSave()
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Same as Button28.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim retval As Integer
        retval = MessageBox.Show("活動管理帳を終了しますか？", "活動管理帳", MessageBoxButtons.YesNo)
        If retval = vbYes Then
            CntFormatSave()
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Same as Button28.
    ''' </summary>
    Private Sub Button32_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        Dim retval As Integer
        retval = MessageBox.Show("活動管理帳を終了しますか？", "活動管理帳", MessageBoxButtons.YesNo)
        If retval = vbYes Then
            CntFormatSave()
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Same as Button28.
    ''' </summary>
    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        Dim retval As Integer
        retval = MessageBox.Show("活動管理帳を終了しますか？", "活動管理帳", MessageBoxButtons.YesNo)
        If retval = vbYes Then
            CntFormatSave()
            Application.Exit()
        End If
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The same clock text goes to a label on each of three tabs; ddd gives the current
        ' culture's abbreviated day name.
        Label17.Text = DateTime.Now.ToString("本日：yyyy/MM/dd(ddd)  現在時刻：HH:mm:ss")
        Label12.Text = DateTime.Now.ToString("本日：yyyy/MM/dd(ddd)  現在時刻：HH:mm:ss")
        Label1.Text = DateTime.Now.ToString("本日：yyyy/MM/dd(ddd)  現在時刻：HH:mm:ss")
    End Sub
    Private Sub MonthCalendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)
    End Sub
    ''' <summary>
    ''' Rebuilds DataGridView5 from FrmtTbl in ID order and numbers the rows. It then reselects row
    ''' CntCellIndex on its name cell and shows that format's content in TextBox11. An empty table
    ''' gets one placeholder row with a fresh ID, plus a hint in Label18 that TextBox11_TextChanged
    ''' reads as "no name yet".
    ''' </summary>
    Private Sub FormatDGV5Disp()
        Dim RowCnt As Integer
        Dim Ci As Integer
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim SQLStr As String
        Dim FrmtNo As String

        ' Clearing and adding rows, and setting CurrentCell, can raise CellEnter, and that handler
        ' rewrites CntCellIndex with the current row. The wanted row is therefore kept in Ci and
        ' put back afterwards.
        Ci = CntCellIndex
        SQLStr = "Select Count(*) From FrmtTbl"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            RowCnt = Com.ExecuteScalar
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try
        If RowCnt = 0 Then
            DGV5KoshinMuyo = 1
            DataGridView5.Rows.Clear()
            FrmtID = DateTime.Now.ToString("yyyyMMddHHmmss")
            ' The placeholder has a fresh timestamp ID and the number "1". CellValueChanged finds
            ' no such ID in FrmtTbl and inserts the format once the user names it.
            DataGridView5.Rows.Add(FrmtID, "1", "", "", "", "", "", "")
            DGV5KoshinMuyo = 0

            FmtSelfUpSign = 1
            TextBox11.Text = ""
            FmtSelfUpSign = 0
            Label18.Text = "フォーマット名入力→種別→フォーマット入力↓"
            CntCellIndex = Ci
            Exit Sub
        End If
        SQLStr = "Select * From FrmtTbl ORDER BY FrmtID ASC"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try

        DGV5KoshinMuyo = 1
        DataGridView5.Rows.Clear()
        Dim i As Integer = 0
        Do While Dr.Read
            FrmtNo = (i + 1).ToString
            ' Pads the number with spaces to the digit count of RowCnt so the numbers line up as
            ' text. With 120 formats, row 7 is two digits short and becomes two spaces plus "7",
            ' row 45 becomes " 45", and row 120 is left as it is.
            If (RowCnt.ToString).Length - FrmtNo.Length = 1 Then
                FrmtNo = " " & FrmtNo
            ElseIf (RowCnt.ToString).Length - FrmtNo.Length = 2 Then
                FrmtNo = "  " & FrmtNo
            ElseIf (RowCnt.ToString).Length - FrmtNo.Length = 3 Then
                FrmtNo = "   " & FrmtNo
            ElseIf (RowCnt.ToString).Length - FrmtNo.Length = 4 Then
                FrmtNo = "    " & FrmtNo
            ElseIf (RowCnt.ToString).Length - FrmtNo.Length = 5 Then
                FrmtNo = "      " & FrmtNo
            End If
            ' Grid columns are 0 ID, 1 number, 2 creation time (field 1), 3 name (field 2), 4
            ' content (field 3), then fields 4 to 6. Field 5 is the Used mark that
            ' SetFrmtNameToCombo reads.
            DataGridView5.Rows.Add(Dr.GetString(0), FrmtNo, Dr.GetString(1), Dr.GetString(2), Dr.GetString(3), Dr.GetString(4), Dr.GetString(5), Dr.GetString(6))
            i = i + 1
        Loop
        DGV5KoshinMuyo = 0

        CntCellIndex = Ci
        ' CntCellIndex must name a row that exists in the refilled grid. It comes from the row
        ' last clicked or edited, and Button8 resets it to 0 for a new database.
        DataGridView5.Rows(0).Selected = False
        DataGridView5.Rows(CntCellIndex).Cells(3).Selected = True
        DataGridView5.CurrentCell = DataGridView5.Rows(CntCellIndex).Cells(3)
        ' This guard stops TextBox11_TextChanged from treating the fill as typing.
        FmtSelfUpSign = 1
        TextBox11.Text = DataGridView5.Rows(CntCellIndex).Cells(4).Value.ToString
        FmtSelfUpSign = 0
        Dr.Close()
    End Sub
    ''' <summary>
    ''' Lists reports in DataGridView1, newest day first, either all of them or those of one format.
    ''' Rows with empty content are skipped; CntFormatSave inserts such rows only to mark the
    ''' current day and format. The row in IchiRanCellCnt is reselected afterwards.
    ''' </summary>
    Private Sub NippoDGV1Disp(ByVal FormatName As String)
        Dim RowCnt As Integer
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim SQLStr As String
        Dim NippoNo As String

        ' This is the all-reports entry that SetFrmtNameToCombo2 puts first in ComboBox3.
        If FormatName = "全ての報告書" Then
            SQLStr = "Select * From NippoTbl ORDER BY TrgtDay DESC"
        Else
            SQLStr = "Select * From NippoTbl WHERE UsedFrmt = '" & ApolosEsc(FormatName) & "' ORDER BY TrgtDay DESC"
        End If
        Try
            ' RowCnt counts the rows listed below, for the width of their numbers.
            Com = New System.Data.OleDb.OleDbCommand("Select Count(*) From NippoTbl WHERE Content <> '' AND (? = '全ての報告書' OR UsedFrmt = ?)", cn)
            ' OleDb binds ? markers by position, not by name, so the first value fills the
            ' all-reports test and the second fills the UsedFrmt test. Keep this order.
            Com.Parameters.AddWithValue("FormatName", FormatName)
            Com.Parameters.AddWithValue("UsedFrmt", FormatName)
            RowCnt = Com.ExecuteScalar
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try

        DataGridView1.Rows.Clear()

        ' The preview is cleared under SelfUpSign2 so the clearing is not taken for an edit.
        SelfUpSign2 = 1
        TextBox6.Text = ""
        SelfUpSign2 = 0

        Dim i As Integer = 0
        ' CellEnter during Rows.Add can rewrite IchiRanCellCnt through the click handler, so the
        ' saved row is kept in ii.
        Dim ii As Integer = IchiRanCellCnt
        Do While Dr.Read
            ' Rows with empty content are neither shown nor numbered. As a result, i counts only
            ' listed rows and agrees with RowCnt, which counts the same rows.
            If Dr.GetString(3) = "" Then
            Else
                NippoNo = (i + 1).ToString
                If (RowCnt.ToString).Length - NippoNo.Length = 1 Then
                    NippoNo = " " & NippoNo
                ElseIf (RowCnt.ToString).Length - NippoNo.Length = 2 Then
                    NippoNo = "  " & NippoNo
                ElseIf (RowCnt.ToString).Length - NippoNo.Length = 3 Then
                    NippoNo = "   " & NippoNo
                ElseIf (RowCnt.ToString).Length - NippoNo.Length = 4 Then
                    NippoNo = "    " & NippoNo
                ElseIf (RowCnt.ToString).Length - NippoNo.Length = 5 Then
                    NippoNo = "      " & NippoNo
                End If

                ' Grid columns are 0 NippoID, 1 number, 2 report day (field 2), 3 save time (field
                ' 1), 4 format (field 4) and 5 content (field 3).
                DataGridView1.Rows.Add(Dr.GetString(0), NippoNo, Dr.GetString(2), Dr.GetString(1), Dr.GetString(4), Dr.GetString(3))
                i = i + 1
            End If
        Loop
        Dr.Close()

        IchiRanCellCnt = ii
        ' An empty list, or a saved row past the end, makes these lines throw. The Catch then
        ' leaves the grid without a reselected row.
        Try
            DataGridView1.Rows(0).Selected = False
            DataGridView1.CurrentCell = DataGridView1.Item(2, IchiRanCellCnt)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads the clicked format into FrmtID, TextBox11 and the labels, and CellEnter routes here
    ''' too. Any error, such as no current row or an empty cell, puts the "---------------" marker
    ''' in Label18, which TextBox11_TextChanged reads as "no format selected". An empty name cell
    ''' keeps the previous Label18 text, so the placeholder's hint stays.
    ''' </summary>
    Private Sub DataGridView5_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView5.CellClick
        Try
            Dim rw As DataGridViewRow = DataGridView5.Rows(DataGridView5.CurrentRow.Index)
            CntCellIndex = DataGridView5.CurrentRow.Index

            FrmtID = rw.Cells(0).Value

            FmtSelfUpSign = 1
            TextBox11.Text = rw.Cells(4).Value
            FmtSelfUpSign = 0
            If rw.Cells(3).Value.ToString <> "" Then
                Label18.Text = rw.Cells(3).Value.ToString
            End If

            Label6.Text = rw.Cells(2).Value

        Catch ex As Exception
            FmtSelfUpSign = 1
            TextBox11.Text = ""
            FmtSelfUpSign = 0
            Label18.Text = "---------------"
            Label6.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Shows the clicked report in the preview box TextBox6 under SelfUpSign2. Label11 gets its day
    ''' and format and Label2 its save time; errors are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            Dim rw As DataGridViewRow = DataGridView1.Rows(DataGridView1.CurrentRow.Index)
            IchiRanCellCnt = DataGridView1.CurrentRow.Index

            SelfUpSign2 = 1
            TextBox6.Text = rw.Cells(5).Value
            SelfUpSign2 = 0

            Label11.Text = "★" & rw.Cells(2).Value & " " & rw.Cells(4).Value
            Label2.Text = rw.Cells(3).Value

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Moving into a cell by keyboard or by code behaves like a click.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        DataGridView1_CellClick(sender, e)
    End Sub
    Private Sub DataGridView5_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView5.CellEnter
        DataGridView5_CellClick(sender, e)
    End Sub
    ''' <summary>
    ''' Finds removed formats by comparing FrmtTbl with the grid: each stored ID missing from the
    ''' grid's rows is asked about and then deleted. Answering No stops the pass and refills the
    ''' grid, which brings the removed row back, but IDs already deleted in this pass stay deleted.
    ''' The loop to RowCount - 2 leaves out the grid's trailing new-row line.
    ''' </summary>
    Private Sub DataGridView5_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DataGridView5.UserDeletedRow
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim DRow As DataGridViewRow
        Dim SQLStr As String
        Dim i As Integer = 0
        Dim FindSign As Integer = 0

        ' Mono raises this event from the refill's Rows.Clear too.
        If DGV5KoshinMuyo = 1 Then Exit Sub
        SQLStr = "Select * From FrmtTbl"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try

        Do While Dr.Read
            FindSign = 0
            For i = 0 To DataGridView5.RowCount - 2
                DRow = DataGridView5.Rows(i)
                If Dr.GetString(0) = DRow.Cells(0).Value Then
                    FindSign = FindSign + 1
                    Exit For
                End If
            Next
            If FindSign = 0 Then
                ' The prompt warns that reports using this format can no longer be shown.
                If MessageBox.Show("フォーマット「" & Dr.GetString(2) & "」を使用している報告書が参照できなくなります。フォーマット「" & Dr.GetString(2) & "」を削除しますか？", "活動管理帳", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Dr.Close()
                    FormatDGV5Disp()
                    Exit Sub
                Else
                    SQLBun = "Delete FROM FrmtTbl WHERE FrmtID = '" & ApolosEsc(Dr.GetString(0)) & "'"
                    RInfoDBAccess()
                End If
            End If
        Loop
        Dr.Close()
        ' Both format combos are rebuilt so the deleted names disappear.
        SetFrmtNameToCombo(ComboBox1)
        SetFrmtNameToCombo2(ComboBox3)
    End Sub
    ''' <summary>
    ''' Saves a format when a cell of DataGridView5 changes. An edit in the name column must be
    ''' non-empty and unused by any stored format. The row's ID is then looked up. With no stored
    ''' row the format is inserted with a fresh ID; otherwise its name, content and save time are
    ''' updated, and reports in NippoTbl and GeppoTbl are moved from the old name to the new one.
    ''' </summary>
    Private Sub DataGridView5_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView5.CellValueChanged
        ' DGV5KoshinMuyo = 1 while FormatDGV5Disp refills the grid, which raises this event too.
        If DGV5KoshinMuyo = 1 Then Exit Sub
        ' For the new-row line the handler runs again later on the real row, so this call stops
        ' here.
        If NewRowLater(DataGridView5, e, AddressOf DataGridView5_CellValueChanged) Then Exit Sub
        Dim DRow As DataGridViewRow
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim SQLStr As String
        Dim FrmtName As String = ""

        Dim RowCnt As Integer
        Dim SQLStr2 As String

        Try
            DRow = DataGridView5.Rows(DataGridView5.CurrentRow.Index)
            CntCellIndex = DataGridView5.CurrentRow.Index
            If DataGridView5.CurrentCell.ColumnIndex = 3 Then
                ' An empty name is refused before anything is stored.
                If DRow.Cells(3).Value = "" Then
                    MessageBox.Show("フォーマット名を入力して下さい！", "活動管理帳")
                    Exit Sub
                End If

                SQLStr = "Select Count(*) From FrmtTbl WHERE FrmtName = '" & ApolosEsc(DRow.Cells(3).Value) & "'"
                Try
                    Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
                    RowCnt = Com.ExecuteScalar
                Catch ex As Exception
                    DBSelectErrorMsg(SQLStr, ex.Message)
                    Exit Sub
                End Try
                ' The count covers every stored format, so a name already in use anywhere is
                ' rejected and nothing is saved.
                If RowCnt >= 1 Then
                    MessageBox.Show("フォーマット名が重複しています。他のフォーマット名とは異なった名前を入力して下さい！", "活動管理帳")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Without a current row nothing is saved.
            Exit Sub
        End Try
        SQLStr = "Select * From FrmtTbl WHERE FrmtID = '" & ApolosEsc(DRow.Cells(0).Value) & "'"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try
        ' FrmtName receives the stored name. It stays empty when the ID is not in FrmtTbl, which
        ' selects the insert branch below.
        Do While Dr.Read
            FrmtName = Dr.GetString(2)
        Loop
        Dr.Close()

        SQLStr2 = TextBox11.Text
        ' Doubles single quotes so the content fits inside the quoted SQL literal.
        ApolosCheck(SQLStr2)

        If FrmtName = "" Then
            ' The new format gets its own timestamp ID. The grid row keeps the placeholder ID
            ' until the refill below reads the table again.
            FrmtID = DateTime.Now.ToString("yyyyMMddHHmmss")
            ' Values go in by position: ID, save time, name, content, then eight empty columns,
            ' Used among them.
            SQLBun = "INSERT INTO FrmtTbl VALUES('" & FrmtID & "','" & DateTime.Now.ToString("yyyy/MM/dd HH:mm") & "','" & ApolosEsc(DRow.Cells(3).Value) & "','" & SQLStr2 & "','','','','','','','','')"
            RInfoDBAccess()
            FrmtName = "フォーマット「" & DRow.Cells(3).Value.ToString & "」を追加しました。"
        Else
            FrmtID = DRow.Cells(0).Value
            SQLBun = "UPDATE FrmtTbl SET SKTime = '" & DateTime.Now.ToString("yyyy/MM/dd HH:mm") & "', FrmtName = '" & ApolosEsc(DRow.Cells(3).Value) & "' , Content = '" & SQLStr2 & "' WHERE FrmtID = '" & ApolosEsc(FrmtID) & "'"
            RInfoDBAccess()

            ' Uses the old name just read. Renaming format A to B therefore moves every report
            ' filed under A to B, and the reports stay listed under their format.
            SQLBun = "UPDATE NippoTbl SET UsedFrmt = '" & ApolosEsc(DRow.Cells(3).Value) & "' WHERE UsedFrmt = '" & ApolosEsc(FrmtName) & "'"
            RInfoDBAccess()

            SQLBun = "UPDATE GeppoTbl SET UsedFrmt = '" & ApolosEsc(DRow.Cells(3).Value) & "' WHERE UsedFrmt = '" & ApolosEsc(FrmtName) & "'"
            RInfoDBAccess()
            FrmtName = "フォーマット名を「" & DRow.Cells(3).Value.ToString & "」を更新しました。"
            ' The list reloads unfiltered; SetFrmtNameToCombo2 below also puts ComboBox3 back on
            ' the all-reports entry.
            NippoDGV1Disp("全ての報告書")
        End If

        ' The refill waits until the grid has finished committing the edit and moving on, and then
        ' shows the edited row.
        Dim Ci As Integer = CntCellIndex
        BeginInvoke(New Action(Sub()
                                   CntCellIndex = Ci
                                   FormatDGV5Disp()
                               End Sub))

        Label18.Text = DRow.Cells(3).Value.ToString

        ' Both combos are rebuilt so the new or renamed format appears.
        SetFrmtNameToCombo(ComboBox1)
        SetFrmtNameToCombo2(ComboBox3)
    End Sub

    ''' <summary>
    ''' Does for memos what FormatDGV5Disp does for formats. It rebuilds DataGridView3 from MemoTbl
    ''' in ID order, reselects row CntCellIndexM and shows its content in TextBox4. An empty table
    ''' gets a placeholder row with an empty MemoID, which DataGridView3_CellValueChanged treats as
    ''' a memo not yet stored.
    ''' </summary>
    Public Sub MemoDGV3Disp()
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim RowCnt As Integer
        Dim SQLStr As String
        Dim MemoNo As String

        Dim Ci As Integer
        Ci = CntCellIndexM

        SQLStr = "Select Count(*) From MemoTbl"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            RowCnt = Com.ExecuteScalar
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try

        If RowCnt = 0 Then
            DGV3KoshinMuyo = 1
            DataGridView3.Rows.Clear()
            MemoID = ""
            DataGridView3.Rows.Add(MemoID, "1", "", "", "", False)
            DGV3KoshinMuyo = 0

            MemoSelfUpSign = 1
            TextBox4.Text = ""
            MemoSelfUpSign = 0
            CntCellIndexM = Ci
            Exit Sub
        End If

        SQLStr = "Select * From MemoTbl ORDER BY MemoID ASC"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try
        DGV3KoshinMuyo = 1
        DataGridView3.Rows.Clear()
        Dim i As Integer = 0
        Do While Dr.Read
            MemoNo = (i + 1).ToString
            If (RowCnt.ToString).Length - MemoNo.Length = 1 Then
                MemoNo = " " & MemoNo
            ElseIf (RowCnt.ToString).Length - MemoNo.Length = 2 Then
                MemoNo = "  " & MemoNo
            ElseIf (RowCnt.ToString).Length - MemoNo.Length = 3 Then
                MemoNo = "   " & MemoNo
            ElseIf (RowCnt.ToString).Length - MemoNo.Length = 4 Then
                MemoNo = "    " & MemoNo
            ElseIf (RowCnt.ToString).Length - MemoNo.Length = 5 Then
                MemoNo = "      " & MemoNo
            End If
            ' Grid columns are 0 MemoID, 2 save time (field 1), 3 title (field 2), 4 content
            ' (field 3) and 5 a check box from field 4. FukiDasiGamen opens a window for each memo
            ' whose check box is set.
            DataGridView3.Rows.Add(Dr.GetString(0), MemoNo, Dr.GetString(1), Dr.GetString(2), Dr.GetString(3), Dr.GetValue(4))
            i = i + 1
        Loop
        DGV3KoshinMuyo = 0

        ' Events raised while filling can rewrite the index, as in FormatDGV5Disp, so the saved
        ' one is restored.
        CntCellIndexM = Ci
        DataGridView3.Rows(0).Selected = False
        DataGridView3.Rows(CntCellIndexM).Cells(3).Selected = True
        MemoSelfUpSign = 1
        TextBox4.Text = DataGridView3.Rows(CntCellIndexM).Cells(4).Value.ToString
        MemoSelfUpSign = 0

        Dr.Close()
    End Sub

    ''' <summary>
    ''' Loads the clicked memo into MemoID, TextBox4 and the labels. Label33 takes the title, and
    ''' the error path shows "---------------"; TextBox4_TextChanged reads both to decide whether
    ''' typing may be saved.
    ''' </summary>
    Private Sub DataGridView3_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellClick
        Try
            Dim rw As DataGridViewRow = DataGridView3.Rows(DataGridView3.CurrentRow.Index)
            CntCellIndexM = DataGridView3.CurrentRow.Index
            MemoID = rw.Cells(0).Value
            MemoSelfUpSign = 1
            TextBox4.Text = rw.Cells(4).Value
            MemoSelfUpSign = 0
            Label33.Text = rw.Cells(3).Value.ToString
            Label8.Text = rw.Cells(2).Value
        Catch ex As Exception
            MemoSelfUpSign = 1
            TextBox4.Text = ""
            MemoSelfUpSign = 0
            Label33.Text = "---------------"
            Label8.Text = ""
        End Try
    End Sub
    Private Sub DataGridView3_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellEnter
        DataGridView3_CellClick(sender, e)
    End Sub
    ''' <summary>
    ''' Saves a memo's title and check box when a DataGridView3 cell changes; the content itself is
    ''' saved by TextBox4_Leave.
    ''' </summary>
    Private Sub DataGridView3_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellValueChanged

        If DGV3KoshinMuyo = 1 Then Exit Sub
        If NewRowLater(DataGridView3, e, AddressOf DataGridView3_CellValueChanged) Then Exit Sub

        Dim DRow As DataGridViewRow
        Dim RFU As Boolean
        Dim GdTime As String

        Try
            DRow = DataGridView3.Rows(DataGridView3.CurrentRow.Index)
            CntCellIndexM = DataGridView3.CurrentRow.Index
        Catch ex As Exception
            Exit Sub
        End Try

        ' An unset check box converts to False.
        RFU = DRow.Cells(5).Value
        ' An empty MemoID marks the new-row line or the placeholder from MemoDGV3Disp. The memo is
        ' inserted once it has a title, and its ID, number and time are written back to the row.
        If DRow.Cells(0).Value = "" Then
            ' Nothing is stored until the memo has a title.
            If DRow.Cells(3).Value = "" Then Exit Sub
            MemoID = DateTime.Now.ToString("yyyyMMddHHmmss")
            GdTime = DateTime.Now.ToString("yyyy/MM/dd HH:mm")
            SQLBun = "INSERT INTO MemoTbl VALUES('" & MemoID & "','" & GdTime & "','" & ApolosEsc(DRow.Cells(3).Value) & "','',"
            ' RFU goes into the SQL as the unquoted literal True or False.
            SQLBun = SQLBun & RFU & ",'','','','')"
            RInfoDBAccess()
            ' The cell writes below happen under DGV3KoshinMuyo so they do not run this handler
            ' again.
            DGV3KoshinMuyo = 1
            DRow.Cells(0).Value = MemoID
            ' Writes the plain row number; MemoDGV3Disp pads it on its next refill.
            DRow.Cells(1).Value = DataGridView3.CurrentRow.Index + 1
            DRow.Cells(2).Value = GdTime
            DGV3KoshinMuyo = 0
        Else
            MemoID = DRow.Cells(0).Value
            GdTime = DateTime.Now.ToString("yyyy/MM/dd HH:mm")
            ' This update leaves the content column alone.
            SQLBun = "UPDATE MemoTbl SET SKTime = '" & GdTime & "', MemoName = '" & ApolosEsc(DRow.Cells(3).Value) & "' , RFU = "
            SQLBun = SQLBun & RFU & " WHERE MemoID = '" & ApolosEsc(MemoID) & "'"
            RInfoDBAccess()
            DGV3KoshinMuyo = 1
            DRow.Cells(2).Value = GdTime
            DGV3KoshinMuyo = 0
        End If
        Label33.Text = DRow.Cells(3).Value.ToString
    End Sub

    ''' <summary>
    ''' Works like DataGridView5_UserDeletedRow, but for memos. Each stored memo whose ID is no
    ''' longer in the grid is confirmed and deleted, and a No answer refills the grid.
    ''' </summary>
    Private Sub DataGridView3_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DataGridView3.UserDeletedRow
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim DRow As DataGridViewRow
        Dim SQLStr As String
        Dim i As Integer = 0
        Dim FindSign As Integer = 0

        If DGV3KoshinMuyo = 1 Then Exit Sub
        SQLStr = "Select * From MemoTbl"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try

        Do While Dr.Read
            FindSign = 0
            For i = 0 To DataGridView3.RowCount - 2
                DRow = DataGridView3.Rows(i)
                If Dr.GetString(0) = DRow.Cells(0).Value Then
                    FindSign = FindSign + 1
                    Exit For
                End If
            Next
            If FindSign = 0 Then
                If MessageBox.Show("メモ「" & Dr.GetString(2) & "」を削除しますか？", "活動管理帳", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Dr.Close()
                    MemoDGV3Disp()
                    Exit Sub
                Else
                    SQLBun = "Delete FROM MemoTbl WHERE MemoID = '" & ApolosEsc(Dr.GetString(0)) & "'"
                    RInfoDBAccess()
                End If
            End If
        Loop
        Dr.Close()
    End Sub
    ''' <summary>
    ''' Saves only when TextBox4_TextChanged has set MemoChng. Leaving also resets NoKeikokuSign, so
    ''' the next edit made without a title warns again.
    ''' </summary>
    Private Sub TextBox4_Leave(sender As Object, e As EventArgs) Handles TextBox4.Leave
        Dim GdCnt As String
        Dim GdTime As String
        Dim DRow As DataGridViewRow
        GdCnt = TextBox4.Text
        NoKeikokuSign = 0
        If MemoChng = 1 Then
            MemoChng = 0
            ApolosCheck(GdCnt)
            ' The current row is the memo whose title Label33 shows, because MemoChng is only set
            ' while a title is shown.
            DRow = DataGridView3.Rows(DataGridView3.CurrentRow.Index)
            GdTime = DateTime.Now.ToString("yyyy/MM/dd HH:mm")
            ' GdCnt already has its quotes doubled by ApolosCheck, so it goes in unchanged.
            SQLBun = "UPDATE MemoTbl SET SKTime = '" & GdTime & "' , " & "Content = '" & GdCnt & "' WHERE MemoID = '" & ApolosEsc(DRow.Cells(0).Value) & "'"
            RInfoDBAccess()
            DGV3KoshinMuyo = 1
            DRow.Cells(2).Value = GdTime
            ' The grid cells mirror the saved values under DGV3KoshinMuyo, so CellValueChanged
            ' does not write them a second time.
            DRow.Cells(4).Value = TextBox4.Text
            DGV3KoshinMuyo = 0
        End If
    End Sub
    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        If MemoSelfUpSign = 1 Then Exit Sub
        ' "---------------" in Label33 marks that no memo is selected, and an empty one a memo
        ' without a title yet. The text is then not marked as changed, and the warning shows only once.
        If Label33.Text = "---------------" Or Label33.Text = "" Then
            If NoKeikokuSign = 0 Then
                NoKeikokuSign = 1
                MessageBox.Show("最初にメモ標題から入力してください！", "活動管理帳")
            End If
        Else
            MemoChng = 1
        End If
    End Sub
    ''' <summary>
    ''' Saves the format content typed in TextBox11 to the current DataGridView5 row, then refills
    ''' the grid, which reselects the same row through CntCellIndex. Nothing is saved unless
    ''' TextBox11_TextChanged set FmtChng.
    ''' </summary>
    Private Sub TextBox11_Leave(sender As Object, e As EventArgs) Handles TextBox11.Leave
        Dim GdCnt As String
        Dim GdTime As String
        Dim DRow As DataGridViewRow
        NoKeikokuSign = 0
        If FmtChng = 1 Then
            FmtChng = 0
            GdCnt = TextBox11.Text
            ApolosCheck(GdCnt)
            DRow = DataGridView5.Rows(DataGridView5.CurrentRow.Index)
            GdTime = DateTime.Now.ToString("yyyy/MM/dd HH:mm")
            SQLBun = "UPDATE FrmtTbl SET SKTime = '" & GdTime & "' , " & "Content = '" & GdCnt & "' WHERE FrmtID = '" & ApolosEsc(DRow.Cells(0).Value) & "'"
            RInfoDBAccess()
            FormatDGV5Disp()
        End If
    End Sub
    Private Sub TextBox11_TextChanged(sender As Object, e As EventArgs) Handles TextBox11.TextChanged
        If FmtSelfUpSign = 1 Then Exit Sub
        ' Follows the same rule for formats, with Label18 as the marker; FormatDGV5Disp's hint marks the
        ' unnamed row of an empty table.
        If Label18.Text = "---------------" Or Label18.Text = "フォーマット名入力→種別→フォーマット入力↓" Then
            If NoKeikokuSign = 0 Then
                NoKeikokuSign = 1
                MessageBox.Show("最初にフォーマット名から入力してください！", "活動管理帳")
            End If
        Else
            FmtChng = 1
        End If
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the text stays one literal inside '...' in SQL; for example,
    ''' it's becomes it''s. The parameter is ByRef, so the caller's variable changes, and text
    ''' without quotes is left as it is.
    ''' </summary>
    Public Sub ApolosCheck(ByRef CheckString As String)
        If CheckString.Contains("'") Then
            CheckString = CheckString.Replace("'", "''")
        End If
    End Sub
    ''' <summary>
    ''' Mono raises a grid's CellValueChanged for its new-row line before the line becomes a real row,
    ''' while the value still reads empty. There this returns True and runs the handler again, on the
    ''' same cell, once the line is a row.
    ''' </summary>
    Public Shared Function NewRowLater(ByVal Grid As DataGridView, ByVal e As DataGridViewCellEventArgs, ByVal Handler As DataGridViewCellEventHandler) As Boolean
        ' Rows other than the new-row line go on to the handler at once.
        If e.RowIndex <> Grid.NewRowIndex Then Return False
        Grid.BeginInvoke(New Action(Sub()
                                        ' Points the current cell at the new row so the handler's
                                        ' CurrentRow reads that row.
                                        Grid.CurrentCell = Grid.Rows(e.RowIndex).Cells(e.ColumnIndex)
                                        Handler(Grid, e)
                                    End Sub))
        Return True
    End Function
    ''' <summary>
    ''' Mono's Delete key removes the selected rows without raising UserDeletedRow. Pressed with rows
    ''' selected, this runs the grid's handler once they are gone. Where the grid raises the event
    ''' as well, the handler's second run finds nothing left to delete.
    ''' </summary>
    Public Shared Sub DeletedLater(ByVal Grid As DataGridView, ByVal e As KeyEventArgs, ByVal Handler As DataGridViewRowEventHandler)
        If e.KeyCode <> Keys.Delete OrElse Grid.SelectedRows.Count = 0 Then Exit Sub
        ' Only the first selected row is passed. The handlers ignore it and compare the whole
        ' table with the grid, so one run covers every removed row.
        Dim Row As DataGridViewRow = Grid.SelectedRows(0)
        Grid.BeginInvoke(New Action(Sub() Handler(Grid, New DataGridViewRowEventArgs(Row))))
    End Sub
    ''' <summary>
    ''' The Delete key in each grid goes through DeletedLater to that grid's deletion handler.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        DeletedLater(DataGridView1, e, AddressOf DataGridView1_UserDeletedRow)
    End Sub
    Private Sub DataGridView3_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView3.KeyDown
        DeletedLater(DataGridView3, e, AddressOf DataGridView3_UserDeletedRow)
    End Sub
    Private Sub DataGridView5_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView5.KeyDown
        DeletedLater(DataGridView5, e, AddressOf DataGridView5_UserDeletedRow)
    End Sub
    ''' <summary>
    ''' The &amp; "" turns Nothing into an empty string and any other value into its text before
    ''' quotes are doubled, so grid cell values can be passed straight in.
    ''' </summary>
    Private Function ApolosEsc(ByVal EscValue As Object) As String
        Dim EscString As String = EscValue & ""
        ApolosCheck(EscString)
        Return EscString
    End Function
    ''' <summary>
    ''' Runs SQLBun, choosing the branch by keyword. "UPDATE" and "INSERT" store the affected row
    ''' count in UpdateCount, while "Create", "Delete" and "Drop" just execute. Contains is
    ''' case-sensitive, so statements must spell these words exactly this way; "DELETE FROM" matches
    ''' no branch and is not run.
    ''' </summary>
    Public Sub RInfoDBAccess()
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLBun, cn)
            If SQLBun.Contains("UPDATE") Then
                UpdateCount = Com.ExecuteNonQuery
            ElseIf SQLBun.Contains("INSERT") Then
                UpdateCount = Com.ExecuteNonQuery
            ElseIf SQLBun.Contains("Create") Then
                Com.ExecuteNonQuery()
            ElseIf SQLBun.Contains("Delete") Then
                Com.ExecuteNonQuery()
            ElseIf SQLBun.Contains("Drop") Then
                Com.ExecuteNonQuery()
            End If
        Catch e As Exception
            ' NoMsgSign = 999 mutes every later error dialog, so only the first failure is
            ' reported until something sets it back to 0.
            If NoMsgSign <> 999 Then
                MessageBox.Show(e.Message, "活動管理帳")
                MessageBox.Show("データベースを正しく接続した後、活動管理帳を起動して下さい。", "活動管理帳")
                NoMsgSign = 999
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reports a failed query with the same one-time dialogs as RInfoDBAccess and shares its
    ''' NoMsgSign mute; the statement passed in is not displayed.
    ''' </summary>
    Public Sub DBSelectErrorMsg(ByVal SQLSelectStatement As String, ByVal SelectError As String)
        If NoMsgSign <> 999 Then
            MessageBox.Show(SelectError, "活動管理帳")
            MessageBox.Show("データベースを正しく接続した後、活動管理帳を起動して下さい。", "活動管理帳")
            NoMsgSign = 999
        End If
    End Sub
    ''' <summary>
    ''' Clears both marks everywhere first. It then marks the ComboBox1 format as Used in FrmtTbl,
    ''' and the report for NippoDayByUser and that format as NCurrent in NippoTbl.
    ''' SetFrmtNameToCombo and NippoSelfOutput restore them at the next start. Errors are muted for
    ''' the whole run, and the mute is lifted at the end.
    ''' </summary>
    Private Sub CntFormatSave()
        ' Returns while a combo is being rebuilt, when ComboBox1.Text is not yet a real choice.
        If ComboChangeByMe = 1 Then Exit Sub
        NoMsgSign = 999
        SQLBun = "UPDATE FrmtTbl SET Used = '' WHERE Used = '1'"
        RInfoDBAccess()

        SQLBun = "UPDATE FrmtTbl SET Used = '1' WHERE FrmtName = '" & ApolosEsc(ComboBox1.Text) & "'"
        RInfoDBAccess()

        SQLBun = "UPDATE NippoTbl SET NCurrent = '' WHERE NCurrent = '1'"
        RInfoDBAccess()

        SQLBun = "UPDATE NippoTbl SET NCurrent = '1' WHERE TrgtDay = '" & ApolosEsc(NippoDayByUser) & "' AND UsedFrmt = '" & ApolosEsc(ComboBox1.Text) & "'"
        RInfoDBAccess()

        ' When no row exists for this day and format, one is inserted with empty content and
        ' NCurrent 1. The report list skips such rows, and NippoOutput treats them as absent and
        ' shows the template.
        If UpdateCount = 0 Then
            SQLBun = "INSERT INTO NippoTbl VALUES('" & DateTime.Now.ToString("yyyyMMddHHmmss") & "','" & DateTime.Now.ToString("yyyy/MM/dd HH:mm") & "','" & ApolosEsc(NippoDayByUser) & "','','" & ApolosEsc(ComboBox1.Text) & "','1','','','','')"
            RInfoDBAccess()
        End If

        NoMsgSign = 0
    End Sub
    ''' <summary>
    ''' The new format is saved as current before the editor loads its report for the same day.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        CntFormatSave()
        ' GetNippoDayToYobi cannot parse an empty day, so the label waits until a day is chosen.
        If NippoDayByUser <> "" Then
            Label16.Text = "★" & NippoDayByUser & "(" & GetNippoDayToYobi(NippoDayByUser) & ") " & ComboBox1.Text
        End If

        NippoOutput()
    End Sub
    ''' <summary>
    ''' Fills a combo with every format name in ID order and shows the one whose Used field (5) is
    ''' "1", or the first name if none is marked. In that case the shown name is marked in the
    ''' table. With formats X, Y (Used 1) and Z, the text goes to X, then to Y, and stays on Y.
    ''' ComboChangeByMe is 1 throughout, so CntFormatSave skips the change events this raises.
    ''' </summary>
    Public Sub SetFrmtNameToCombo(ByRef ComboCtrl As ComboBox)
        Dim UsedSign As Integer = 0
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim SQLStr As String

        ComboChangeByMe = 1

        ComboCtrl.Items.Clear()
        ComboCtrl.Text = ""

        SQLStr = "Select * From FrmtTbl ORDER BY FrmtID ASC"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
            Do While Dr.Read
                ComboCtrl.Items.Add(Dr.GetString(2))
                If ComboCtrl.Text = "" Then
                    ComboCtrl.Text = Dr.GetString(2)
                End If
                If Dr.GetString(5) = "1" Then
                    ComboCtrl.Text = Dr.GetString(2)
                    UsedSign = 1
                End If
            Loop
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try
        Dr.Close()

        If UsedSign = 0 Then
            If ComboCtrl.Text <> "" Then
                SQLBun = "UPDATE FrmtTbl SET Used = '1' WHERE FrmtName = '" & ApolosEsc(ComboCtrl.Text) & "'"
                RInfoDBAccess()
            End If
        End If
        ComboChangeByMe = 0
    End Sub
    ''' <summary>
    ''' Fills the report-list filter combo with the all-reports entry first, then every format name,
    ''' and shows the all-reports entry. UsedSign is never raised here, so the closing UPDATE runs
    ''' with that entry's text and changes only a format with exactly that name.
    ''' </summary>
    Private Sub SetFrmtNameToCombo2(ByRef ComboCtrl As ComboBox)
        Dim UsedSign As Integer = 0
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim SQLStr As String

        ComboChangeByMe = 1

        ComboCtrl.Items.Clear()
        ComboCtrl.Text = "全ての報告書"
        ComboCtrl.Items.Add("全ての報告書")
        SQLStr = "Select * From FrmtTbl ORDER BY FrmtID ASC"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
            Do While Dr.Read
                ComboCtrl.Items.Add(Dr.GetString(2))
            Loop
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try
        Dr.Close()

        If UsedSign = 0 Then
            If ComboCtrl.Text <> "" Then
                SQLBun = "UPDATE FrmtTbl SET Used = '1' WHERE FrmtName = '" & ApolosEsc(ComboCtrl.Text) & "'"
                RInfoDBAccess()
            End If
        End If
        ComboChangeByMe = 0
    End Sub
    ''' <summary>
    ''' The last day of the selection becomes the report day, and the editor, the monthly goal and
    ''' the yearly goal reload for it. The date is stored as text, and the later slicing expects the
    ''' yyyy/MM/dd shape.
    ''' </summary>
    Private Sub MonthCalendar2_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar2.DateSelected
        Label16.Text = "★" & MonthCalendar2.SelectionEnd.Date & "(" & GetNumberToYobi(MonthCalendar2.SelectionEnd.DayOfWeek) & ") " & ComboBox1.Text
        NippoDayByUser = MonthCalendar2.SelectionEnd.Date
        NippoOutput()
        TukiMokuhyouOutput()
        NenMokuhyouOutput()
    End Sub
    ''' <summary>
    ''' Maps a day-of-week number, from 0 for Sunday up to 5 for Friday, to its one-kanji name; any
    ''' other value gives Saturday's.
    ''' </summary>
    Private Function GetNumberToYobi(ByVal YNumber As String) As String
        If YNumber = 0 Then
            Return "日"
        ElseIf YNumber = 1 Then
            Return "月"
        ElseIf YNumber = 2 Then
            Return "火"
        ElseIf YNumber = 3 Then
            Return "水"
        ElseIf YNumber = 4 Then
            Return "木"
        ElseIf YNumber = 5 Then
            Return "金"
        Else
            Return "土"
        End If
    End Function
    ''' <summary>
    ''' Restores the report marked NCurrent 1. Its day becomes NippoDayByUser, its content goes to
    ''' TextBox10, its format to both combos, and the calendar moves to that day. With no stored
    ''' content the format's template is shown instead, with "#YYYY/MM/DD#" replaced by the day and
    ''' "#YYYY/MM#" by its year and month. If several rows carry the mark, the last one read wins.
    ''' </summary>
    Private Sub NippoSelfOutput()
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim SQLStr As String

        SelfUpSign = "Yes"
        TextBox10.Text = ""
        SelfUpSign = ""

        SQLStr = "Select * From NippoTbl WHERE NCurrent = '1'"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
            Do While Dr.Read
                NippoDayByUser = Dr.GetString(2)

                SelfUpSign = "Yes"
                TextBox10.Text = Dr.GetString(3)
                SelfUpSign = ""

                ComboBox1.Text = Dr.GetString(4)
                ComboBox3.Text = Dr.GetString(4)
            Loop
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try
        Dr.Close()

        ' Without a current report the label shows the usage hint, and the calendar and goals keep
        ' their state.
        If NippoDayByUser = "" Then
            Label16.Text = "報告書作成：カレンダークリック→フォーマット呼出→報告書入力↓"
            Exit Sub
        End If

        Label16.Text = "★" & NippoDayByUser & "(" & GetNippoDayToYobi(NippoDayByUser) & ") " & ComboBox1.Text

        ' Positions 0-3, 5-6 and 8-9 of the yyyy/MM/dd text give the year, month and day.
        Dim MonthDay As DateTime = New DateTime(CInt(NippoDayByUser.Substring(0, 4)), CInt(NippoDayByUser.Substring(5, 2)), CInt(NippoDayByUser.Substring(8, 2)))
        MonthCalendar2.SetDate(MonthDay)

        If TextBox10.Text = "" Then
            SQLStr = "Select * From FrmtTbl WHERE FrmtName = '" & ApolosEsc(ComboBox1.Text) & "'"
            Try
                Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
                Dr = Com.ExecuteReader
                Do While Dr.Read
                    NippoContent = Dr.GetString(3)
                Loop
            Catch ex As Exception
                DBSelectErrorMsg(SQLStr, ex.Message)
                Exit Sub
            End Try
            Dr.Close()
            ' When no format has this name, NippoContent is still Nothing and Replace throws. The
            ' empty Catch skips past it, and the box ends up empty.
            Try
                NippoContent = NippoContent.Replace("#YYYY/MM/DD#", NippoDayByUser)
            Catch ex As Exception
            End Try
            Try
                NippoContent = NippoContent.Replace("#YYYY/MM#", NippoDayByUser.Substring(0, 7))
            Catch ex As Exception
            End Try
            SelfUpSign = "Yes"
            TextBox10.Text = NippoContent
            SelfUpSign = ""
            ' Label5 stays visible while the editor holds template text rather than a saved
            ' report; TextBox10_TextChanged hides it once the user types.
            Label5.Visible = True
        Else
            Label5.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Same mapping as GetNumberToYobi, but it works from the report day text sliced by position.
    ''' Text shorter than ten characters, or not numeric at those positions, throws, which is why
    ''' callers check for an empty day first.
    ''' </summary>
    Private Function GetNippoDayToYobi(ByVal NippoDayByUser As String) As String
        Dim MonthDay As DateTime = New DateTime(CInt(NippoDayByUser.Substring(0, 4)), CInt(NippoDayByUser.Substring(5, 2)), CInt(NippoDayByUser.Substring(8, 2)))
        If MonthDay.DayOfWeek = DayOfWeek.Sunday Then
            Return "日"
        ElseIf MonthDay.DayOfWeek = DayOfWeek.Monday Then
            Return "月"
        ElseIf MonthDay.DayOfWeek = DayOfWeek.Tuesday Then
            Return "火"
        ElseIf MonthDay.DayOfWeek = DayOfWeek.Wednesday Then
            Return "水"
        ElseIf MonthDay.DayOfWeek = DayOfWeek.Thursday Then
            Return "木"
        ElseIf MonthDay.DayOfWeek = DayOfWeek.Friday Then
            Return "金"
        Else
            Return "土"
        End If
    End Function
    ''' <summary>
    ''' Shows the report stored for NippoDayByUser and the ComboBox1 format. When there is none, or
    ''' its content is empty, it shows the format's template with the same placeholder replacement
    ''' as NippoSelfOutput. If several rows match, the last one's content is kept.
    ''' </summary>
    Private Sub NippoOutput()
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim SQLStr As String

        ' Cleared so a previous day's or format's text cannot stand in for a missing report.
        NippoContent = ""
        SQLStr = "Select * From NippoTbl WHERE TrgtDay = '" & ApolosEsc(NippoDayByUser) & "' AND UsedFrmt = '" & ApolosEsc(ComboBox1.Text) & "'"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
            Do While Dr.Read
                NippoContent = Dr.GetString(3)
            Loop
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try
        Dr.Close()
        If NippoContent <> "" Then
            SelfUpSign = "Yes"
            TextBox10.Text = NippoContent
            SelfUpSign = ""

            Label5.Visible = False

            Exit Sub
        End If

        Label5.Visible = True
        SQLStr = "Select * From FrmtTbl WHERE FrmtName = '" & ApolosEsc(ComboBox1.Text) & "'"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
            Do While Dr.Read
                NippoContent = Dr.GetString(3)
            Loop
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try
        Dr.Close()
        Try
            NippoContent = NippoContent.Replace("#YYYY/MM/DD#", NippoDayByUser)
        Catch ex As Exception
        End Try
        Try
            NippoContent = NippoContent.Replace("#YYYY/MM#", NippoDayByUser.Substring(0, 7))
        Catch ex As Exception
        End Try
        SelfUpSign = "Yes"
        TextBox10.Text = NippoContent
        SelfUpSign = ""
    End Sub
    ''' <summary>
    ''' Saves the typed report. The NCurrent mark moves to the row for this day and format, which
    ''' gets the text and the save time. An INSERT with a fresh ID follows when the UPDATE found no
    ''' row (UpdateCount 0). A day that CntFormatSave has already marked has its empty row and takes
    ''' the UPDATE path.
    ''' </summary>
    Private Sub TextBox10_Leave(sender As Object, e As EventArgs) Handles TextBox10.Leave
        If HokokuChng = 1 Then
            HokokuChng = 0
            SQLBun = "UPDATE NippoTbl SET NCurrent = '' WHERE NCurrent = '1'"
            RInfoDBAccess()

            SQLBun = "UPDATE NippoTbl SET Content = '" & ApolosEsc(TextBox10.Text) & "' , SKTime = '" & DateTime.Now.ToString("yyyy/MM/dd HH:mm") & "' , NCurrent = '1' WHERE TrgtDay = '" & ApolosEsc(NippoDayByUser) & "' AND UsedFrmt = '" & ApolosEsc(ComboBox1.Text) & "'"
            RInfoDBAccess()

            If UpdateCount = 0 Then
                SQLBun = "INSERT INTO NippoTbl VALUES('" & DateTime.Now.ToString("yyyyMMddHHmmss") & "','" & DateTime.Now.ToString("yyyy/MM/dd HH:mm") & "','" & ApolosEsc(NippoDayByUser) & "','" & ApolosEsc(TextBox10.Text) & "','" & ApolosEsc(ComboBox1.Text) & "','1','','','','')"
                RInfoDBAccess()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Typing marks the report to be saved on leave and hides Label5, since the text is no longer
    ''' just the template.
    ''' </summary>
    Private Sub TextBox10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox10.TextChanged
        If SelfUpSign = "Yes" Then Exit Sub
        HokokuChng = 1
        Label5.Visible = False
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Form2 As New Form2
        Form2.Show()
    End Sub
    ''' <summary>
    ''' Saves the monthly goal for the report day's year and month on every leave, with no dirty
    ''' flag: UPDATE first, then INSERT when no row matched. With no day chosen, Substring throws
    ''' and nothing is saved. Month keys have seven characters and year keys four, so both kinds
    ''' share MokuhyoTbl without colliding.
    ''' </summary>
    Private Sub TextBox13_Leave(sender As Object, e As EventArgs) Handles TextBox13.Leave
        Try
            TukiMokuhyoTrgTime = NippoDayByUser.Substring(0, 7)
        Catch ex As Exception
            Exit Sub
        End Try

        SQLBun = "UPDATE MokuhyoTbl SET Content = '" & ApolosEsc(TextBox13.Text) & "' WHERE TrgtTime = '" & ApolosEsc(TukiMokuhyoTrgTime) & "'"
        RInfoDBAccess()

        If UpdateCount = 0 Then
            ' Values go in by position: ID, save time, key, content, then five empty columns.
            SQLBun = "INSERT INTO MokuhyoTbl VALUES('" & DateTime.Now.ToString("yyyyMMddHHmmss") & "','" & DateTime.Now.ToString("yyyy/MM/dd HH:mm") & "','" & ApolosEsc(TukiMokuhyoTrgTime) & "','" & ApolosEsc(TextBox13.Text) & "','','','','','')"
            RInfoDBAccess()
        End If
    End Sub
    ''' <summary>
    ''' Clears TextBox13 and fills it from the MokuhyoTbl row keyed by the year and month, if one
    ''' exists; Label3 names that month. Nothing changes when no day is set.
    ''' </summary>
    Private Sub TukiMokuhyouOutput()
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim SQLStr As String

        Try
            TukiMokuhyoTrgTime = NippoDayByUser.Substring(0, 7)
        Catch ex As Exception
            Exit Sub
        End Try

        TextBox13.Text = ""
        SQLStr = "Select * From MokuhyoTbl WHERE TrgtTime = '" & ApolosEsc(TukiMokuhyoTrgTime) & "'"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
            Do While Dr.Read
                TextBox13.Text = Dr.GetString(3)
            Loop
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try
        Dr.Close()

        Label3.Text = TukiMokuhyoTrgTime & " 目標・予定"
    End Sub
    ''' <summary>
    ''' Same as TextBox13_Leave, but for the yearly goal, keyed by the first four characters of the
    ''' report day.
    ''' </summary>
    Private Sub TextBox5_Leave(sender As Object, e As EventArgs) Handles TextBox5.Leave
        Try
            NenMokuhyoTrgTime = NippoDayByUser.Substring(0, 4)
        Catch ex As Exception
            Exit Sub
        End Try
        SQLBun = "UPDATE MokuhyoTbl SET Content = '" & ApolosEsc(TextBox5.Text) & "' WHERE TrgtTime = '" & ApolosEsc(NenMokuhyoTrgTime) & "'"
        RInfoDBAccess()

        If UpdateCount = 0 Then
            SQLBun = "INSERT INTO MokuhyoTbl VALUES('" & DateTime.Now.ToString("yyyyMMddHHmmss") & "','" & DateTime.Now.ToString("yyyy/MM/dd HH:mm") & "','" & ApolosEsc(NenMokuhyoTrgTime) & "','" & ApolosEsc(TextBox5.Text) & "','','','','','')"
            RInfoDBAccess()
        End If
    End Sub
    ''' <summary>
    ''' Yearly counterpart of TukiMokuhyouOutput, filling TextBox5 and Label10.
    ''' </summary>
    Private Sub NenMokuhyouOutput()
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim SQLStr As String

        Try
            NenMokuhyoTrgTime = NippoDayByUser.Substring(0, 4)
        Catch ex As Exception
            Exit Sub
        End Try

        TextBox5.Text = ""
        SQLStr = "Select * From MokuhyoTbl WHERE TrgtTime = '" & ApolosEsc(NenMokuhyoTrgTime) & "'"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
            Do While Dr.Read
                TextBox5.Text = Dr.GetString(3)
            Loop
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try
        Dr.Close()

        Label10.Text = NenMokuhyoTrgTime & "年 目標・予定"
    End Sub
    ''' <summary>
    ''' Deletes reports removed from DataGridView1 by comparing the stored rows under the current
    ''' filter with the grid. Reports with content are confirmed first, and a No answer stops the
    ''' pass and refills the list. Rows with empty content are never listed, so each pass also
    ''' deletes every such row under the filter without asking. This includes the row CntFormatSave
    ''' uses to mark the current day.
    ''' </summary>
    Private Sub DataGridView1_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim DRow As DataGridViewRow
        Dim SQLStr As String
        Dim i As Integer = 0
        Dim FindSign As Integer = 0

        If ComboBox3.Text = "全ての報告書" Then
            SQLStr = "Select * From NippoTbl ORDER BY TrgtDay DESC"
        Else
            SQLStr = "Select * From NippoTbl WHERE UsedFrmt = '" & ApolosEsc(ComboBox3.Text) & "' ORDER BY TrgtDay DESC"
        End If

        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try

        Do While Dr.Read
            FindSign = 0
            ' The loop covers every grid row, up to RowCount - 1.
            For i = 0 To DataGridView1.RowCount - 1
                DRow = DataGridView1.Rows(i)
                If Dr.GetString(0) = DRow.Cells(0).Value Then
                    FindSign = FindSign + 1
                    Exit For
                End If
            Next
            If FindSign = 0 Then
                If Dr.GetString(3) <> "" Then
                    If MessageBox.Show(Dr.GetString(2) & " " & Dr.GetString(4) & "を削除しますか？", "活動管理帳", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Dr.Close()
                        NippoDGV1Disp(ComboBox3.Text)
                        Exit Sub
                    End If
                End If
                SQLBun = "Delete FROM NippoTbl WHERE NippoID = '" & ApolosEsc(Dr.GetString(0)) & "'"
                RInfoDBAccess()
            End If
        Loop
        Dr.Close()
    End Sub
    ''' <summary>
    ''' Lets the user pick a .mdb file, stores its path in the registry, reconnects cn to it and
    ''' reloads everything as Load does. CreateSubKey opens the key or creates it. The report list
    ''' reloads unfiltered, and the saved format and memo rows reset to 0 before their refills,
    ''' since the new file may hold fewer rows.
    ''' </summary>
    Private Sub Button8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim RegKey As RegistryKey = Registry.CurrentUser

        OpenFileDialog1.Title = "活動管理帳の情報源の設定"
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.Filter = "データベース|*.mdb"
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                RegKey = RegKey.CreateSubKey("Software\Belbevan\ActKanriTyo")
                RegKey.SetValue("ActInfoPath", OpenFileDialog1.FileName)
                ActInfoPath = OpenFileDialog1.FileName
                TextBox3.Text = OpenFileDialog1.FileName
                RegKey.Close()
                MessageBox.Show("活動管理帳情報の格納パス設定が完了しました。", "活動管理帳")
            Catch ex As Exception
                MessageBox.Show(ex.Message, "活動管理帳")
                Exit Sub
            End Try

            Try
                ' Any error from closing is ignored so the reconnect still runs.
                cn.Close()
            Catch ex As Exception
            End Try

            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ActInfoPath

            Try
                cn.Open()
            Catch ex As Exception
                MessageBox.Show("データベースオープンエラー：" & ex.Message, "活動管理帳")
                Exit Sub
            End Try

            Timer1.Interval = 1000
            MonthCalendar2.MaxSelectionCount = 365

            SetFrmtNameToCombo(ComboBox1)
            SetFrmtNameToCombo2(ComboBox3)
            NippoSelfOutput()

            TukiMokuhyouOutput()
            NenMokuhyouOutput()
            NippoDGV1Disp("全ての報告書")
            CntCellIndex = 0
            FormatDGV5Disp()

            TextBox3.Text = ActInfoPath

            CntCellIndexM = 0
            MemoDGV3Disp()
            FukiDasiGamen()
        End If
    End Sub
    ''' <summary>
    ''' Joins the content of each report row selected as a whole row, each followed by CR LF and a
    ''' separator line. The text and a title go to a new Form14 through FileOutTiTle and FileOutCnt
    ''' before it is shown. With nothing selected, only a prompt appears.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim GHoukokuCnt As String = ""
        Dim i As Integer
        Dim ThisRow As DataGridViewRow
        Dim Form14 As New Form14

        For i = 0 To DataGridView1.RowCount - 1
            ThisRow = DataGridView1.Rows(i)
            If ThisRow.Selected = True Then
                GHoukokuCnt = GHoukokuCnt & ThisRow.Cells(5).Value.ToString & Chr(13) & Chr(10) & "++++++++++++++++++++++++++++++" & Chr(13) & Chr(10)
            End If
        Next

        If GHoukokuCnt = "" Then
            MessageBox.Show("ファイルに出力したい報告書を報告書一覧上で指定してください！", "活動管理帳")
            Exit Sub
        End If

        FileOutTiTle = "報告書内容のテキストファイル出力"
        FileOutCnt = GHoukokuCnt

        Form14.Show()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Form5 As New Form5
        Form5.Show()
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim Form3 As New Form3
        Form3.Show()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim Form7 As New Form7
        Form7.Show()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim Form8 As New Form8
        Form8.Show()
    End Sub

    ''' <summary>
    ''' Same for memos: each selected row gives "●", its title, a line break, its content and a
    ''' blank line. The loop stops before the trailing new-row line.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim GHoukokuCnt As String = ""
        Dim i As Integer
        Dim ThisRow As DataGridViewRow
        Dim Form14 As New Form14

        For i = 0 To DataGridView3.RowCount - 2
            ThisRow = DataGridView3.Rows(i)
            If ThisRow.Selected = True Then
                GHoukokuCnt = GHoukokuCnt & "●" & ThisRow.Cells(3).Value.ToString & Chr(13) & Chr(10) & ThisRow.Cells(4).Value.ToString & Chr(13) & Chr(10) & Chr(13) & Chr(10)
            End If
        Next

        If GHoukokuCnt = "" Then
            MessageBox.Show("ファイルに出力したいメモをメモ一覧上で指定してください！", "活動管理帳")
            Exit Sub
        End If

        FileOutTiTle = "メモ内容のテキストファイル出力"
        FileOutCnt = GHoukokuCnt

        Form14.Show()
    End Sub

    ''' <summary>
    ''' Reads the stored user ID and password. If a user is stored, LogonFrm2 gets both so the logon
    ''' can be changed; otherwise the user is asked whether to turn logon on, and LogonFrm is shown.
    ''' A missing key makes OpenSubKey return Nothing, so GetValue throws and the message path ends
    ''' the click.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim LogonFrm As New LogonFrm
        Dim ReLogonFrm As New LogonFrm2
        Dim RKan As RegistryKey = Registry.CurrentUser
        Dim NowUser As String = ""
        Dim NowPswrd As String = ""

        Try
            RKan = RKan.OpenSubKey("Software\Belbevan\ActKanriTyo")
            NowUser = RKan.GetValue("UserID")
            NowPswrd = RKan.GetValue("PassWord")
            RKan.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "活動管理帳")
            Exit Sub
        End Try

        If NowUser <> "" Then
            ReLogonFrm.TextBox1.Text = NowUser
            ReLogonFrm.NowUserID = NowUser
            ReLogonFrm.KyuPassWord = NowPswrd
            ReLogonFrm.ShowDialog()
        Else
            If MessageBox.Show("活動管理帳のログオン機能を使用にしますか？", "活動管理帳", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                LogonFrm.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a mail from the memo editor. Each line of TextBox4, the last one included, is
    ''' followed by "%0D%0A", the percent-encoded CR LF; lines "a" and "b" give "a%0D%0Ab%0D%0A". An
    ''' empty box has no lines, so the body stays empty. The subject is the memo title in Label33.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Form11 As New Form11

        ThisMailstrBody = ""
        Dim ii As Integer
        Dim hokokusyo() As String
        hokokusyo = TextBox4.Lines
        For ii = 0 To (hokokusyo.GetUpperBound(0))
            ThisMailstrBody = ThisMailstrBody & hokokusyo(ii) & "%0D%0A"
        Next

        ThisMailstrSubject = Label33.Text
        ThisMailShubetu = "メモをメール送信"
        Form11.Show()
    End Sub
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Dim Form9 As New Form9
        Form9.Show()
    End Sub
    ''' <summary>
    ''' Reloads the report list with the chosen filter.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        NippoDGV1Disp(ComboBox3.Text)
    End Sub

    ''' <summary>
    ''' Same as Button1, but for the report editor TextBox10, with the day-and-format label as the
    ''' subject.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Dim Form11 As New Form11

        ThisMailstrBody = ""
        Dim ii As Integer
        Dim hokokusyo() As String
        hokokusyo = TextBox10.Lines
        For ii = 0 To (hokokusyo.GetUpperBound(0))
            ThisMailstrBody = ThisMailstrBody & hokokusyo(ii) & "%0D%0A"
        Next

        ThisMailstrSubject = Label16.Text
        ThisMailShubetu = "報告書をメール送信"
        Form11.Show()
    End Sub

    ''' <summary>
    ''' Same as Button1, but for the list preview TextBox6, with Label11 as the subject.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim Form11 As New Form11

        ThisMailstrBody = ""
        Dim ii As Integer
        Dim hokokusyo() As String
        hokokusyo = TextBox6.Lines
        For ii = 0 To (hokokusyo.GetUpperBound(0))
            ThisMailstrBody = ThisMailstrBody & hokokusyo(ii) & "%0D%0A"
        Next

        ThisMailstrSubject = Label11.Text
        ThisMailShubetu = "報告書をメール送信"
        Form11.Show()
    End Sub
    ''' <summary>
    ''' Opens one Form13 for every memo whose field 4, the check box in DataGridView3, is True. The
    ''' three public fields are set just before each Show and are overwritten by the next matching
    ''' memo.
    ''' </summary>
    Private Sub FukiDasiGamen()
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim SQLStr As String

        SQLStr = "Select * From MemoTbl"
        Try
            Com = New System.Data.OleDb.OleDbCommand(SQLStr, cn)
            Dr = Com.ExecuteReader
        Catch ex As Exception
            DBSelectErrorMsg(SQLStr, ex.Message)
            Exit Sub
        End Try

        Do While Dr.Read
            If Dr.GetValue(4) = True Then
                Dim FukiDasiForm13 As New Form13
                FukiDasiMemoName = Dr.GetString(2)
                FukiDasiMemo = Dr.GetString(3)
                ThisMemoID = Dr.GetString(0)
                FukiDasiForm13.Show()
            End If
        Loop
        Dr.Close()
    End Sub
    ''' <summary>
    ''' Saves edits made in the list preview to the NippoTbl row matched by the day and format of
    ''' the selected grid row. It then updates that row's time and content cells. When that report
    ''' is the one open in the editor, TextBox10 is updated too, under SelfUpSign so the copy is not
    ''' taken for typing.
    ''' </summary>
    Private Sub TextBox6_Leave(sender As Object, e As EventArgs) Handles TextBox6.Leave
        If HokokuChng2 = 1 Then
            HokokuChng2 = 0
            Dim GdTime As String = DateTime.Now.ToString("yyyy/MM/dd HH:mm")
            Dim DRow As DataGridViewRow
            If DataGridView1.CurrentRow Is Nothing Then Exit Sub
            DRow = DataGridView1.Rows(DataGridView1.CurrentRow.Index)
            SQLBun = "UPDATE NippoTbl SET Content = '" & ApolosEsc(TextBox6.Text) & "' , SKTime = '" & GdTime & "'" & " WHERE TrgtDay = '" & ApolosEsc(DRow.Cells(2).Value) & "' AND UsedFrmt = '" & ApolosEsc(DRow.Cells(4).Value) & "'"
            RInfoDBAccess()
            DRow.Cells(3).Value = GdTime
            DRow.Cells(5).Value = TextBox6.Text

            ' The editor shows the same report only when both its day and its format match this
            ' row.
            If NippoDayByUser = DRow.Cells(2).Value Then
                If ComboBox1.Text = DRow.Cells(4).Value Then
                    SelfUpSign = "Yes"
                    TextBox10.Text = TextBox6.Text
                    SelfUpSign = ""
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Typing in the preview marks it to be saved on leave.
    ''' </summary>
    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        If SelfUpSign2 = 1 Then Exit Sub
        HokokuChng2 = 1
    End Sub
End Class
