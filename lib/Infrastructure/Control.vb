' The clinic services' own controls. The properties that only the forms designer sets are plain
' properties.
Imports System.ComponentModel

Namespace Infrastructure.Control

    ''' <summary>
    ''' The kind of text a control accepts, given per control through WICComboBox.Type or
    ''' WICExtender.SetValueType.
    ''' </summary>
    Public Enum AcceptedType
        NonWhiteSpace
        [Integer]
    End Enum

    ''' <summary>
    ''' A ComboBox with properties for the forms designer; the class adds no behaviour to them, so
    ''' setting ReadOnly, for example, only stores the value.
    ''' </summary>
    Public Class WICComboBox
        Inherits ComboBox

        Public Property AllowNull As Boolean
        Public Property MyActiveList As Object
        Public Property MyList As Object
        Public Property [ReadOnly] As Boolean
        Public Property Type As AcceptedType
    End Class

    ''' <summary>
    ''' A date picker that can be empty: NullableValue is empty until a date is picked, Value is
    ''' Date.MinValue while empty, and setting CanBeNull to True empties it.
    ''' </summary>
    Public Class WICDateTimePicker
        Inherits DateTimePicker

        Public Enum BindTypes
            Full
        End Enum

        Public Enum DateTypes
            [Date]
        End Enum

        ''' <summary>
        ''' The picker's real value; Nothing means the picker is empty, whatever date MyBase.Value
        ''' still holds.
        ''' </summary>
        Private _nullableValue As Date?
        ''' <summary>
        ''' The format to show while a date is set, kept apart from MyBase.CustomFormat because
        ''' ShowValue swaps that one for a blank format while the picker is empty.
        ''' </summary>
        Private _customFormat As String = "MM/dd/yyyy"
        Private _canBeNull As Boolean

        Public Sub New()
            ' MyBase.CustomFormat only takes effect with the Custom format, and ShowValue then
            ' shows a blank field because no date has been set yet.
            Format = DateTimePickerFormat.Custom
            ShowValue()
        End Sub

        Public Property BindType As BindTypes
        Public Property DateType As DateTypes
        Public Property DateAsSaved As DateTimeOffset
        Public Property DateOnly As Date
        Public Property IncompleteDate As Boolean
        Public Property NullableDateAsSaved As DateTimeOffset?
        Public Property Offset As DateTimeOffset
        Public Property [ReadOnly] As Boolean
        Public Property SuppressValidation As Boolean
        Public Property UseTime As Boolean
        Public Property UseUTC As Boolean
        Public Property UsingShortDate As Boolean

        Public Property CanBeNull As Boolean
            Get
                Return _canBeNull
            End Get
            Set(ByVal value As Boolean)
                _canBeNull = value
                ' Setting False leaves the current value alone, so a picker that is already empty
                ' stays empty.
                If value Then NullableValue = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base property so callers change the format used when filled; while the
        ''' picker is empty the new format is stored but the field stays blank until a date arrives.
        ''' </summary>
        Public Shadows Property CustomFormat As String
            Get
                Return _customFormat
            End Get
            Set(ByVal value As String)
                _customFormat = value
                ShowValue()
            End Set
        End Property

        Public Property NullableValue As Date?
            Get
                Return _nullableValue
            End Get
            Set(ByVal value As Date?)
                _nullableValue = value
                ' MyBase.Value only follows when there is a date; clearing leaves the old date
                ' underneath, hidden by the blank format. Setting MyBase.Value runs
                ' OnValueChanged, which writes the same date back into _nullableValue.
                If value.HasValue Then MyBase.Value = value.Value
                ShowValue()
            End Set
        End Property

        Public Shadows Property Value As Date
            Get
                ' Date.MinValue is the empty marker both ways: reading an empty picker gives
                ' Date.MinValue, and assigning Date.MinValue empties the picker through
                ' NullableValue = Nothing.
                Return _nullableValue.GetValueOrDefault(Date.MinValue)
            End Get
            Set(ByVal value As Date)
                If value = Date.MinValue Then NullableValue = Nothing Else NullableValue = value
            End Set
        End Property

        ''' <summary>A date picked by the user fills the empty picker.</summary>
        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            ' Every change to the base value, by the user or by the NullableValue setter, fills
            ' the picker, so a pick on an empty picker makes the date show in _customFormat.
            _nullableValue = MyBase.Value
            ShowValue()
            MyBase.OnValueChanged(eventargs)
        End Sub

        Private Sub ShowValue()
            ' A single-space format draws a blank field while the control still holds a date.
            MyBase.CustomFormat = If(_nullableValue.HasValue, _customFormat, " ")
        End Sub
    End Class

    ''' <summary>
    ''' A DataGridView with designer-set properties that the class itself only stores.
    ''' </summary>
    Public Class WICDataGridView
        Inherits DataGridView

        Public Property AddRowButton As Button
        Public Property RemoveRowButton As Button
        Public Property RowEditing As Integer
        Public Property RowValid As Boolean

        ''' <summary>Applies the common look of the result grids.</summary>
        Public Sub SetGridStyle()
            BorderStyle = BorderStyle.FixedSingle
            RowHeadersVisible = False
            ' Read-only so the result grids cannot be edited in place.
            Me.ReadOnly = True
        End Sub
    End Class

    ''' <summary>Holds the per-control settings that the forms designer gives the controls.</summary>
    Public Class WICExtender
        Inherits Component

        ''' <summary>
        ''' Keyed by control and setting name, so each control keeps one value per setting and a
        ''' later Set call overwrites it; values are stored as Object.
        ''' </summary>
        Private ReadOnly _settings As New Dictionary(Of Tuple(Of System.Windows.Forms.Control, String), Object)

        Public Sub New(ByVal container As IContainer)
            ' Joining the designer's container lets the form dispose this component along with its
            ' controls.
            container.Add(Me)
        End Sub

        Public Sub SetNeverResize(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
            _settings(Tuple.Create(control, "NeverResize")) = value
        End Sub

        Public Sub SetRequired(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
            _settings(Tuple.Create(control, "Required")) = value
        End Sub

        Public Sub SetCanBeNegative(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
            _settings(Tuple.Create(control, "CanBeNegative")) = value
        End Sub

        Public Sub SetIntegerLength(ByVal control As System.Windows.Forms.Control, ByVal value As Byte)
            _settings(Tuple.Create(control, "IntegerLength")) = value
        End Sub

        Public Sub SetValueType(ByVal control As System.Windows.Forms.Control, ByVal value As AcceptedType)
            _settings(Tuple.Create(control, "ValueType")) = value
        End Sub

        Public Sub CleanUp()
            ' Drops every stored setting, which also drops the dictionary's references to the
            ' controls.
            _settings.Clear()
        End Sub
    End Class

    Public Class WicBinding
        Inherits Binding

        Public Sub New(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String, ByVal formattingEnabled As Boolean)
            ' Passes straight through to Binding with the same arguments.
            MyBase.New(propertyName, dataSource, dataMember, formattingEnabled)
        End Sub
    End Class

End Namespace
