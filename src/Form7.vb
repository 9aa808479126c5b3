''' <summary>
''' Help window of the フォーマット管理 tab's 操作説明 button: Form10's layout with its own title and text.
''' </summary>
Public Class Form7

End Class
