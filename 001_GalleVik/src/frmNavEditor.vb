Imports System
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing.Printing

Public Class frmNavEditor
    Private myNavPad As GalleVik
    ''' <summary>
    ''' Search settings persist between searches, so the Find dialog reopens with the last values.
    ''' </summary>
    Private strSearchString As String
    Private blMatchCase As Boolean
    Private blMatchWholeWord As Boolean
    Private blReverse As Boolean

    Public Sub New(ByVal pNavPad As GalleVik)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        myNavPad = pNavPad

        'Add any initialization after the InitializeComponent() call
        txtTextbox.Text = pNavPad.Text.ToString()
        btnOK.Text = myNavPad.OKButtonText
        btnCancel.Text = myNavPad.CancelButtonText
        txtTextbox.Font = myNavPad.Font
        txtTextbox.ReadOnly = myNavPad.ReadonlyPane
        Me.Menu = mnuMain
        ' Only the user's edits count: putting the starting text in the box raises TextChanged too.
        myNavPad.TextChanged = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If myNavPad.TextChanged Then
            myNavPad.Text = txtTextbox.Text
        Else
            ' With no edits the form reports Cancel, so the caller sees no change even though the
            ' OK button was clicked.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

        ' Close still raises FormClosing, which prompts while TextChanged is set.
        Me.Close()
    End Sub

    Private Sub frmNavEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' OK keeps the edits, so only the other closes warn. The OK button's DialogResult can
        ' start the close before btnOK_Click runs.
        If myNavPad.TextChanged AndAlso Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            ' Ask user if they want to save changes
            Dim rc As DialogResult = MessageBox.Show(myNavPad.ChangedWarningText, _
            myNavPad.ChangedWarningTitleText, _
            MessageBoxButtons.YesNo, _
            MessageBoxIcon.Warning, _
            MessageBoxDefaultButton.Button2)

            ' Button2 (No) is the default, so pressing Enter keeps the form open.
            If rc = Windows.Forms.DialogResult.No Then
                ' Cancel exit
                e.Cancel = True
            End If
        End If
    End Sub


    Private Sub mnuFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFind.Click
        Dim myfrmSearch As New frmNavEditerSearch
        myfrmSearch.SearchString = strSearchString
        myfrmSearch.MatchWholeWord = blMatchWholeWord
        myfrmSearch.MatchCase = blMatchCase
        myfrmSearch.Reverse = blReverse
        myfrmSearch.ShowDialog()
        If myfrmSearch.DialogResult = Windows.Forms.DialogResult.OK Then
            strSearchString = myfrmSearch.SearchString
            blMatchCase = myfrmSearch.MatchCase
            blMatchWholeWord = myfrmSearch.MatchWholeWord
            blReverse = myfrmSearch.Reverse
        End If
        ' This runs even when the dialog is cancelled, so it searches again with the settings kept
        ' from the last search.
        FindNext(txtTextbox.SelectionStart)
    End Sub

    ''' <summary>
    ''' Bit values match RichTextBoxFinds: 2 WholeWord, 4 MatchCase, 16 Reverse. They are summed
    ''' into one flag set, so WholeWord plus Reverse gives 18.
    ''' </summary>
    Public Function FindNext(ByVal pintFrom As Integer) As Boolean
        Dim intOptions As Integer = 0
        If blMatchWholeWord Then
            intOptions += RichTextBoxFinds.WholeWord
        End If
        If blMatchCase Then
            intOptions += RichTextBoxFinds.MatchCase
        End If
        If blReverse Then
            intOptions += RichTextBoxFinds.Reverse
        End If
        ' An empty search string skips the search, and the selection stays as it is.
        If strSearchString <> "" Then
            ' Clamp the start to the text length, because Find throws when the start is past the
            ' end. Example: from 120 in a 100-character text becomes 100.
            Dim intFrom As Integer = Math.Min(pintFrom, Len(txtTextbox.Text))
            Dim intFound As Integer = txtTextbox.Find(strSearchString, intFrom, Len(txtTextbox.Text), intOptions)
            ' Select the match: under Mono, Find returns its index but leaves the selection as it was.
            If intFound >= 0 Then txtTextbox.Select(intFound, Len(strSearchString))
        End If
    End Function

    Private Sub mnuFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindNext.Click
        ' Start one past the caret so a repeated Find Next moves beyond the match already
        ' selected.
        FindNext(txtTextbox.SelectionStart + 1)
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        ' Under Mono the controller of the last preview stays on the document: print to the printer.
        pdPrintDocument.PrintController = New StandardPrintController
        If pdPrintDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pdPrintDocument.Print()
        End If
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        ' Any exception from the preview is shown as a message and goes no further.
        Try
            ' Under Mono the preview keeps the controller that the last print left on the document, and
            ' prints to the printer with it; a plain one it replaces with its own.
            pdPrintDocument.PrintController = New StandardPrintController
            ppPrintPreviewDialog.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private intStartPosition As Integer ' Starting Position  of next page
    ''' <summary>
    ''' Runs once per page. intStartPosition carries the offset from one page to the next.
    ''' </summary>
    Private Sub pdPrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdPrintDocument.PrintPage
        Dim rtfStringFormat As StringFormat
        Dim drawFont As New Font("Verdana", 14)
        Dim iCharsFitted, iNumberOfLines, iLinesFilled, iMarginLeft, iMarginTop, iPrintHeight, iPrintWidth As Integer
        Dim rtfBox As RectangleF
        Dim iTemp As Integer

        ' Get Paper Settings
        With pdPrintDocument.DefaultPageSettings

            ' Find print area
            iPrintHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            ' Page sizes and margins are in hundredths of an inch. Example: 850 wide with 100
            ' margins each side gives 650.
            iPrintWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            iMarginLeft = .Margins.Left
            iMarginTop = .Margins.Top
        End With

        ' If page is set as landscape, transpose the page height and width
        If pdPrintDocument.DefaultPageSettings.Landscape = True Then
            iTemp = iPrintHeight
            iPrintHeight = iPrintWidth
            iPrintWidth = iTemp
        End If

        ' The page settings are in hundredths of an inch, but Mono draws a printer's page in points
        ' (1/72 inch): there the print area is drawn in points, scaled to match. A preview needs no scale.
        Dim sngScale As Single = 1
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not pdPrintDocument.PrintController.IsPreview Then
            sngScale = 0.72F
            e.Graphics.PageUnit = GraphicsUnit.Point
        End If

        ' Calculate how many lines can fit on the page
        iNumberOfLines = CInt(iPrintHeight / drawFont.Height)

        rtfBox = New RectangleF(iMarginLeft * sngScale, iMarginTop * sngScale, iPrintWidth * sngScale, iPrintHeight * sngScale)

        ' Calculate how many characters can fit on a page using MeasureString method of graphics
        rtfStringFormat = New StringFormat(StringFormatFlags.LineLimit) ' Limit Output to nearest line not word
        ' Mid is 1-based, hence the +1. LineLimit counts only whole lines that fit, so
        ' iCharsFitted matches what DrawString shows.
        e.Graphics.MeasureString(Mid(txtTextbox.Text, intStartPosition + 1), drawFont, _
                                 rtfBox.Size, rtfStringFormat, _
                                 iCharsFitted, iLinesFilled)

        ' Print text 
        e.Graphics.DrawString(Mid(txtTextbox.Text, intStartPosition + 1), drawFont, Brushes.Black, _
                              rtfBox, rtfStringFormat)
        drawFont.Dispose()
        rtfStringFormat.Dispose()

        ' Increment Start Position
        intStartPosition = intStartPosition + iCharsFitted

        ' Check to see if more pages to print
        If intStartPosition < txtTextbox.Text.Length Then
            ' Print another page
            e.HasMorePages = True
        Else
            ' Stop Printing
            e.HasMorePages = False
            ' Reset so the next print or preview starts from the first character.
            intStartPosition = 0
        End If
    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        dlgSaveDialog.Title = "Save As ..."
        dlgSaveDialog.Filter = "rtf files (.rtf)|*.rtf|All Files (*.*)|*.*"
        If dlgSaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' SaveFile with only a path writes RTF.
            txtTextbox.SaveFile(dlgSaveDialog.FileName)
        End If
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim myfrmAbout As New frmAbout
        myfrmAbout.ShowDialog()
    End Sub

    Private Sub txtTextbox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTextbox.TextChanged
        ' Any edit marks the caller's text as changed. OK and the close prompt both check this
        ' flag.
        myNavPad.TextChanged = True
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        txtTextbox.Undo()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        txtTextbox.Cut()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        txtTextbox.Copy()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        ' Paste as plain text: the RTF that Mono's RichTextBox copies adds a line feed at the end.
        txtTextbox.Paste(DataFormats.GetFormat(DataFormats.Text))
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Clearing SelectedText removes the selection and leaves the clipboard alone. (Clearing
        ' SelectedRtf under Mono leaves the caret one character before the deleted text.)
        txtTextbox.SelectedText = String.Empty
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        txtTextbox.SelectAll()
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        UndoToolStripMenuItem.Enabled = txtTextbox.CanUndo
        ' Cut, Paste and Delete need an enabled, editable box. Copy needs only a selection, so it
        ' still works in a read-only pane.
        CutToolStripMenuItem.Enabled = (txtTextbox.Enabled AndAlso _
                                Not txtTextbox.ReadOnly AndAlso _
                                (txtTextbox.SelectedText.Length > 0))
        CopyToolStripMenuItem.Enabled = (txtTextbox.SelectedText.Length > 0)

        PasteToolStripMenuItem.Enabled = (txtTextbox.Enabled AndAlso _
                                    Not txtTextbox.ReadOnly AndAlso _
                                    Clipboard.ContainsText())
        DeleteToolStripMenuItem.Enabled = (txtTextbox.Enabled AndAlso _
                                    Not txtTextbox.ReadOnly AndAlso _
                                    (txtTextbox.SelectedText.Length > 0))

        SelectAllToolStripMenuItem.Enabled = (txtTextbox.TextLength > 0)
    End Sub
End Class
