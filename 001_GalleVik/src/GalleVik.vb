' Holds a text string that a COM client can edit in a modal dialog and then read back in fields no
' longer than a set length. The caller sets Text and TextFieldLength and may call ShowDialog. It
' then calls ResetTextPointer and repeats GetNextTextField until EOS is true. Each field ends at
' the next line feed if one is in reach, otherwise at the last space in reach, otherwise at a hard
' cut. The kind of break is returned and also remembered, so the next call can skip that
' separator. Text and the read position are shared fields, and setting Text does not move the
' pointer.
Option Strict On
Option Explicit On 
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' ComClass exposes the class to COM under the three fixed IDs below, so COM clients registered
''' against these IDs only find the class while they stay unchanged.
''' </summary>
<ComClass(GalleVik.ClassId, GalleVik.InterfaceId, GalleVik.EventsId)> _
Public Class GalleVik

    Public Const ClassId As String = "1B883E97-B2CB-48cf-8B47-87AAA589C289"
    Public Const InterfaceId As String = "FC8C3B3E-1D69-414e-A2FD-6394993C059A"
    Public Const EventsId As String = "EBC6EF56-7DD5-4555-A30A-B3BC0B8E11BF"

#Region "Structures"

    Private mText As String
    ''' <summary>
    ''' Current read position: the end of the field just returned, and the place the next search
    ''' starts from.
    ''' </summary>
    Private mTextPointer As Integer = 0
    ''' <summary>
    ''' Start of the field just returned, used as the Substring start in GetNextTextField.
    ''' </summary>
    Private mPrevTextPointer As Integer = 0
    ''' <summary>
    ''' Kind of break that ended the last field: 0 for a hard cut or end of text, 1 for a space, 2
    ''' for a line feed.
    ''' </summary>
    Private mPrevSeperator As Integer = 0
    ''' <summary>
    ''' Maximum characters per field; it defaults to 0 until set.
    ''' </summary>
    Private mTextFieldLength As Integer
    Private mDialogResult As Boolean
    Private mFormTitle As String = "Minero Dynamics NAV Textpad"
    Private mOKButtonText As String
    Private mCancelButtonText As String
    Private mTextChanged As Boolean = False
    Private mChangedWarningText As String
    Private mChangedWarningTitleText As String
    Private mFont As Font
    Private mFontSize As Integer
    Private mFontName As String
    Private mReadOnlyPane As Boolean = False ' Specifies If the Form is readonly or Editable

#End Region

#Region "Properties"

    Public Property TextFieldLength() As Integer
        Get
            Return mTextFieldLength
        End Get
        Set(ByVal Value As Integer)
            mTextFieldLength = Value
        End Set
    End Property

#Region "Text"

    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Value
            ' Assigning new text clears the changed flag but leaves the read pointer where it was,
            ' so call ResetTextPointer before reading fields again.
            mTextChanged = False
        End Set
    End Property

#End Region

#Region "End Of String"

    Public ReadOnly Property EOS() As Boolean
        Get
            ' True once the pointer has reached the end; with 15 characters, a pointer of 15 gives
            ' True.
            If Me.Count > mTextPointer Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

#End Region

    Public ReadOnly Property TextPointer() As Integer
        Get
            Return mTextPointer
        End Get
    End Property

    Public Property FormTitle() As String
        Get
            Return mFormTitle
        End Get
        Set(ByVal Value As String)
            mFormTitle = Value
        End Set
    End Property

#Region "Stri Length"
    Public ReadOnly Property Count() As Integer
        Get
            Return mText.Length
        End Get
    End Property
#End Region

    Public Property OKButtonText() As String
        Get
            ' An unset or empty value falls back to the default; the ampersand marks the button's
            ' keyboard access key.
            If mOKButtonText = "" Then
                Return "&OK"
            Else
                Return mOKButtonText
            End If
        End Get
        Set(ByVal Value As String)
            mOKButtonText = Value
        End Set
    End Property

    Public Property CancelButtonText() As String
        Get
            If mCancelButtonText = "" Then
                Return "&Cancel"
            Else
                Return mCancelButtonText
            End If
        End Get
        Set(ByVal value As String)
            mCancelButtonText = value
        End Set
    End Property


