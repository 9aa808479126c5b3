<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form8
    Inherits TalveTix.Form10

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form8))
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'Form8
        '
        Me.Name = "Form8"
        Me.Text = "メモ作成操作の説明"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
