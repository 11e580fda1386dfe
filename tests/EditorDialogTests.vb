''' <summary>
''' Checks how GalleVik's editor dialog ends: OK with edits stores the text and reports OK, OK
''' without edits reports no change, and Cancel with edits asks in the "Changed" message box first.
''' Each case calls ShowEditor inside Ui.Run, drives the editor from its own modal loop, and then
''' checks the returned GalleVik.
''' </summary>
Public Class EditorDialogTests

    <Fact>
    Public Sub OkStoresEditsAndCancelWarnsOnce()
        Ui.Run(Sub()
                   ' OK with edits: no warning, the text is stored.
                   Dim pad As GalleVik.GalleVik = ShowEditor("first text", Sub(editor)
                                                                               editor.txtTextbox.AppendText(" edited")
                                                                               editor.btnOK.PerformClick()
                                                                           End Sub)
                   Assert.True(pad.DialogResultOK)
                   Assert.Equal("first text edited", pad.Text)

                   ' OK without edits reports no change.
                   pad = ShowEditor("first text", Sub(editor) editor.btnOK.PerformClick())
                   Assert.False(pad.DialogResultOK)

                   ' Cancel with edits: No keeps the editor open, Yes closes it without storing.
                   Dim stayedOpen As Boolean
                   pad = ShowEditor("first text", Sub(editor)
                                                      editor.txtTextbox.AppendText(" edited")
                                                      ' Answer is set up before the click because Cancel
                                                      ' opens a modal box that blocks until the timer
                                                      ' presses No in it.
                                                      Answer("Changed", "No")
                                                      editor.btnCancel.PerformClick()
                                                      ' This is read after No returns: the editor must
                                                      ' still show, with the edit kept.
                                                      stayedOpen = editor.Visible AndAlso editor.txtTextbox.Text = "first text edited"
                                                      Answer("Changed", "Yes")
                                                      editor.btnCancel.PerformClick()
                                                  End Sub)
                   Assert.True(stayedOpen)
                   Assert.False(pad.DialogResultOK)
                   Assert.Equal("first text", pad.Text)
               End Sub)
    End Sub

End Class