#Region "DialogResult"

    Public ReadOnly Property DialogResultOK() As Boolean
        Get
            Return mDialogResult
        End Get
    End Property

#End Region

#Region "TextChanged"

    Public Property TextChanged() As Boolean
        Get
            Return mTextChanged
        End Get
        Set(ByVal Value As Boolean)
            mTextChanged = Value
        End Set
    End Property

#End Region

    Public Property ChangedWarningText() As String
        Get
            If mChangedWarningText = "" Then
                Return "The text has been changed.  Are you sure to cancel?"
            Else
                Return mChangedWarningText
            End If
        End Get
        Set(ByVal Value As String)
            mChangedWarningText = Value
        End Set
    End Property

    Public Property ChangedWarningTitleText() As String
        Get
            If mChangedWarningTitleText = "" Then
                Return "Warning: Text changed!"
            Else
                Return mChangedWarningTitleText
            End If
        End Get
        Set(ByVal Value As String)
            mChangedWarningTitleText = Value
        End Set
    End Property

    Public WriteOnly Property FontSize() As Integer
        Set(ByVal Value As Integer)
            mFontSize = Value
        End Set
    End Property

    Public WriteOnly Property FontName() As String
        Set(ByVal Value As String)
            mFontName = Value
        End Set
    End Property

    Public ReadOnly Property Font() As Font
        Get
            ' Defaults are written back into the fields, and every read builds a new Font object
            ' from the current size and name.
            If mFontSize = 0 Then
                mFontSize = 10
            End If

            If mFontName = "" Then
                mFontName = "Verdana"
            End If

            mFont = New Font(mFontName, mFontSize, FontStyle.Regular)
            Return mFont
        End Get
    End Property

#Region "ReadOnly or Editable"

    Public Property ReadonlyPane() As Boolean
        Get
            Return mReadOnlyPane
        End Get
        Set(ByVal Value As Boolean)
            mReadOnlyPane = Value
        End Set
    End Property

#End Region

#End Region

#Region "Methods"
    Public Sub ShowDialog()
        ' The form receives this instance, so it works on the same object the caller configured.
        Dim frmNavEditor As New frmNavEditor(Me)
        frmNavEditor.Text = mFormTitle
        frmNavEditor.ShowDialog()
        ' Only an OK close sets DialogResultOK; any other way of closing the form leaves it False.
        If frmNavEditor.DialogResult = DialogResult.OK Then
            mDialogResult = True
        Else
            mDialogResult = False
        End If
        frmNavEditor.Dispose()
        frmNavEditor = Nothing
    End Sub

#Region "AppendText"

    Public Sub AppendText(ByVal ptext As String)
        ' VB string concatenation treats unset text as empty, so appending works even before Text
        ' is assigned.
        mText = mText + ptext
    End Sub

#End Region

    Public Sub ResetTextPointer()
        mTextPointer = 0
        ' Nothing is skipped at the start: the separator of the last field read no longer applies.
        mPrevSeperator = 0
    End Sub

    Public Sub GetNextTextField(ByRef ReturnText As String, ByRef ReturnSeperator As Integer)

        ' Example with "hello world foo" and field length 8: the first call returns "hello" with
        ' separator 1. The second skips that space, starts at 6, and returns "world" with
        ' separator 1. The third starts at 12, where only 3 characters remain, and returns "foo"
        ' with separator 0, after which EOS is True.
        Call SetTextPointer(ReturnSeperator)

        ' The field runs from the previous start up to but not including the separator character.
        ReturnText = mText.Substring(mPrevTextPointer, mTextPointer - mPrevTextPointer)

    End Sub

