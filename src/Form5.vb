''' <summary>
''' Help window of the 報告書作成 tab's 操作説明 button: Form10's layout with its own title and text.
''' </summary>
Public Class Form5

End Class
