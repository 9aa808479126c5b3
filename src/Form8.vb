''' <summary>
''' Help window of the メモ作成 tab's 操作説明 button: Form10's layout with its own title and text.
''' </summary>
Public Class Form8

End Class
