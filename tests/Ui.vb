Imports System.Threading

' The forms of one test at a time: the helpers below look them up by title among the open forms.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's forms on a thread of their own and drives the modal ones while they show.
''' </summary>
Friend Module Ui

    ''' <summary>
    ''' Runs body on an STA thread. A modal form that nobody closes fails the test after a minute.
    ''' </summary>
    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     AddHandler Application.ThreadException, Sub(s, e) failure = e.Exception
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        If Not thread.Join(60000) Then
            Throw New TimeoutException("Still open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text)), failure)
        End If
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Once a form titled title shows, runs action on it from the message loop that shows it.
    ''' </summary>
    Public Sub WhenShown(ByVal title As String, ByVal action As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim form As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Text = title)
                                   If form IsNot Nothing Then
                                       timer.Dispose()
                                       action(form)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Shows GalleVik's editor on text, titled "Editor" with the warning titled "Changed", and runs
    ''' drive on it while it shows.
    ''' </summary>
    Public Function ShowEditor(ByVal text As String, ByVal drive As Action(Of GalleVik.frmNavEditor)) As GalleVik.GalleVik
        Dim pad As New GalleVik.GalleVik
        pad.Text = text
        pad.FormTitle = "Editor"
        pad.ChangedWarningTitleText = "Changed"
        WhenShown(pad.FormTitle, Sub(f) drive(CType(f, GalleVik.frmNavEditor)))
        pad.ShowDialog()
        Return pad
    End Function

    ''' <summary>
    ''' Clicks NorteRio's "Start Test !", with its ReadOnly box set as given, and runs drive on the
    ''' editor while it shows.
    ''' </summary>
    Public Sub StartTest(ByVal readOnlyPane As Boolean, ByVal drive As Action(Of GalleVik.frmNavEditor))
        Using host As New NorteRio.Test
            host.Show()
            host.chkReadOnly.Checked = readOnlyPane
            WhenShown("You can set the form title", Sub(f) drive(CType(f, GalleVik.frmNavEditor)))
            host.btnStartTest.PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' Once a message box titled title shows, clicks its button with that text.
    ''' </summary>
    Public Sub Answer(ByVal title As String, ByVal button As String)
        WhenShown(title, Sub(box) box.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick())
    End Sub

End Module
