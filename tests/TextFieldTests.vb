''' <summary>
''' Checks how GalleVik.GetNextTextField splits Text into pieces of at most TextFieldLength
''' characters and returns the separator code that ended each one. Also checks that ResetTextPointer
''' starts reading again from the start.
''' </summary>
Public Class TextFieldTests

    ''' <summary>
    ''' Reads pieces until EOS and writes each one as "[piece]" followed by its separator code.
    ''' </summary>
    Private Shared Function Pieces(ByVal text As String, ByVal length As Integer) As String
        Dim pad As New GalleVik.GalleVik
        Dim piece As String = ""
        Dim seperator As Integer
        Dim result As String = ""
        pad.Text = text
        pad.TextFieldLength = length
        Do While Not pad.EOS
            pad.GetNextTextField(piece, seperator)
            result &= "[" & piece & "]" & seperator
        Loop
        Return result
    End Function

    <Fact>
    Public Sub CutsAtSpaceLineFeedAndFieldLength()
        ' The example of GetNextTextField's summary.
        Assert.Equal("[ab]1[cd]1[ef]0", Pieces("ab cd ef", 4))
        ' The line feed cuts with code 2, but "cd ef" stays whole because its five characters fit
        ' in 8.
        Assert.Equal("[ab]2[cd ef]0", Pieces("ab" & vbLf & "cd ef", 8))
        ' With no space or line feed, the text is cut every 4 characters with code 0.
        Assert.Equal("[abcd]0[efgh]0[ij]0", Pieces("abcdefghij", 4))

        ' After ResetTextPointer the text is read again from its first character.
        Dim pad As New GalleVik.GalleVik
        Dim piece As String = ""
        pad.Text = "ab cd"
        pad.TextFieldLength = 4
        pad.GetNextTextField(piece, 0)
        pad.ResetTextPointer()
        pad.GetNextTextField(piece, 0)
        Assert.Equal("ab", piece)
    End Sub

End Class
