Imports System.Reflection

''' <summary>
''' Drives the editor's Find, Save As and About menu items and the text box's context menu, each
''' through ShowEditor or StartTest inside Ui.Run.
''' </summary>
Public Class EditorMenuTests

    ''' <summary>
    ''' The match is case-sensitive and whole-word, searched from the caret, so in "Text text texts
    ''' text" it skips "Text" at 0 and "texts" at 10.
    ''' </summary>
    <Fact>
    Public Sub FindAndFindNextSelectTheMatchesFromTheCaret()
        Dim seen As New List(Of String)
        Ui.Run(Sub() ShowEditor("Text text texts text", Sub(editor)
                                                            Dim selection As Func(Of String) = Function() editor.txtTextbox.SelectionStart & "," & editor.txtTextbox.SelectionLength
                                                            ' Puts the caret at 0 so the first search starts at
                                                            ' the beginning of the text.
                                                            editor.txtTextbox.Select(0, 0)
                                                            ' Find is modal, so its handler is set up before the
                                                            ' menu click; it fills the form and presses OK.
                                                            WhenShown("Find", Sub(f)
                                                                                  Dim search As GalleVik.frmNavEditerSearch = CType(f, GalleVik.frmNavEditerSearch)
                                                                                  search.txtFind.Text = "text"
                                                                                  search.chkMatchCase.Checked = True
                                                                                  search.chkWholeWord.Checked = True
                                                                                  search.btnOK.PerformClick()
                                                                              End Sub)
                                                            editor.mnuFind.PerformClick()
                                                            seen.Add(selection())
                                                            ' Find Next reuses the last search from the current
                                                            ' selection, which moves on from 5 to the "text" at
                                                            ' 16.
                                                            editor.mnuFindNext.PerformClick()
                                                            seen.Add(selection())
                                                            ' Find opens with the last settings; an empty string leaves the selection.
                                                            WhenShown("Find", Sub(f)
                                                                                  Dim search As GalleVik.frmNavEditerSearch = CType(f, GalleVik.frmNavEditerSearch)
                                                                                  seen.Add(search.txtFind.Text & search.chkMatchCase.Checked & search.chkWholeWord.Checked)
                                                                                  search.txtFind.Text = ""
                                                                                  search.btnOK.PerformClick()
                                                                              End Sub)
                                                            editor.mnuFind.PerformClick()
                                                            seen.Add(selection())
                                                            editor.btnCancel.PerformClick()
                                                        End Sub))
        ' The first match is "text" at 5 with length 4. Find Next goes to 16. The reopened Find
        ' shows "text" with both boxes checked. Searching for an empty string keeps the selection
        ' at 16,4.
        Assert.Equal({"5,4", "16,4", "textTrueTrue", "16,4"}, seen)
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheTextAsRtf()
        ' A fresh name in the temp folder, so the file read back can only come from this run.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".rtf")
        Ui.Run(Sub() ShowEditor("saved text", Sub(editor)
                                                  ' The file name is set before the menu opens the
                                                  ' dialog, so pressing its AcceptButton saves to this
                                                  ' path.
                                                  editor.dlgSaveDialog.FileName = path
                                                  WhenShown("Save As ...", Sub(f) f.AcceptButton.PerformClick())
                                                  editor.mnuSaveAs.PerformClick()
                                                  editor.btnCancel.PerformClick()
                                              End Sub))
        ' This is read only after Ui.Run returns, once the editor has closed.
        Dim rtf As String = IO.File.ReadAllText(path)
        IO.File.Delete(path)
        ' RTF content begins with "{\rtf", so plain text saved under an .rtf name would fail here.
        Assert.StartsWith("{\rtf", rtf)
        Assert.Contains("saved text", rtf)
    End Sub

    <Fact>
    Public Sub AboutShowsThePictureAndAClickOnItCloses()
        Dim picture As Image = Nothing
        Ui.Run(Sub() ShowEditor("", Sub(editor)
                                        WhenShown("About ...", Sub(f)
                                                                   Dim about As GalleVik.frmAbout = CType(f, GalleVik.frmAbout)
                                                                   picture = about.PictureBox1.Image
                                                                   ' PictureBox has no PerformClick, so the protected
                                                                   ' OnClick is called through reflection. If that
                                                                   ' click did not close the About form, Ui.Run would
                                                                   ' time out after a minute.
                                                                   GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(about.PictureBox1, {EventArgs.Empty})
                                                               End Sub)
                                        editor.mnuAbout.PerformClick()
                                        editor.btnCancel.PerformClick()
                                    End Sub))
        Assert.NotNull(picture)
    End Sub

    ''' <summary>
    ''' Opens the text box's context menu and lists the items that its Opening handler enabled.
    ''' </summary>
    Private Shared Function EnabledItems(ByVal editor As GalleVik.frmNavEditor) As String
        ' Showing the menu raises its Opening handler, which sets each item's Enabled for the
        ' current selection and clipboard.
        editor.ContextMenuStrip1.Show(editor.txtTextbox, Point.Empty)
        ' OfType keeps only menu items, so separators and other strip items are left out of the
        ' list.
        Dim enabled As String = String.Join(",", editor.ContextMenuStrip1.Items.OfType(Of ToolStripMenuItem).Where(Function(i) i.Enabled).Select(Function(i) i.Text))
        editor.ContextMenuStrip1.Close()
        Return enabled
    End Function

    ''' <summary>
    ''' Opens the text box's context menu and clicks item, as a user does.
    ''' </summary>
    Private Shared Sub Choose(ByVal editor As GalleVik.frmNavEditor, ByVal item As ToolStripMenuItem)
        ' The menu is opened first so the item's Enabled state is set the way a user would see it
        ' before the click.
        editor.ContextMenuStrip1.Show(editor.txtTextbox, Point.Empty)
        item.PerformClick()
        editor.ContextMenuStrip1.Close()
    End Sub

    <Fact>
    Public Sub ContextMenuEnablesByItsRulesAndActsOnTheText()
        Dim seen As New List(Of String)
        Ui.Run(Sub() ShowEditor("one two", Sub(editor)
                                               Dim box As RichTextBox = editor.txtTextbox
                                               ' With the clipboard cleared and no selection, only
                                               ' Select All starts enabled.
                                               Clipboard.Clear()
                                               box.Select(0, 0)
                                               seen.Add(EnabledItems(editor))
                                               box.Select(0, 3)
                                               ' Cutting "one" from "one two" leaves " two" and
                                               ' puts "one" on the clipboard. That enables Undo and
                                               ' Paste, but not Cut, Copy or Delete, since nothing
                                               ' is selected.
                                               Choose(editor, editor.CutToolStripMenuItem)
                                               seen.Add(box.Text)
                                               seen.Add(EnabledItems(editor))
                                               Choose(editor, editor.UndoToolStripMenuItem)
                                               ' After the undo the text is "one two" again, and
                                               ' this selects "two".
                                               box.Select(4, 3)
                                               seen.Add(EnabledItems(editor))
                                               Choose(editor, editor.CopyToolStripMenuItem)
                                               ' Copy puts "two" on the clipboard and Delete
                                               ' removes it, leaving "one ". Paste then puts "two"
                                               ' back at the caret.
                                               Choose(editor, editor.DeleteToolStripMenuItem)
                                               seen.Add(box.Text)
                                               Choose(editor, editor.PasteToolStripMenuItem)
                                               Choose(editor, editor.SelectAllToolStripMenuItem)
                                               seen.Add(box.SelectedText)
                                               editor.btnOK.PerformClick()
                                           End Sub))
        ' The expected values, in order, are the results traced step by step in the comments
        ' above.
        Assert.Equal({"Select All", " two", "Undo,Paste,Select All", "Cut,Copy,Paste,Delete,Select All", "one ", "one two"}, seen)
    End Sub

    <Fact>
    Public Sub ReadOnlyBoxOpensAPaneThatOnlyCopies()
        Dim isReadOnly As Boolean
        Dim enabled As String = ""
        Ui.Run(Sub() StartTest(True, Sub(editor)
                                         isReadOnly = editor.txtTextbox.ReadOnly
                                         ' Even with text on the clipboard and a selection, the
                                         ' read-only box offers only Copy and Select All.
                                         Clipboard.SetText("pasted")
                                         editor.txtTextbox.Select(0, 4)
                                         enabled = EnabledItems(editor)
                                         editor.btnCancel.PerformClick()
                                     End Sub))
        Assert.True(isReadOnly)
        Assert.Equal("Copy,Select All", enabled)
    End Sub

End Class
