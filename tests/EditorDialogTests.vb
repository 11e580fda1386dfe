Public Class EditorDialogTests

    Private Const Title As String = "Editor"
    Private Const Warning As String = "Changed"

    Private Shared Function ShowEditor(ByVal drive As Action(Of GalleVik.frmNavEditor)) As GalleVik.GalleVik
        Dim pad As New GalleVik.GalleVik
        pad.Text = "first text"
        pad.FormTitle = Title
        pad.ChangedWarningTitleText = Warning
        WhenShown(Title, Sub(f) drive(CType(f, GalleVik.frmNavEditor)))
        pad.ShowDialog()
        Return pad
    End Function

    <Fact>
    Public Sub OkStoresEditsAndCancelWarnsOnce()
        Ui.Run(Sub()
                   ' OK with edits: no warning, the text is stored.
                   Dim pad As GalleVik.GalleVik = ShowEditor(Sub(editor)
                                                                 editor.txtTextbox.AppendText(" edited")
                                                                 editor.btnOK.PerformClick()
                                                             End Sub)
                   Assert.True(pad.DialogResultOK)
                   Assert.Equal("first text edited", pad.Text)

                   ' OK without edits reports no change.
                   pad = ShowEditor(Sub(editor) editor.btnOK.PerformClick())
                   Assert.False(pad.DialogResultOK)

                   ' Cancel with edits: No keeps the editor open, Yes closes it without storing.
                   Dim stayedOpen As Boolean
                   pad = ShowEditor(Sub(editor)
                                        editor.txtTextbox.AppendText(" edited")
                                        Answer(Warning, "No")
                                        editor.btnCancel.PerformClick()
                                        stayedOpen = editor.Visible AndAlso editor.txtTextbox.Text = "first text edited"
                                        Answer(Warning, "Yes")
                                        editor.btnCancel.PerformClick()
                                    End Sub)
                   Assert.True(stayedOpen)
                   Assert.False(pad.DialogResultOK)
                   Assert.Equal("first text", pad.Text)
               End Sub)
    End Sub

End Class
