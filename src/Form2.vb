''' <summary>
''' Form where the first button copies the text box contents to the clipboard and the second button
''' closes the form.
''' </summary>
Public Class Form2

    Private Sub GhostButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GhostButton1.Click
        Clipboard.SetText(Me.GhostTextBox1.Text)
    End Sub

    Private Sub GhostButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GhostButton2.Click
        Me.Close()
    End Sub
End Class
