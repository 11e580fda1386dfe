''' <summary>
''' Builds a GalleVik editor dialog with custom captions, warning texts, intro text, font and a
''' read-only setting taken from the checkbox, then shows it modally. Only if the dialog reports OK
''' does it set a field length of 80 and call GetNextTextField until EOS, logging txt and i with a
''' "seperator" label to debug output.
''' </summary>
Public Class Test

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    Private Sub btnStartTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartTest.Click
        Dim ctlWNP As New GalleVik.GalleVik
        Dim i As Integer
        Dim txt As String

        ctlWNP.FormTitle = "You can set the form title"
        ctlWNP.OKButtonText = "Custom OK Button text"
        ctlWNP.CancelButtonText = "Custom Cancel Button text"
        ctlWNP.ChangedWarningTitleText = "<you can edit this text>"
        ctlWNP.ChangedWarningText = "Text has been changed. Continue?" + vbNewLine + "<you can edit this text>"
        ctlWNP.AppendText("With GalleVik you edit big amouts of texts in some kind of textpad, and store it in navision-tables (in pieces) to be able to show the content in a subform. The fieldlenght of a piece of text is adjustable. The pieces of text will be cut of at a Space or Carriage Return." + vbNewLine + vbNewLine)
        ctlWNP.FontName = "Arial"
        ctlWNP.FontSize = 10
        ctlWNP.ReadonlyPane = chkReadOnly.Checked
        ctlWNP.ShowDialog()
        If ctlWNP.DialogResultOK Then
            ctlWNP.TextFieldLength = 80
            txt = ""
            ' The loop stops only when EOS becomes true.
            Do While Not ctlWNP.EOS
                ctlWNP.GetNextTextField(txt, i)
                Debug.WriteLine(txt + vbNewLine + "seperator: " & CStr(i))
            Loop
            ' The reference is cleared only in the OK branch.
            ctlWNP = Nothing
        End If
    End Sub

End Class
