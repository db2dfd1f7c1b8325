' A column's properties raise its Changed event only when a value actually changes.
' ColumnCollection subscribes to each column placed in it through Add, Insert or the indexer, so a
' column change reaches the collection's own Changed event. Replacing or removing a column through
' the indexer or Remove also raises that event. ColumnTypeConverter lets the designer write code
' that recreates a column by calling its parameterless constructor.
Imports System.Globalization
Imports System.Collections
Imports System.ComponentModel

<System.Serializable(), TypeConverter(GetType(ColumnTypeConverter))> _
Public Class Column

    Public Delegate Sub ChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event Changed As ChangedEventHandler

    ''' <summary>
    ''' These initial values match the DefaultValue attributes below, so the designer treats a
    ''' property still at its initial value as unchanged and does not write it out.
    ''' </summary>
    Private mText As String = "Column"
    Private mTextAlign As HorizontalAlignment = HorizontalAlignment.Left
    Private mWidth As Integer = 100
    Private mWidthLock As Boolean = False
    '-------------------
    ' Additional properties for VelriTec
    Private mBackColor As Color = Color.White
    Private mColForeColor As Color = Color.Black


    Public Property Text() As String
        Get
            Return Me.mText
        End Get
        Set(ByVal Value As String)
            ' Each setter compares before it assigns, so assigning the current value raises no
            ' Changed event and only a real change reaches listeners.
            If Me.mText <> Value Then
                Me.mText = Value
                OnChanged(Me, New EventArgs())
            End If
        End Set
    End Property

    <Category(""), Description(""), DefaultValue(GetType(HorizontalAlignment), "Left")> _
    Public Property TextAlign() As HorizontalAlignment
        Get
            Return Me.mTextAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            If (Me.mTextAlign <> Value) Then
                Me.mTextAlign = Value
                OnChanged(Me, New EventArgs())
            End If
        End Set
    End Property

    <Category(""), Description(""), DefaultValue(GetType(Integer), "100")> _
    Public Property Width() As Integer
        Get
            Return Me.mWidth
        End Get
        Set(ByVal Value As Integer)
            If Me.mWidth <> Value Then
                Me.mWidth = Value
                OnChanged(Me, New EventArgs())
            End If
        End Set
    End Property

    '******************************************************************************
    '* Sub           : WidthLock
    '* [Objektart]   : Property
    '* [Aufgabe]     : set Width lock on a column
    '* Parameter     : Value
    '******************************************************************************
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property WidthLock() As Boolean
        Get
            Return Me.mWidthLock
        End Get
        Set(ByVal Value As Boolean)
            ' Equals gives the same compare-then-notify rule for the Boolean lock flag.
            If (Me.mWidthLock.Equals(Value) = False) Then
                Me.mWidthLock = Value
                OnChanged(Me, New EventArgs())
            End If
        End Set
    End Property

    <Category(""), Description(""), DefaultValue(GetType(Color), "White")> _
    Public Property BackColor() As Color
        Get
            Return Me.mBackColor
        End Get
        Set(ByVal Value As Color)
            ' Colors are compared by their ARGB value rather than by Color equality. So the named
            ' Color.White and an unnamed color built from ARGB 255,255,255,255 count as equal and
            ' raise no event.
            If (Me.mBackColor.ToArgb() <> Value.ToArgb()) Then
                Me.mBackColor = Value
                OnChanged(Me, New EventArgs())
            End If
        End Set
    End Property

    <Category(""), Description(""), DefaultValue(GetType(Color), "Black")> _
    Public Property ColumnForeColor() As Color
        Get
            Return Me.mColForeColor
        End Get
        Set(ByVal Value As Color)
            If (Me.mColForeColor.ToArgb() <> Value.ToArgb()) Then
                Me.mColForeColor = Value
                OnChanged(Me, New EventArgs())
            End If
        End Set
    End Property

    ''' <summary>
    ''' The sender is passed on unchanged, so a collection listening to this column receives the
    ''' column itself as sender.
    ''' </summary>
    Protected Friend Sub OnChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent Changed(sender, e)
    End Sub

End Class

