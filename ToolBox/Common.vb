Imports System.ComponentModel

''' <summary>
''' Helpers that fill the program's property grids.
''' </summary>
Public Module Common

    ''' <summary>
    ''' How a row is offered in the grid; the grid shows every style as a plain row.
    ''' </summary>
    Public Enum eBowserStyle
        Name
        Description
        DblSpinEdit
        ClassRO
        ItemButtonBoxEdit
        Browsable
        SimpleBrowsableTextOnly
        Folder
        FileAndFolder
    End Enum

    ''' <summary>
    ''' Category, name and description under which a class shows in a grid.
    ''' </summary>
    Public Class PGridDesciption
        <Browsable(False)> Public Property Category As String = ""
        <Browsable(False)> Public Property Name As String = ""
        <Browsable(False)> Public Property Description As String = ""
    End Class

    ''' <summary>
    ''' Empties the grid and sets its font; rows are shown sorted by category.
    ''' </summary>
    Public Sub initPGrid(PGrid As PropertyGridEx.PropertyGridEx, Font As Font)
        PGrid.Item.Clear()
        PGrid.Font = Font
        PGrid.PropertySort = PropertySort.Categorized
        PGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Adds the whole object as one row that expands to its browsable properties.
    ''' </summary>
    Public Sub AddClass2PGrid(Class2Add As Object, PGrid As PropertyGridEx.PropertyGridEx, Category As String, DisplayName As String, Description As String,
                              Visible As Boolean, IsReadOnly As Boolean, Expand As Boolean, BrowserStyle As eBowserStyle)
        PGrid.Item.Add(New PropertyGridEx.CustomProperty(DisplayName, Class2Add, "", Category, Description, IsReadOnly, Visible))
        PGrid.Refresh()
        If Expand Then PGrid.ExpandAllGridItems()
    End Sub

    ''' <summary>
    ''' Adds one property of the object as a row; editing it goes through the property's setter.
    ''' </summary>
    Public Sub AddProperty2PGrid(Object2Add As Object, PropertyName As String, PGrid As PropertyGridEx.PropertyGridEx, Category As String, DisplayName As String, Description As String,
                                 Visible As Boolean, IsReadOnly As Boolean, Expand As Boolean, Optional BrowserStyle As eBowserStyle = eBowserStyle.Name)
        PGrid.Item.Add(New PropertyGridEx.CustomProperty(DisplayName, Object2Add, PropertyName, Category, Description, IsReadOnly, Visible))
        PGrid.Refresh()
    End Sub

End Module
