''' <summary>
''' Saves My.Settings when Button1 is clicked, has Form1 remove and then set its hotkey, and hides
''' and closes this form.
''' </summary>
Public Class Form2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Settings.Save()
  
        ' Form1's hotkey is removed and set again only after the settings have been saved.
        Form1.removehotkey()
        Form1.sethotkey()

        Me.Hide()
        Me.Close()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub

End Class