Public Class ColumnTypeConverter
    Inherits TypeConverter

    ' Overrides the CanConvertTo method of TypeConverter.
    ' The ITypeDescriptorContext interface provides the context for the
    ' conversion. Typically, this interface is used at design time to 
    ' provide information about the design-time container.
    '
    Public Overloads Overrides Function CanConvertTo( _
            ByVal context As ITypeDescriptorContext, _
            ByVal destType As Type) As Boolean

        ' Reporting InstanceDescriptor support lets design-time code generation call ConvertTo to
        ' learn how to recreate a column.
        If destType Is GetType(System.ComponentModel.Design.Serialization.InstanceDescriptor) Then
            Return True
        End If

        Return MyBase.CanConvertTo(context, destType)
    End Function 'CanConvertTo


    ' Overrides the ConvertTo method of TypeConverter.
    '
    Public Overloads Overrides Function ConvertTo( _
                ByVal context As ITypeDescriptorContext, _
                ByVal culture As CultureInfo, _
                ByVal value As Object, _
                ByVal destType As Type) As Object

        If (destType Is GetType(System.ComponentModel.Design.Serialization.InstanceDescriptor) AndAlso _
            TypeOf value Is Column) Then

            Dim Columncolumn As Column = CType(value, Column)
            ' The descriptor names the parameterless constructor with no arguments. The False flag
            ' marks it as incomplete, so property values that differ from their defaults are
            ' written separately.
            Dim ci As System.Reflection.ConstructorInfo = GetType(Column).GetConstructor(New Type() {})
            Return New System.ComponentModel.Design.Serialization.InstanceDescriptor(ci, New Object() {}, False)
        End If


        ' Any other target type or value falls back to the base TypeConverter behaviour.
        Return MyBase.ConvertTo(context, culture, value, destType)

    End Function 'ConvertTo

End Class

<Serializable()> _
Public Class ColumnCollection
    Inherits CollectionBase

    Public Delegate Sub ChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event Changed As ChangedEventHandler

    Public Default Property Item(ByVal index As Integer) As Column
        Get
            Return CType(List(index), Column)
        End Get
        Set(ByVal Value As Column)
            ' The outgoing column is unsubscribed before its slot is overwritten, so it stops
            ' notifying this collection. The incoming column is then subscribed in its place.
            RemoveHandler CType(List(index), Column).Changed, AddressOf OnChanged
            List(index) = Value
            AddHandler Value.Changed, AddressOf OnChanged
            OnChanged(Me, New EventArgs())
        End Set
    End Property

    Public Function Add(ByVal value As Column) As Integer
        ' List.Add supplies the returned position. The handler is attached after the column is
        ' stored, and one Changed is raised with the collection as sender.
        Dim i As Integer = List.Add(value)
        AddHandler value.Changed, AddressOf OnChanged
        OnChanged(Me, New EventArgs())
        Return i
    End Function

    Public Function Add(ByVal text As String) As Column
        Dim newColumn As Column = New Column()
        ' Text is set before the column joins the collection, so any change event it raises here
        ' has no collection listener yet.
        newColumn.Text = text
        Me.Add(newColumn)
        Return newColumn
    End Function

    Public Function Add(ByVal text As String, ByVal width As Integer) As Column
        Dim newColumn As Column = New Column()
        newColumn.Text = text
        ' The width is set in the same way before the column is subscribed.
        newColumn.Width = width
        Me.Add(newColumn)
        Return newColumn
    End Function

    Public Function IndexOf(ByVal value As Column) As Integer
        Return List.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As Column)
        ' Inserting moves the columns at and after the index one place later, and the new column
        ' is subscribed like one from Add.
        List.Insert(index, value)
        AddHandler value.Changed, AddressOf OnChanged
        OnChanged(Me, New EventArgs())
    End Sub

    Public Sub Remove(ByVal value As Column)
        ' The column leaves the list before it is unsubscribed. The collection's Changed event
        ' fires after both steps.
        List.Remove(value)
        RemoveHandler value.Changed, AddressOf OnChanged
        OnChanged(Me, New EventArgs())
    End Sub

    Public Function Contains(ByVal value As Column) As Boolean
        Return List.Contains(value)
    End Function

    ''' <summary>
    ''' This handles every held column's Changed event and also raises the collection's own event. A
    ''' column edit arrives with the column as sender, and a list edit arrives with the collection
    ''' as sender.
    ''' </summary>
    Protected Friend Sub OnChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent Changed(sender, e)
    End Sub

End Class
