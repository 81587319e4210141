' Sample type for the reflection code. Its members cover a custom and a Description attribute,
' public and private access, overloads, overridable and MustOverride subs, generic methods, a
' property and two events. MyAttribute is a bare attribute allowed on any target.
Imports System.ComponentModel

Public MustInherit Class TestClass
    <MyAttribute()> Public Sub PublicSub()
    End Sub

    <Description("Hello!")> Private Sub PrivateSub()
    End Sub

    Public Sub PublicOverloadSub(ByVal StringParam As String)
    End Sub

    Public Sub PublicOverloadSub(ByVal IntegerParam As Integer)
    End Sub

    Public Overridable Sub OverridableOverloadsSub(ByVal StringParam As String)
        MsgBox("ASDF")
    End Sub

    Public Overridable Sub OverridableOverloadsSub(ByVal IntegerParam As Integer)
    End Sub

    Public Overridable Sub OverridableSub()
    End Sub

    Public MustOverride Sub MustOverrideSub()

    Public Sub GenericSub(Of T)()
    End Sub

    Public Function GenericFunction(Of T)() As T
    End Function

    Public Property PublicProperty() As String
        Get
            Return ""
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    ''' <summary>
    ''' Its handler takes three Integer parameters instead of sender and e; GetEventParameter lists
    ''' them as X, Y and Z.
    ''' </summary>
    <Description("引数が３つあるという良くないイベント")> Public Event PublicInvalidEvent(ByVal X As Integer, ByVal Y As Integer, ByVal Z As Integer)

    Public Event PublicValidEvent(ByVal sender As Object, ByVal e As EventArgs)

End Class

<AttributeUsage(AttributeTargets.All)> Public Class MyAttribute : Inherits Attribute
End Class
