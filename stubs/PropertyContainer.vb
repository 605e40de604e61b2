' Stand-in for the PropertyContainer property bag: property specs shown and edited in a PropertyGrid through a custom type descriptor.
Namespace PropertyContainer

    Public Class PropertySpec
        Public Property Name As String
        Public Property Type As Type
        Public Property Category As String
        Public Property Description As String
        Public Property DefaultValue As Object
        Public Property Tag As Object

        Sub New(name As String, type As Type, category As String, description As String, defaultValue As Object)
            Me.Name = name
            Me.Type = type
            Me.Category = category
            Me.Description = description
            Me.DefaultValue = defaultValue
        End Sub
    End Class

    Public Class PropertySpecEventArgs
        Inherits EventArgs
        Public ReadOnly [Property] As PropertySpec
        Public ReadOnly Value As Object

        Sub New([property] As PropertySpec, value As Object)
            Me.Property = [property]
            Me.Value = value
        End Sub

        Public ReadOnly Property Tag As Object
            Get
                Return [Property].Tag
            End Get
        End Property
    End Class

    ' One grid row per spec; a value not yet stored is the spec's DefaultValue.
    Public Class PropertyTable
        Inherits ComponentModel.CustomTypeDescriptor
        Private ReadOnly _values As New Dictionary(Of String, Object)
        Public ReadOnly Property Properties As New List(Of PropertySpec)
        Public Event SetValue(sender As Object, e As PropertySpecEventArgs)

        Default Public Property Item(name As String) As Object
            Get
                Dim v As Object = Nothing
                If _values.TryGetValue(name, v) Then Return v
                Return Properties.Find(Function(s) s.Name = name)?.DefaultValue
            End Get
            Set(value As Object)
                _values(name) = value
            End Set
        End Property

        Private Sub Store(s As PropertySpec, value As Object)
            Me(s.Name) = value
            RaiseEvent SetValue(Me, New PropertySpecEventArgs(s, value))
        End Sub

        Public Overrides Function GetProperties() As ComponentModel.PropertyDescriptorCollection
            Return GetProperties(Nothing)
        End Function

        Public Overrides Function GetProperties(attributes As Attribute()) As ComponentModel.PropertyDescriptorCollection
            Return New ComponentModel.PropertyDescriptorCollection(Properties.ConvertAll(Of ComponentModel.PropertyDescriptor)(Function(s) New Row(Me, s)).ToArray())
        End Function

        Public Overrides Function GetPropertyOwner(pd As ComponentModel.PropertyDescriptor) As Object
            Return Me
        End Function

        Private Class Row
            Inherits ComponentModel.PropertyDescriptor
            Private ReadOnly _t As PropertyTable, _s As PropertySpec

            Sub New(t As PropertyTable, s As PropertySpec)
                MyBase.New(s.Name, New Attribute() {New ComponentModel.CategoryAttribute(s.Category), New ComponentModel.DescriptionAttribute(s.Description)})
                _t = t
                _s = s
            End Sub

            Public Overrides ReadOnly Property ComponentType As Type
                Get
                    Return GetType(PropertyTable)
                End Get
            End Property

            Public Overrides ReadOnly Property IsReadOnly As Boolean
                Get
                    Return False
                End Get
            End Property

            Public Overrides ReadOnly Property PropertyType As Type
                Get
                    Return _s.Type
                End Get
            End Property

            ''' <summary>
            ''' In this stub, a row can never be reset, and ResetValue below does nothing. The
            ''' property bag's own descriptor allows a reset when the spec has a DefaultValue that
            ''' differs from the current value, and a reset stores that default.
            ''' </summary>
            Public Overrides Function CanResetValue(c As Object) As Boolean
                Return False
            End Function

            Public Overrides Sub ResetValue(c As Object)
            End Sub

            ''' <summary>
            ''' This stub always returns False here, so the PropertyGrid never shows a value in
            ''' bold. The property bag's descriptor returns True whenever the value differs from the
            ''' spec's DefaultValue.
            ''' </summary>
            Public Overrides Function ShouldSerializeValue(c As Object) As Boolean
                Return False
            End Function

            Public Overrides Function GetValue(c As Object) As Object
                Return _t(_s.Name)
            End Function

            Public Overrides Sub SetValue(c As Object, value As Object)
                _t.Store(_s, value)
            End Sub
        End Class
    End Class

End Namespace
