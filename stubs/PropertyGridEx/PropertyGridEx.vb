' Stand-in for the outside PropertyGridEx control, which no package registry serves: a
' PropertyGrid that shows its own collection of custom properties. Only the members that the
' program's designers, forms and ToolBox call are here; the rest is PropertyGrid's own.
Imports System.ComponentModel

Public Class PropertyGridEx
    Inherits PropertyGrid

    ''' <summary>
    ''' The rows the grid shows; Refresh puts them into the grid.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Item As New CustomPropertyCollection

    ''' <summary>
    ''' In this stub, DocCommentTitle and DocCommentDescription are new labels that are never added
    ''' to any control, and DocCommentImage below is only stored, so text or an image set on them
    ''' does not appear in the grid's description pane. In the real PropertyGridEx, these members
    ''' reach the description pane's own title and description labels and draw the image there.
    ''' </summary>
    Public ReadOnly Property DocCommentTitle As New Label
    Public ReadOnly Property DocCommentDescription As New Label
    Public Property DocCommentImage As Image

    Public ReadOnly Property ToolStrip As ToolStrip
        Get
            Return Controls.OfType(Of ToolStrip)().FirstOrDefault
        End Get
    End Property

    Public Property DrawFlatToolbar As Boolean
        Get
            Return ToolStrip IsNot Nothing AndAlso ToolStrip.RenderMode = ToolStripRenderMode.System
        End Get
        Set(value As Boolean)
            If ToolStrip IsNot Nothing Then ToolStrip.RenderMode = If(value, ToolStripRenderMode.System, ToolStripRenderMode.Professional)
        End Set
    End Property

    Public Overrides Sub Refresh()
        If SelectedObject IsNot Item Then SelectedObject = Item
        MyBase.Refresh()
    End Sub
End Class

''' <summary>
''' One row: a named property of Target or, when PropertyName is empty, Target itself, which the
''' grid then expands to its browsable properties.
''' </summary>
Public Class CustomProperty
    Public Property Name As String
    Public Property Category As String
    Public Property Description As String
    Public Property IsReadOnly As Boolean
    Public Property Visible As Boolean = True
    Public Property Target As Object
    Public Property PropertyName As String = ""

    Public Sub New(Name As String, Target As Object, PropertyName As String, Category As String, Description As String, IsReadOnly As Boolean, Visible As Boolean)
        Me.Name = Name : Me.Target = Target : Me.PropertyName = PropertyName
        Me.Category = Category : Me.Description = Description : Me.IsReadOnly = IsReadOnly : Me.Visible = Visible
    End Sub
End Class

Public Class CustomPropertyCollection
    Inherits ObjectModel.Collection(Of CustomProperty)
    Implements ICustomTypeDescriptor

    Public Function GetProperties(attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        Return New PropertyDescriptorCollection(Me.Where(Function(p) p.Visible).Select(Function(p) New CustomPropertyDescriptor(p)).ToArray)
    End Function
    Public Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        Return GetProperties(Nothing)
    End Function
    Public Function GetPropertyOwner(pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
        Return Me
    End Function
    Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
        Return AttributeCollection.Empty
    End Function
    Public Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
        Return Nothing
    End Function
    Public Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
        Return Nothing
    End Function
    Public Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
        Return New TypeConverter
    End Function
    Public Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
        Return Nothing
    End Function
    Public Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
        Return Nothing
    End Function
    Public Function GetEditor(editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
        Return Nothing
    End Function
    Public Function GetEvents(attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return EventDescriptorCollection.Empty
    End Function
    Public Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return EventDescriptorCollection.Empty
    End Function
End Class

''' <summary>
''' Reads and writes a row through the target's own property, so its setter's checks run.
''' </summary>
Public Class CustomPropertyDescriptor
    Inherits PropertyDescriptor
    Private ReadOnly Row As CustomProperty
    ''' <summary>
    ''' The target's property, Nothing for a whole-object row.
    ''' </summary>
    Private ReadOnly Info As Reflection.PropertyInfo

    Public Sub New(Row As CustomProperty)
        MyBase.New(Row.Category & "." & Row.Name, {New CategoryAttribute(Row.Category), New DescriptionAttribute(Row.Description), New DisplayNameAttribute(Row.Name)})
        Me.Row = Row
        If Row.PropertyName <> "" Then Info = Row.Target.GetType.GetProperty(Row.PropertyName)
    End Sub

    Public Overrides ReadOnly Property ComponentType As Type
        Get
            Return GetType(CustomPropertyCollection)
        End Get
    End Property
    Public Overrides ReadOnly Property IsReadOnly As Boolean
        Get
            Return Row.IsReadOnly OrElse Info Is Nothing OrElse Not Info.CanWrite
        End Get
    End Property
    Public Overrides ReadOnly Property PropertyType As Type
        Get
            Return If(Info Is Nothing, Row.Target.GetType, Info.PropertyType)
        End Get
    End Property
    Public Overrides ReadOnly Property Converter As TypeConverter
        Get
            If Info Is Nothing Then Return New ExpandableObjectConverter
            Return MyBase.Converter
        End Get
    End Property
    Public Overrides Function GetValue(component As Object) As Object
        Return If(Info Is Nothing, Row.Target, Info.GetValue(Row.Target, Nothing))
    End Function
    Public Overrides Sub SetValue(component As Object, value As Object)
        Info.SetValue(Row.Target, value, Nothing)
        OnValueChanged(component, EventArgs.Empty)
    End Sub
    Public Overrides Function CanResetValue(component As Object) As Boolean
        Return False
    End Function
    Public Overrides Sub ResetValue(component As Object)
    End Sub
    Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
        Return False
    End Function
End Class
