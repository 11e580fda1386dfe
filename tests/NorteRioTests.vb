Imports System.Text.RegularExpressions

''' <summary>
''' Runs NorteRio's test form and checks the button captions and the pieces it writes to Debug for
''' the edited text.
''' </summary>
Public Class NorteRioTests

    <Fact>
    Public Sub StartTestWritesThePiecesOfTheEditedText()
        Ui.Run(Sub()
                   Dim output As New IO.StringWriter
                   Dim listener As New TextWriterTraceListener(output)
                   Dim captions As String = ""
                   Dim edited As String = ""
                   ' The listener is added before the host runs so it captures the host's Debug
                   ' output, and it is removed afterwards.
                   Debug.Listeners.Add(listener)
                   StartTest(False, Sub(editor)
                                        captions = editor.btnOK.Text & "|" & editor.btnCancel.Text
                                        editor.txtTextbox.AppendText("Edited.")
                                        edited = editor.txtTextbox.Text
                                        editor.btnOK.PerformClick()
                                    End Sub)
                   Debug.Listeners.Remove(listener)
                   Assert.Equal("Custom OK Button text|Custom Cancel Button text", captions)

                   ' Each piece is followed by its separator: 2 a line feed, 1 a space, 0 none.
                   Dim pieces As MatchCollection = Regex.Matches(output.ToString(), "(.*?)\r?\nseperator: (\d)\r?\n", RegexOptions.Singleline)
                   Dim joined As String = ""
                   For Each piece As Match In pieces
                       ' No piece written may exceed 80 characters.
                       Assert.InRange(piece.Groups(1).Length, 0, 80)
                       ' The separator code indexes this array, so "1" appends a space, "2" a line
                       ' feed and "0" nothing.
                       joined &= piece.Groups(1).Value & {"", " ", vbLf}(CInt(piece.Groups(2).Value))
                   Next
                   Assert.Equal("With GalleVik you edit big amouts of texts in some kind of textpad, and store it", pieces(0).Groups(1).Value)
                   ' Joining every piece with its separator must rebuild the edited text exactly,
                   ' so no cut loses or adds a character.
                   Assert.Equal(edited, joined)
               End Sub)
    End Sub

End Class
