''' <summary>
''' Shows a modal prompt asking the user for a time. Callers set the caption and note through the
''' constructor or the write-only setters, and may preset the picker through Time; each setter
''' stores the value in its field and pushes it straight to the form. OK copies the picker's value
''' into _Time before closing, so Time holds the user's choice only after OK, while Cancel keeps the
''' preset value.
''' </summary>
Public Class AskTime
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        ' Writing the field rather than Time avoids setting the picker again from its own value.
        _Time = DateTimePickerTime.Value
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private _NoteText As String

    Public WriteOnly Property SetNoteText As String
        Set(NoteText As String)
            _NoteText = NoteText
            _UpdateText(_NoteText)
        End Set
    End Property
    Private _Time As DateTime

    Public Property Time As DateTime
        Get
            Return _Time
        End Get

        Set(ByVal value As DateTime)
            ' _Time is stored before the picker is updated, so if the picker rejects the value,
            ' for example one outside its MinDate–MaxDate range, the error is logged and Time
            ' still returns the new value.
            Try
                _Time = value
                _Settime(_Time)
            Catch ex As Exception
                SplashScreen.log.WriteToLog(ex, "AskTime:Time")
            End Try
        End Set
    End Property

    Sub New(Optional myTitel As String = "Start or enddate missing", Optional myText As String = "Please input Time")


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _NoteText = myText
        ' The title becomes the window caption, and the note goes into TextBoxNote.
        _Titel = myTitel

        _UpdateTitle(_Titel)
        _UpdateText(_NoteText)
    End Sub

    Private _Titel As String


    Public WriteOnly Property SetTitel As String
        Set(title As String)
            _Titel = title
            _UpdateTitle(_Titel)
        End Set
    End Property

    Private Sub _UpdateTitle(Mytitle As String)
        Me.Text = Mytitle
    End Sub
    Private Sub _UpdateText(MyText As String)
        TextBoxNote.Text = MyText

    End Sub
    Private Sub _Settime(Mytime As DateTime)
        Me.DateTimePickerTime.Value = Mytime
    End Sub

End Class
