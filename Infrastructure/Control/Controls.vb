Namespace Infrastructure.Control
    Public Enum AcceptedType
        TextBox
        Number
    End Enum

    ''' <summary>A date picker that can hold no date: Date.MinValue, shown blank, when CanBeNull.</summary>
    Public Class WICDateTimePicker
        Inherits DateTimePicker

        Public Enum BindTypes
            [String]
        End Enum

        Public Enum DateTypes
            MinimumToMaximumWIC
        End Enum

        ''' <summary>
        ''' True while the picker stands for "no date". The base picker still keeps its last real
        ''' date underneath.
        ''' </summary>
        Private _isNull As Boolean
        ''' <summary>
        ''' Keeps the caller's format while the base picker is given a blank format. ShowValue uses
        ''' it to put the real format back.
        ''' </summary>
        Private _customFormat As String

        Public Sub New()
            ' The base CustomFormat only takes effect under the Custom format, and ShowValue
            ' relies on that format to blank the picker.
            Format = DateTimePickerFormat.Custom
        End Sub

        Public Property BindType As BindTypes
        Public Property CanBeNull As Boolean
        Public Property DateAsSaved As DateTimeOffset
        Public Property DateOnly As Date
        Public Property DateType As DateTypes
        Public Property IncompleteDate As Boolean
        Public Property NullableDateAsSaved As DateTimeOffset
        Public Property Offset As DateTimeOffset
        Public Property [ReadOnly] As Boolean
        Public Property SuppressValidation As Boolean
        Public Property UseTime As Boolean
        Public Property UseUTC As Boolean
        Public Property UsingShortDate As Boolean

        ''' <summary>
        ''' Setting a new format while the picker is null keeps it blank, because ShowValue applies
        ''' the stored format only when a date is held.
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

        ''' <summary>Without UseTime only the date part is returned.</summary>
        Public Shadows Property Value As Date
            Get
                ' Reading a null picker gives Date.MinValue, whatever date the base picker still
                ' holds.
                If _isNull Then Return Date.MinValue
                ' With UseTime off, a value picked at 14:30 reads back as midnight of the same
                ' day.
                Return If(UseTime, MyBase.Value, MyBase.Value.Date)
            End Get
            Set(ByVal value As Date)
                ' Only a picker with CanBeNull treats Date.MinValue as "no date". The null branch
                ' leaves the base value untouched, so it raises no ValueChanged.
                If CanBeNull AndAlso value = Date.MinValue Then
                    _isNull = True
                    ShowValue()
                Else
                    MyBase.Value = value
                    _isNull = False
                    ShowValue()
                End If
            End Set
        End Property

        ''' <summary>A date picked by the user ends "no date".</summary>
        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            ' Assigning MyBase.Value in the Value setter raises this too, whenever the date
            ' differs. That is harmless, because the setter clears _isNull itself right after.
            _isNull = False
            ShowValue()
            MyBase.OnValueChanged(eventargs)
        End Sub

        ''' <summary>The Up or Down key brings a date back to a blank picker.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            ' On a blank picker the arrow keys make the held date visible again before the base
            ' picker steps it.
            If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
                _isNull = False
                ShowValue()
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Private Sub ShowValue()
            ' A format of a single space draws no text, which is how "no date" looks blank.
            MyBase.CustomFormat = If(_isNull, " ", _customFormat)
            Invalidate()
        End Sub
    End Class

    Public Class WICComboBox
        Inherits ComboBox

        Public Property AllowNull As Boolean
        Public Property MyActiveList As Object
        Public Property MyList As Object
        Public Property [ReadOnly] As Boolean
        Public Property Type As AcceptedType
    End Class

    Public Class WICDataGridView
        Inherits DataGridView

        Public Property AddRowButton As Button
        Public Property RemoveRowButton As Button
        Public Property RowEditing As Integer
        Public Property RowValid As Boolean

        ''' <summary>The product's grid look: a single border, row headers shown, columns kept in their order.</summary>
        Public Sub SetGridStyle()
            AllowUserToOrderColumns = False
            BorderStyle = BorderStyle.FixedSingle
            RowHeadersVisible = True
        End Sub

        ''' <summary>A link column that uses its text for the links shows that text in every row (Mono leaves it blank).</summary>
        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            ' Setting e.Value before the base call means every CellFormatting handler on the grid
            ' already sees the column's text as the cell value.
            Dim link = TryCast(Columns(e.ColumnIndex), DataGridViewLinkColumn)
            If link IsNot Nothing AndAlso link.UseColumnTextForLinkValue Then e.Value = link.Text
            MyBase.OnCellFormatting(e)
        End Sub
    End Class

    Public Class WicBinding
        Inherits Binding

        Public Sub New(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String, ByVal formattingEnabled As Boolean)
            MyBase.New(propertyName, dataSource, dataMember, formattingEnabled)
        End Sub

        Public Sub New(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String, ByVal formattingEnabled As Boolean,
                       ByVal dataSourceUpdateMode As DataSourceUpdateMode, ByVal nullValue As Object, ByVal formatString As String)
            MyBase.New(propertyName, dataSource, dataMember, formattingEnabled, dataSourceUpdateMode, nullValue, formatString)
            ' Mono's Binding drops formattingEnabled in this constructor, which would leave formatString unused.
            Me.FormattingEnabled = formattingEnabled
        End Sub
    End Class

    ''' <summary>
    ''' Holds the entry rules of a form's fields; a Number field keeps only the digits typed, pasted or set.
    ''' </summary>
    Public Class WICExtender
        Inherits Component

        ''' <summary>
        ''' Holds a bag of named settings for each control. The keys keep references to the controls
        ''' until CleanUp clears them.
        ''' </summary>
        Private ReadOnly _settings As New Dictionary(Of System.Windows.Forms.Control, Dictionary(Of String, Object))

        Public Sub New(ByVal container As IContainer)
            ' Joining the form's container means that disposing the container disposes the
            ' extender as well.
            container.Add(Me)
        End Sub

        Public Sub SetNeverResize(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
            Store(control, "NeverResize", value)
        End Sub

        Public Sub SetRequired(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
            Store(control, "Required", value)
        End Sub

        Public Sub SetCanBeNegative(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
            Store(control, "CanBeNegative", value)
        End Sub

        Public Sub SetIntegerLength(ByVal control As System.Windows.Forms.Control, ByVal value As Byte)
            Store(control, "IntegerLength", value)
        End Sub

        Public Sub SetValueType(ByVal control As System.Windows.Forms.Control, ByVal value As AcceptedType)
            Store(control, "ValueType", value)
            ' Removing the handler first stops a field from getting KeepDigits twice when it is
            ' set to Number again. It also takes the filter off when a field turns to TextBox.
            ' Removing a handler that was never added does nothing.
            RemoveHandler control.TextChanged, AddressOf KeepDigits
            If value = AcceptedType.Number Then AddHandler control.TextChanged, AddressOf KeepDigits
        End Sub

        ''' <summary>Lets go of the fields.</summary>
        Public Sub CleanUp()
            For Each field In _settings.Keys
                ' Fields that never got KeepDigits lose nothing here, so every stored field can be
                ' unhooked the same way.
                RemoveHandler field.TextChanged, AddressOf KeepDigits
            Next
            _settings.Clear()
        End Sub

        Private Sub Store(ByVal control As System.Windows.Forms.Control, ByVal name As String, ByVal value As Object)
            ' The first setting for a control creates its bag. A later setting with the same name
            ' replaces the earlier value.
            If Not _settings.ContainsKey(control) Then _settings(control) = New Dictionary(Of String, Object)
            _settings(control)(name) = value
        End Sub

        Private Sub KeepDigits(ByVal sender As Object, ByVal e As EventArgs)
            ' Number fields must be TextBoxBase controls. Any other control throws an
            ' InvalidCastException here on its first text change.
            Dim box = CType(sender, TextBoxBase)
            ' For example, "12a3" becomes "123". A minus sign or decimal point is dropped as well,
            ' while Char.IsDigit keeps the digits of other scripts.
            Dim digits = New String(box.Text.Where(AddressOf Char.IsDigit).ToArray())
            ' Setting Text raises TextChanged again. On that second call this check finds nothing
            ' to remove, which ends the chain.
            If digits <> box.Text Then
                box.Text = digits
                ' Replacing Text moves the caret to the start, so it is put back after the last
                ' digit.
                box.SelectionStart = digits.Length
            End If
        End Sub
    End Class
End Namespace