#Region "SetTextPointer"

    Private Sub SetTextPointer(ByRef Seperator As Integer)

        ' A space or line feed that ended the previous field is stepped over here, so it never
        ' starts the next field; a hard cut (0) skips nothing.
        Select Case mPrevSeperator

            Case 1
                mTextPointer = mTextPointer + 1

            Case 2
                mTextPointer = mTextPointer + 1


        End Select

        mPrevTextPointer = mTextPointer

        ' A line feed takes priority over spaces and cuts whenever one lies within reach.
        If Not SetTextPointerToNextCR() Then

            ' A space break is sought only when more than a field's worth of text remains;
            ' otherwise the whole remainder becomes the last field.
            If Me.Count - mTextPointer > Me.TextFieldLength Then

                If Not SetTextPointerToNextSpace() Then
                    Call SetTextPointerToFieldLength()
                    Seperator = 0
                Else
                    Seperator = 1
                End If

            Else
                Call SetTextPointerToFieldLength()
                Seperator = 0
            End If
        Else
            Seperator = 2
        End If

        mPrevSeperator = Seperator

    End Sub

#Region "SetTextPointerToNextCR"

    'Find next Line Feed in the Text using Chr(10) and returns the position

    Private Function SetTextPointerToNextCR() As Boolean

        Dim lCRPosition As Integer
        Dim lCharacter As Char
        Dim lStartPosition As Integer

        lCharacter = Chr(10)

        ' Only line feeds are searched for, so a carriage return just before one stays at the end
        ' of the returned field.
        lStartPosition = mText.IndexOf(lCharacter, mTextPointer)

        If lStartPosition = -1 Then
            Return False

        Else
            lCRPosition = lStartPosition - mTextPointer

            ' A line feed exactly TextFieldLength characters ahead is still accepted, so a field
            ' can hold up to TextFieldLength characters.
            If lCRPosition > mTextFieldLength Then
                Return False
            Else
                mTextPointer = lStartPosition
                Return True
            End If

        End If

    End Function

#End Region

#Region "SetTextPointerToNextSpace"

    Private Function SetTextPointerToNextSpace() As Boolean

        Dim lSpacePosition As Integer
        Dim lPrevSpacePosition As Integer
        Dim lCharacter As Char
        Dim lStartPosition As Integer
        Dim lEndLine As Boolean

        lCharacter = Chr(32)

        lStartPosition = mTextPointer

        lEndLine = False

        ' Walks from space to space, remembering the last one within reach, and stops at the first
        ' space beyond TextFieldLength or when none remain.
        Do Until lEndLine
            lStartPosition = mText.IndexOf(lCharacter, lStartPosition)

            If lStartPosition = -1 Then
                lEndLine = True

            Else
                lSpacePosition = lStartPosition - mTextPointer

                If lSpacePosition > mTextFieldLength Then
                    lEndLine = True
                Else
                    lPrevSpacePosition = lStartPosition
                    lStartPosition = lStartPosition + 1
                End If
            End If

        Loop

        If lStartPosition > 0 Then
            lStartPosition = lStartPosition - 1
        End If

        ' No space found within reach means the caller falls back to a hard cut at the field
        ' length.
        If lPrevSpacePosition <= 0 Then
            Return False
        End If

        lSpacePosition = lPrevSpacePosition - mTextPointer

        If lSpacePosition > mTextFieldLength Then

            Return False

        Else

            mTextPointer = lPrevSpacePosition

            Return True

        End If

    End Function

#End Region

#Region "SetTextPointerToFieldLength"
    'iF no CR and Spaces the Ponter is set to the Field Length 

    Private Function SetTextPointerToFieldLength() As Boolean

        ' When this runs, neither search has moved the pointer, so mTextPointer still equals
        ' mPrevTextPointer and both tests measure from the field start.
        If Me.Count - mPrevTextPointer > Me.TextFieldLength Then
            mTextPointer = mTextPointer + Me.TextFieldLength
        Else
            mTextPointer = Me.Count
        End If

    End Function

#End Region

#End Region

#End Region
End Class
