''' <summary>
''' Closes the about form when the user clicks its picture box.
''' </summary>
Public Class frmAbout

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

End Class
