''' <summary>
''' A dialog whose only behaviour is closing itself on Button1.
''' </summary>
Public Class Form10

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
