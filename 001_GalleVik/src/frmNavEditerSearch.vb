''' <summary>
''' Holds the options for a find: the text, case matching, whole-word matching and direction. The
''' caller sets the properties before showing the form, the Load handler copies them into the
''' controls, and the OK handler copies the controls back into the properties.
''' </summary>
Public Class frmNavEditerSearch

    Private blMatchWholeWord As Boolean
    Private blMatchCase As Boolean
    Private strSearchString As String
    Private blReverse As Boolean

    Public Property MatchWholeWord() As Boolean
        Get
            Return blMatchWholeWord
        End Get
        Set(ByVal Value As Boolean)
            blMatchWholeWord = Value
        End Set
    End Property
    Public Property MatchCase() As Boolean
        Get
            Return blMatchCase
        End Get
        Set(ByVal Value As Boolean)
            blMatchCase = Value
        End Set
    End Property
    Public Property SearchString() As String
        Get
            Return strSearchString
        End Get
        Set(ByVal Value As String)
            strSearchString = Value
        End Set
    End Property
    Public Property Reverse() As Boolean
        Get
            Return blReverse
        End Get
        Set(ByVal Value As Boolean)
            blReverse = Value
        End Set
    End Property
    ''' <summary>
    ''' Runs on load, so the properties must be set before the form is shown.
    ''' </summary>
    Private Sub frmNavEditerSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFind.Text = strSearchString
        chkMatchCase.Checked = blMatchCase
        chkWholeWord.Checked = blMatchWholeWord
        ' Up and Down are set as opposites so exactly one direction is selected.
        optUp.Checked = blReverse
        optDown.Checked = Not blReverse
    End Sub

    ''' <summary>
    ''' Only this handler writes back, so closing the form any other way leaves the properties as
    ''' they were set.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strSearchString = txtFind.Text
        blMatchCase = chkMatchCase.Checked
        blMatchWholeWord = chkWholeWord.Checked
        blReverse = optUp.Checked
    End Sub
End Class
