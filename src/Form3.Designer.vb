<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits TalveTix.Form10

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'Form3
        '
        Me.Name = "Form3"
        Me.Text = "報告書一覧操作の説明"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
