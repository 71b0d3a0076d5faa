Friend Class License

    ' No licence key exists: every check shows the evaluation notice and goes on once it is closed.
    Friend Shared Sub Check()
        Using notice As New App.Forms.AboutForm()
            notice.ShowDialog()
        End Using
    End Sub

End Class
