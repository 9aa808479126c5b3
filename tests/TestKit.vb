Imports System.Reflection
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a new registry key and database, the program's own main window (the
''' default instance Form1, as the start makes it), and a user's answers to the windows that come
''' up on top of it.
''' </summary>
Public Module TestKit
    Public Const Key As String = "Software\Belbevan\ActKanriTyo"

    ''' <summary>A new database file made from the schema, as the README makes one.</summary>
    Public Function NewDatabase() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
        SqliteConnection.CreateFile(path)
        Sql(path, IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ActInfo.sql")))
        Return path
    End Function

    ''' <summary>Runs SQL on the file beside the program's connection; returns the first value.</summary>
    Public Function Sql(path As String, text As String) As Object
        Using cn As New SqliteConnection("Data Source=" & path)
            cn.Open()
            Using Com As New SqliteCommand(text, cn)
                Return Com.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Adds a row to a table of the file, all columns given in order.</summary>
    Public Sub Row(path As String, table As String, ParamArray values As Object())
        Using cn As New SqliteConnection("Data Source=" & path)
            cn.Open()
            Using Com As New SqliteCommand("INSERT INTO " & table & " VALUES(" & String.Join(",", values.Select(Function(v) "?")) & ")", cn)
                For Each v As Object In values
                    Com.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
                Com.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>A new registry key, licensed through LINOFrm as a user does it, pointing at db.</summary>
    Public Sub NewRegistry(Optional db As String = "")
        Registry.CurrentUser.DeleteSubKeyTree(Key, False)
        Using f As New LINOFrm
            f.Show()
            f.TextBox1.Text = "KtD9M2Pw0X"
            f.Button1.PerformClick()
        End Using
        Setting("ActInfoPath") = db
    End Sub

    Public Property Setting(name As String) As String
        Get
            Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(Key)
                Return If(k Is Nothing, Nothing, CStr(k.GetValue(name)))
            End Using
        End Get
        Set(value As String)
            Using k As RegistryKey = Registry.CurrentUser.CreateSubKey(Key)
                k.SetValue(name, value)
            End Using
        End Set
    End Property

    Private Watchdog As Timer
    Private Answerings As Integer
    Private ReadOnly Unexpected As New List(Of String)

    ''' <summary>
    ''' Shows the main window as the start does; answers go to the windows that come up (see
    ''' Answering). Returns the texts of the messages shown. Until CloseAll, a window that comes up
    ''' modally outside Answering is closed and fails the test there, rather than hanging it.
    ''' </summary>
    Public Function Start(ByRef main As Form1, ParamArray answers As Object()) As List(Of String)
        ' Takes the quit that Application.Exit leaves behind, which would end the next dialog at once.
        Application.DoEvents()
        Dim f As Form1 = Global.TalveTix.My.MyProject.Forms.Form1
        main = f
        If Watchdog Is Nothing Then
            Watchdog = New Timer With {.Interval = 200}
            AddHandler Watchdog.Tick,
                Sub()
                    If Answerings > 0 Then Exit Sub
                    For Each d As Form In Application.OpenForms.Cast(Of Form).Where(Function(w) w.Modal AndAlso w.Visible).ToList()
                        Unexpected.Add(Describe(d))
                        d.Close()
                    Next
                End Sub
            Watchdog.Start()
        End If
        Return Answering(Sub() f.Show(), answers)
    End Function

    ''' <summary>Closes every window, the main one last, as the user would.</summary>
    Public Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
            f.Close()
        Next
        If Watchdog IsNot Nothing Then Watchdog.Dispose()
        Watchdog = Nothing
        Dim missed As String = String.Join(", ", Unexpected)
        Unexpected.Clear()
        If missed <> "" Then Throw New Xunit.Sdk.XunitException("Windows left unanswered: " & missed)
    End Sub

    Private Function Describe(d As Form) As String
        If d.GetType().Name <> "MessageBoxForm" Then Return d.GetType().Name
        Return CStr(d.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d))
    End Function

    ''' <summary>
    ''' Runs act while a user answers each window that comes up modally, in order: a DialogResult
    ''' answers a message box, an Action(Of Form) acts on any other window, which is closed if the
    ''' action leaves it open. Past the answers given, a message box gets its default button and
    ''' another window is closed. Returns the texts of the message boxes shown.
    ''' </summary>
    Public Function Answering(act As Action, ParamArray answers As Object()) As List(Of String)
        Dim shown As New List(Of String)
        Dim pending As New Queue(Of Object)(answers)
        Dim seen As New HashSet(Of Form)
        Dim watching As Action(Of Action) = Nothing
        ' A timer does not tick again while its Tick runs, so each answer runs under a new one that
        ' watches for the windows that the answer itself brings up.
        watching =
            Sub(inner)
                Dim t As New Timer With {.Interval = 50}
                AddHandler t.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If Not f.Modal OrElse Not f.Visible OrElse Not seen.Add(f) Then Continue For
                            Dim answer As Object = If(pending.Count > 0, pending.Dequeue(), Nothing)
                            If f.GetType().Name = "MessageBoxForm" Then
                                shown.Add(Describe(f))
                                f.DialogResult = If(TypeOf answer Is DialogResult, CType(answer, DialogResult), DialogResult.OK)
                            ElseIf TypeOf answer Is Action(Of Form) Then
                                watching(Sub() CType(answer, Action(Of Form))(f))
                                If f.DialogResult = DialogResult.None Then f.Close()
                            Else
                                f.Close()
                            End If
                        Next
                    End Sub
                t.Start()
                Try
                    inner()
                Finally
                    t.Dispose()
                End Try
            End Sub
        Answerings += 1
        Try
            watching(act)
        Finally
            Answerings -= 1
        End Try
        Return shown
    End Function

    ''' <summary>A user's answer to a file dialog: types the path as its file name and presses its button.</summary>
    Public Function ChooseFile(dialog As FileDialog, path As String) As Action(Of Form)
        Return Sub(d)
                   Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)
                   CType(field("fileNameComboBox"), ComboBox).Text = path
                   CType(field("openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Types text into a grid cell as a user does: edit, type, and leave the cell.</summary>
    Public Sub TypeIn(grid As DataGridView, row As Integer, column As Integer, text As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Deletes a grid row as a user does: a click on its row header, then Delete; answers the
    ''' question that follows.
    ''' </summary>
    Public Function DeleteRow(grid As DataGridView, row As Integer, answer As DialogResult) As List(Of String)
        Return Answering(
            Sub()
                Click(grid, row, -1)
                Press(grid, Keys.Delete)
            End Sub, answer)
    End Function

    ''' <summary>Clicks a grid's cell, or its row header for column -1, with the mouse.</summary>
    Public Sub Click(grid As DataGridView, row As Integer, column As Integer)
        Dim r As Rectangle = grid.GetCellDisplayRectangle(column, row, True)
        Dim at As New IntPtr((r.Top + r.Height \ 2) << 16 Or (r.Left + r.Width \ 2))
        grid.WindowTarget.OnMessage(Message.Create(grid.Handle, &H201, New IntPtr(1), at))
        grid.WindowTarget.OnMessage(Message.Create(grid.Handle, &H202, IntPtr.Zero, at))
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Presses a key on a control as the message loop hands it on: to the pre-processing first, and
    ''' then, unless that took it, to the control's window.
    ''' </summary>
    Public Sub Press(control As Control, key As Keys)
        Dim m As Message = Message.Create(control.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        If control.PreProcessControlMessage(m) <> PreProcessControlState.MessageProcessed Then control.WindowTarget.OnMessage(m)
        Application.DoEvents()
    End Sub

    ''' <summary>Raises a control's event as Windows Forms does, through its On... method.</summary>
    Public Sub Raise(control As Object, name As String, e As EventArgs)
        control.GetType().GetMethod("On" & name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub
End Module
