''' <summary>
''' Two DateTimePicker subclasses let a date field be empty. DbDateTimePicker ties emptiness to the
''' check box for data binding: an unchecked box reads as DBNull, and writing DBNull clears the box.
''' NullableDateTimePicker shows a blank by setting the base custom format to a single space. It
''' records emptiness in a private flag that keys, calendar picks, Value, Text and CustomFormat all
''' read or set. The caller's format is kept in a field and is put back on the base control when a
''' date becomes visible.
''' </summary>
Public Class DbDateTimePicker
    Inherits DateTimePicker

    <ComponentModel.Bindable(True)>
    <ComponentModel.Browsable(False)>
    Public Overloads Property Value() As Object
        Get
            ' A cleared box gives a bound column a database null, not the date that is still held
            ' underneath.
            If Checked Then
                Return MyBase.Value
            Else
                Return DBNull.Value
            End If
        End Get
        Set(ByVal value As Object)
            Try
                If Convert.IsDBNull(value) Then
                    Checked = False
                Else
                    MyBase.Value = Convert.ToDateTime(value)
                    Checked = True
                End If
            Catch ex As Exception
                MyBase.Value = Convert.ToDateTime(value)
                Checked = True
            End Try
        End Set
    End Property

End Class

' ***********************************************************************************

Public Class NullableDateTimePicker
    Inherits DateTimePicker

    ''' <summary>
    ''' A single-space format draws no date text, which is how the blank state looks.
    ''' </summary>
    Const NULL_FORMAT As String = " " ' a single space in the customformat

    Private _null As Boolean
    Private _customFormat As String = MyBase.CustomFormat

    Public Sub New()
        _null = True
        ' The base control only applies CustomFormat, the blank one included, when Format is
        ' Custom.
        MyBase.Format = DateTimePickerFormat.Custom
        Value = Nothing
    End Sub

    Protected Overrides Sub OnPreviewKeyDown(ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Select Case e.KeyCode
            Case Keys.Delete
                Value = Nothing
                _null = True
            ' A digit or an arrow key restores the real format, so the date being edited appears,
            ' starting from whatever date the base control still holds.
            Case Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9, Keys.Up, Keys.Down
                If _null Then
                    MyBase.CustomFormat = _customFormat
                    _null = False
                End If
            Case Else
        End Select
        MyBase.OnPreviewKeyDown(e)
    End Sub

    Private _dropDownValue As Date

    Protected Overrides Sub OnDropDown(ByVal e As System.EventArgs)
        ' OnCloseUp compares against this to tell whether a date was picked.
        _dropDownValue = MyBase.Value
        MyBase.OnDropDown(e)
    End Sub

    ''' <summary>
    ''' A date chosen from the calendar ends the blank state; closing without a choice keeps it.
    ''' </summary>
    Protected Overrides Sub OnCloseUp(ByVal e As System.EventArgs)
        ' Picking the date already held underneath leaves the control blank, because the two
        ' values match.
        If MyBase.Value <> _dropDownValue Then
            MyBase.CustomFormat = _customFormat
            _null = False
        End If
        MyBase.OnCloseUp(e)
    End Sub

    'Public methods
    Public Function IsNull() As Boolean
        Return _null
    End Function

    ' Public Properties
    Public Shadows Property Value() As Nullable(Of Date)
        Get
            ' When the flag is set this returns Nothing, even though the base control still holds
            ' a date.
            If _null Then
                Return Nothing
            Else
                Return MyBase.Value
            End If
        End Get
        Set(ByVal newValue As Nullable(Of Date))
            If Not newValue.HasValue Then
                MyBase.CustomFormat = NULL_FORMAT
                _null = True
                ' The base date is left unchanged, so it comes back when typing resumes.
                Exit Property
            End If
            MyBase.Value = newValue.Value
            MyBase.CustomFormat = _customFormat
            _null = False
        End Set
    End Property

    Public Overrides Property Text As String
        Get
            If _null Then
                Return ""
            Else
                Return MyBase.Text
            End If
        End Get
        Set(ByVal newText As String)
            Try
                MyBase.Text = newText
                ' Text that is empty or only whitespace, such as "  ", blanks the control. A parse
                ' failure in the base control goes to the Catch and also blanks it.
                If String.IsNullOrEmpty(Trim(newText)) Then
                    MyBase.CustomFormat = NULL_FORMAT
                    _null = True
                Else
                    MyBase.CustomFormat = _customFormat
                    _null = False
                End If
            Catch e As Exception
                MyBase.Text = ""
                MyBase.CustomFormat = NULL_FORMAT
                _null = True
            End Try
        End Set
    End Property

    Public Overloads Property CustomFormat As String
        Get
            ' This returns the requested format, not the base one, which may be the blank space.
            Return _customFormat
        End Get
        Set(ByVal newFormatStr As String)
            _customFormat = newFormatStr
            ' A blank control stays blank and keeps the format for the next date shown.
            If Not _null Then
                MyBase.CustomFormat = newFormatStr
            End If
        End Set
    End Property

End Class
