''' <summary>
''' DateTimePicker, чей Value принимает Date или DBNull. Пустая дата показывается текстом NullValue.
''' </summary>
Public Class MyDateTimePicker
    Inherits DateTimePicker

    ''' <summary>
    ''' The default text is a single space, so an empty date shows as blank.
    ''' </summary>
    Private _NullValue As String = " "
    ''' <summary>
    ''' True while Value reports DBNull. Meanwhile the base Value keeps its last date and only the
    ''' displayed format changes.
    ''' </summary>
    Private _IsNull As Boolean = False
    ''' <summary>
    ''' Own copies of Format and CustomFormat. ApplyFormat overwrites the base properties with the
    ''' null text while empty, and these values restore them afterwards.
    ''' </summary>
    Private _Format As DateTimePickerFormat = DateTimePickerFormat.Long
    Private _CustomFormat As String = Nothing

    ''' <summary>Текст, который показывается вместо пустой даты.</summary>
    Public Property NullValue As String
        Get
            Return _NullValue
        End Get
        Set(ByVal value As String)
            _NullValue = value
            ApplyFormat()
        End Set
    End Property

    ''' <summary>Date или DBNull.Value (Nothing тоже делает дату пустой).</summary>
    <System.ComponentModel.Bindable(True)>
    Public Shadows Property Value As Object
        Get
            If _IsNull Then Return DBNull.Value
            Return MyBase.Value
        End Get
        Set(ByVal value As Object)
            If value Is Nothing OrElse IsDBNull(value) Then
                ' ValueChanged is raised only on a real change to empty, so repeated DBNull
                ' assignments from data binding do not fire it again.
                If Not _IsNull Then
                    _IsNull = True
                    ApplyFormat()
                    OnValueChanged(EventArgs.Empty)
                End If
            Else
                Dim WasNull As Boolean = _IsNull
                _IsNull = False
                ApplyFormat()
                ' If the base already holds this date, setting it would raise no event. So leaving
                ' the empty state raises ValueChanged here; otherwise the base setter raises it.
                If MyBase.Value = CDate(value) Then
                    If WasNull Then OnValueChanged(EventArgs.Empty)
                Else
                    MyBase.Value = CDate(value)
                End If
            End If
        End Set
    End Property

    Public Shadows Property Format As DateTimePickerFormat
        Get
            Return _Format
        End Get
        Set(ByVal value As DateTimePickerFormat)
            _Format = value
            ApplyFormat()
        End Set
    End Property

    Public Shadows Property CustomFormat As String
        Get
            Return _CustomFormat
        End Get
        Set(ByVal value As String)
            _CustomFormat = value
            ApplyFormat()
        End Set
    End Property

    ''' <summary>
    ''' While empty, Custom format with NullValue as its pattern shows that text instead of a date.
    ''' Otherwise the saved Format and CustomFormat are put back.
    ''' </summary>
    Private Sub ApplyFormat()
        If _IsNull Then
            MyBase.Format = DateTimePickerFormat.Custom
            MyBase.CustomFormat = _NullValue
        Else
            MyBase.CustomFormat = _CustomFormat
            MyBase.Format = _Format
        End If
    End Sub

    ' Дата, выбранная пользователем, делает значение непустым.
    Protected Overrides Sub OnCloseUp(ByVal eventargs As EventArgs)
        ' A date picked from the drop-down while empty goes through Value. That clears the empty
        ' state, restores the format and raises ValueChanged.
        If _IsNull Then Value = MyBase.Value
        MyBase.OnCloseUp(eventargs)
    End Sub

End Class
