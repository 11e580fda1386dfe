Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' Prints through File > Print to the default printer, the CUPS PDF printer of the README, which
''' writes each job as a PDF to ~/PDF, and reads the text back with pdftotext.
''' </summary>
Public Class PrintTests

    Private Shared ReadOnly Folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>
    ''' Runs File > Print, OK in the print dialog, and returns the pages printed, as pdftotext reads them.
    ''' </summary>
    Private Shared Function PrintedPages(ByVal editor As GalleVik.frmNavEditor) As String()
        IO.Directory.CreateDirectory(Folder)
        Dim before As String() = IO.Directory.GetFiles(Folder, "*.pdf")
        WhenShown("Print", Sub(f) f.AcceptButton.PerformClick())
        editor.mnuPrint.PerformClick()
        For attempt As Integer = 1 To 120
            Thread.Sleep(500)
            Dim pdf As String = IO.Directory.GetFiles(Folder, "*.pdf").Except(before).FirstOrDefault()
            If pdf IsNot Nothing Then
                Dim reader As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Dim text As String = reader.StandardOutput.ReadToEnd()
                reader.WaitForExit()
                ' A PDF still being written does not read yet.
                If reader.ExitCode = 0 Then Return text.TrimEnd(ChrW(12)).Split(ChrW(12))
            End If
        Next
        Throw New TimeoutException("No PDF printed in " & Folder)
    End Function

    <Fact>
    Public Sub PrintAndPreviewLayTheWholeTextOutPageByPageEachRunFromTheStart()
        Dim text As String = String.Join(" ", Enumerable.Range(1, 300).Select(Function(i) "word" & i.ToString("000")))
        Dim runs As New List(Of String())
        Dim previewPages As Integer
        Ui.Run(Sub() ShowEditor(text, Sub(editor)
                                          AddHandler editor.pdPrintDocument.PrintPage, Sub(s, e) If editor.pdPrintDocument.PrintController.IsPreview Then previewPages += 1
                                          runs.Add(PrintedPages(editor))
                                          ' The preview draws its pages when it paints.
                                          WhenShown(editor.ppPrintPreviewDialog.Text, Sub(preview)
                                                                                          preview.Refresh()
                                                                                          preview.Close()
                                                                                      End Sub)
                                          editor.mnuPrintPreview.PerformClick()
                                          runs.Add(PrintedPages(editor))
                                          editor.btnCancel.PerformClick()
                                      End Sub))
        Assert.True(previewPages > 1, "preview of one page only")
        For Each pages As String() In runs
            Assert.True(pages.Length > 1, "one page only")
            Assert.Equal(text, Regex.Replace(String.Join(" ", pages), "\s+", " ").Trim())
        Next
    End Sub

End Class
