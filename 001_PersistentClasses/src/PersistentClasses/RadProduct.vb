' Defines a persistent product record for Telerik OpenAccess, exposing its identity, name,
' description and related Users list through properties mapped to private fields.
Imports System
Imports Telerik.OpenAccess
Imports System.Collections.Generic

Namespace PersistentClasses

''' <summary>
''' The _radProductId field is the object's identity, so RadProductId tells stored products apart.
''' </summary>
<Persistent(IdentityField:="_radProductId")> _
Public Class RadProduct
    Private _radProductId As Integer
    Private _description As String
    Private _name As String
    ''' <summary>
    ''' Starts as an empty list, not Nothing; callers change its contents through the read-only
    ''' Users property.
    ''' </summary>
    Private _users As IList(Of Users) = New List(Of Users)

    <FieldAlias("_radProductId")> _
    Public Property [RadProductId]() As Integer
        Get
            Return Me._radProductId
        End Get
        Set(ByVal value As Integer)
            Me._radProductId = value
        End Set
    End Property

    <FieldAlias("_description")> _
    Public Property [Description]() As String
        Get
            Return Me._description
        End Get
        Set(ByVal value As String)
            Me._description = value
        End Set
    End Property

    <FieldAlias("_name")> _
    Public Property [Name]() As String
        Get
            Return Me._name
        End Get
        Set(ByVal value As String)
            Me._name = value
        End Set
    End Property

    <FieldAlias("_users")> _
    Public ReadOnly Property [Users]() As IList(Of Users)
        Get
            Return Me._users
        End Get
    End Property

End Class

End Namespace
