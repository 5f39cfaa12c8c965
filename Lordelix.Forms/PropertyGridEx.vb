Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' A PropertyGrid that, with ShowCustomProperties, shows the custom properties in Item instead of
''' an object's own; a value edited in the grid is written back to its item.
''' </summary>
Public Class PropertyGridEx
    Inherits PropertyGrid

    Private ReadOnly m_items As New CustomPropertyCollection
    Private m_showCustomProperties As Boolean

    Public ReadOnly Property Item() As CustomPropertyCollection
        Get
            Return m_items
        End Get
    End Property

    Public Property ShowCustomProperties() As Boolean
        Get
            Return m_showCustomProperties
        End Get
        Set(ByVal Value As Boolean)
            m_showCustomProperties = Value
            If Value Then SelectedObject = New CustomPropertyView(m_items)
        End Set
    End Property

    ''' <summary>
    ''' Shows the items as they are now.
    ''' </summary>
    Public Overrides Sub Refresh()
        If m_showCustomProperties Then SelectedObject = New CustomPropertyView(m_items)
        MyBase.Refresh()
    End Sub

    Public Property DocCommentImage() As Image

    ''' <summary>
    ''' The grid's own label that shows the selected property's name, in bold.
    ''' </summary>
    Public ReadOnly Property DocCommentTitle() As Label
        Get
            Return FindChildren(Of Label)(Me).First(Function(l) l.Font.Bold)
        End Get
    End Property

    ''' <summary>
    ''' The grid's own label that shows the selected property's description.
    ''' </summary>
    Public ReadOnly Property DocCommentDescription() As Label
        Get
            Return FindChildren(Of Label)(Me).First(Function(l) Not l.Font.Bold)
        End Get
    End Property

    ''' <summary>
    ''' The grid's own tool strip (sort buttons).
    ''' </summary>
    Public ReadOnly Property ToolStrip() As ToolStrip
        Get
            Return FindChildren(Of ToolStrip)(Me)(0)
        End Get
    End Property

    Private Shared Function FindChildren(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then found.Add(CType(c, T))
            found.AddRange(FindChildren(Of T)(c))
        Next
        Return found
    End Function

    ''' <summary>
    ''' Presents the items to the grid as the properties of one object.
    ''' </summary>
    Private Class CustomPropertyView
        Inherits CustomTypeDescriptor

        Private ReadOnly m_items As CustomPropertyCollection

        Public Sub New(ByVal items As CustomPropertyCollection)
            m_items = items
        End Sub

        Public Overrides Function GetProperties() As PropertyDescriptorCollection
            Return New PropertyDescriptorCollection(m_items.Select(Function(p) New CustomPropertyDescriptor(p)).ToArray())
        End Function

        Public Overrides Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection
            Return GetProperties()
        End Function

        Public Overrides Function GetPropertyOwner(ByVal pd As PropertyDescriptor) As Object
            Return Me
        End Function
    End Class

    Private Class CustomPropertyDescriptor
        Inherits PropertyDescriptor

        Private ReadOnly m_item As CustomProperty

        Public Sub New(ByVal item As CustomProperty)
            MyBase.New(item.Name, {New CategoryAttribute(item.Category), New DescriptionAttribute(item.Description), New BrowsableAttribute(item.Visible), New ReadOnlyAttribute(item.IsReadOnly), New PasswordPropertyTextAttribute(item.IsPassword)})
            m_item = item
        End Sub

        Public Overrides ReadOnly Property ComponentType() As Type
            Get
                Return GetType(CustomPropertyView)
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType() As Type
            Get
                Return If(m_item.Value Is Nothing, GetType(String), m_item.Value.GetType())
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                Return m_item.IsReadOnly
            End Get
        End Property

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return m_item.Value
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            m_item.Value = value
            OnValueChanged(component, EventArgs.Empty)
        End Sub

        Public Overrides Function GetEditor(ByVal editorBaseType As Type) As Object
            If editorBaseType Is GetType(UITypeEditor) Then
                If m_item.CustomEditor IsNot Nothing Then Return m_item.CustomEditor
                If m_item.UseFolderBrowser Then Return New FolderNameEditor
                If m_item.UseFileNameBrowser Then Return New FileNameEditor
            End If
            Return MyBase.GetEditor(editorBaseType)
        End Function

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class
End Class

''' <summary>
''' The custom properties that a PropertyGridEx shows.
''' </summary>
Public Class CustomPropertyCollection
    Inherits System.Collections.ObjectModel.Collection(Of CustomProperty)

    Public Overloads Sub Add(ByVal name As String, ByVal value As Object, ByVal [readOnly] As Boolean, ByVal category As String, ByVal description As String, ByVal visible As Boolean)
        Add(New CustomProperty With {.Name = name, .Value = value, .IsReadOnly = [readOnly], .Category = category, .Description = description, .Visible = visible})
    End Sub
End Class

''' <summary>
''' One property of a PropertyGridEx; IsPassword masks it, and CustomEditor, UseFolderBrowser or
''' UseFileNameBrowser choose how it is edited.
''' </summary>
Public Class CustomProperty
    Public Property Name As String
    Public Property Value As Object
    Public Property IsReadOnly As Boolean
    Public Property Category As String
    Public Property Description As String
    Public Property Visible As Boolean = True
    Public Property IsPassword As Boolean
    Public Property CustomEditor As UITypeEditor
    Public Property UseFolderBrowser As Boolean
    Public Property UseFileNameBrowser As Boolean
End Class
