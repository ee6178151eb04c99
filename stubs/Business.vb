' Stand-in for the small types around the application framework's business object: written from
' this program's callers only.
Imports System.ComponentModel

Namespace MicroFour.StrataFrame.Security

    Public Class PermissionInfo
    End Class

End Namespace

Namespace MicroFour.StrataFrame.Business

    Public Enum BusinessEditingState
        Idle
        Adding
        Editing
    End Enum

    Public Class RequiredFieldsCollection
        Inherits List(Of String)
    End Class

    Public Interface IBusinessParentRelationship
    End Interface

    <AttributeUsage(AttributeTargets.Property)> _
    Public Class BusinessFieldDisplayInEditor
        Inherits Attribute
    End Class

    Public Class BusinessLayerFieldEnumDictionary
        Inherits Dictionary(Of String, [Enum])
        Public Sub New(ByVal Capacity As Integer)
            MyBase.New(Capacity)
        End Sub
    End Class

    Public Class PropertyDescriptorDictionary
        Inherits Dictionary(Of String, PropertyDescriptor)
        Public Sub New(ByVal Capacity As Integer)
            MyBase.New(Capacity)
        End Sub
    End Class

    ''' <summary>Describes one field property of a business object.</summary>
    Public MustInherit Class FieldPropertyDescriptor
        Inherits PropertyDescriptor

        Protected Sub New(ByVal Name As String)
            MyBase.New(Name, Nothing)
        End Sub

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class

    Public Class FieldPropertyAccessingEventArgs
        Inherits EventArgs
        Public Sub New(ByVal Field As [Enum], ByVal Value As Object)
            Me.Field = Field
            ValueToReturn = Value
        End Sub
        Public ReadOnly Property Field As [Enum]
        Public Property ValueToReturn As Object
    End Class

    Public Class FieldPropertyChangingEventArgs
        Inherits EventArgs
        Public Sub New(ByVal Field As [Enum], ByVal Value As Object)
            Me.Field = Field
            FieldValue = Value
        End Sub
        Public ReadOnly Property Field As [Enum]
        Public Property FieldValue As Object
    End Class

    Public Class CheckFieldSecurityEventArgsBase
        Inherits EventArgs
    End Class

    Public Class CheckFieldSecurityEventArgs(Of T)
        Inherits CheckFieldSecurityEventArgsBase
        ''' <summary>
        ''' All four arguments are ignored and nothing is kept, unlike StrataFrame's args, which let
        ''' a security handler see the field and permission being checked.
        ''' </summary>
        Public Sub New(ByVal Field As [Enum], ByVal CustomField As String, ByVal PermissionKey As String, _
                ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo)
        End Sub
    End Class

    Public Class CheckRulesEventArgs
        Inherits EventArgs
    End Class

End Namespace
