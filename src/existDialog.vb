Public Class existDialog

    ' Each button's Tag is its answer: SKIP, SKIPALL, RENAME, RENAMEALL, OVERWRITE or OVERWRITEALL.
    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click
        Me.Tag = CType(sender, Button).Tag
        Me.Close()
    End Sub
End Class
