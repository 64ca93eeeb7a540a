''' <summary>
''' Shows a Yes/No question beside a rich-text message. The constructor fills the message from a
''' plain string or from an RTF file, and if the file fails to load it shows the error there
''' instead. The Yes and No buttons close the dialog through their DialogResult, and each first
''' records "yes" or "no" in Result before raising UserResponse. Links clicked in the message are
''' passed on through LinkClicked, and write-only properties set the question, captions, picture and
''' message after construction.
''' </summary>
Public Class FormUgradeDialog
    Private msgFileName As String
    ''' <summary>
    ''' Read and written only through myTitle; the form caption comes from the constructor's Title,
    ''' not from this field.
    ''' </summary>
    Private mTitle As String = "Upgrade Recommended"
    ''' <summary>
    ''' Stays Nothing until a button is clicked, then holds "yes" or "no" for getResult.
    ''' </summary>
    Private Result As String
    Public Event UserResponse(ByVal result As String)
    Public Event LinkClicked(ByVal linkText As String)

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal Title As String, Optional ByVal upGradefileName As String = "", Optional ByVal msg As String = "")
        ' Must run first so that InitializeComponent creates richTxtMessage and the buttons before
        ' they are used below.
        Me.New()
        Text = Title
        msgFileName = upGradefileName
        ' A message of zero or one character is ignored, which leaves the designer text in place.
        If (Len(msg) > 1) Then
            richTxtMessage.Text = msg
        End If

        If upGradefileName <> "" Then
            Try
                If IO.File.Exists(upGradefileName) Then
                    ' A loaded file replaces msg; a missing file leaves msg, or the designer text,
                    ' showing.
                    richTxtMessage.LoadFile(upGradefileName)
                End If
            Catch ex As Exception
                ' On a load error msg is shown if one was given, otherwise a request to report the
                ' error followed by the exception text.
                If msg <> "" Then richTxtMessage.Text = msg Else richTxtMessage.Text = "Please report this error to support@vendor.example " & vbCrLf & ex.ToString
            End Try
        End If
        ' With DialogResult set, either button closes a modal ShowDialog with Yes or No, and Esc
        ' and Enter map to No and Yes.
        ButYes.DialogResult = DialogResult.Yes
        ButNo.DialogResult = DialogResult.No
        Me.CancelButton = ButNo
        Me.AcceptButton = ButYes
    End Sub

    Public Property myTitle() As String
        Get
            Return mTitle
        End Get
        Set(ByVal value As String)
            mTitle = value
        End Set
    End Property

    Property fileName() As String
        Get
            Return msgFileName
        End Get
        Set(ByVal value As String)
            msgFileName = value
        End Set
    End Property
    WriteOnly Property sidePicture() As System.Drawing.Image
        Set(ByVal value As System.Drawing.Image)
            Try
                sidePict.BackgroundImage = value
            Catch ex As Exception

            End Try
        End Set
    End Property

    WriteOnly Property questionText() As String
        Set(ByVal value As String)
            LblQuestion.Text = value
        End Set
    End Property

    WriteOnly Property butYesText() As String
        Set(ByVal value As String)
            ButYes.Text = value
        End Set
    End Property
    WriteOnly Property butNoText() As String
        Set(ByVal value As String)
            ButNo.Text = value
        End Set
    End Property
    WriteOnly Property messageText() As String
        Set(ByVal value As String)
            richTxtMessage.Text = value
        End Set
    End Property
    WriteOnly Property richText() As String
        Set(ByVal value As String)
            ' Expects RTF markup; plain text should go through messageText.
            richTxtMessage.Rtf = value
        End Set
    End Property

    ReadOnly Property getResult() As String
        Get
            Return Result
        End Get

    End Property

   
    Private Sub ButYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButYes.Click
        ' Set before the event is raised so that handlers reading getResult see the new value.
        Result = "yes"
        RaiseEvent UserResponse(Result)
    End Sub

    Private Sub ButNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButNo.Click
        Result = "no"
        RaiseEvent UserResponse(Result)
    End Sub

    Private Sub richTxtMessage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles richTxtMessage.LinkClicked
        RaiseEvent LinkClicked(e.LinkText)
    End Sub
End Class
