' Collects a display summary of one Type: its short name, a category word from the type's kind, a
' scope word from its visibility, and the custom attributes declared directly on it. The
' constructor fills every part in one pass through the three helper functions.
Imports System

Public Class ClassInfo
    Public Member As System.Reflection.MemberInfo
    Public Name As String
    Public Category As String
    Public Scope As String
    Public Attributes As List(Of Object)
    Public Sub New(ByVal Id As Integer, ByVal TargetType As Type)
        With TargetType
            Name = .Name
            Category = GetCategory(TargetType)
            Scope = GetScope(TargetType)
            Attributes = GetAttributes(TargetType)
        End With
    End Sub

    ''' <summary>
    ''' The checks run in order, so any reference type, delegates included, returns "Class" first.
    ''' Structures are value types that are not enums. Anything matching none of the checks returns
    ''' an empty string.
    ''' </summary>
    Private Function GetCategory(ByVal TargetType As Type) As String
        With TargetType
            If .IsClass Then 
                Return "Class"
            ElseIf .IsValueType AndAlso Not .IsEnum Then 
                Return "Structure"
            ElseIf .IsEnum Then 
                Return "Enum"
            ElseIf .IsInterface Then 
                Return "Interface"
            Else
                Return ""
            End If
        End With
        
    End Function

    Private Function GetScope(ByVal TargetType As Type) As String
        Dim ret As String = ""
        With TargetType
            ' IsPublic is tested last, so it wins. A nested type is neither IsNotPublic nor
            ' IsPublic, so it gets an empty string.
            If .IsNotPublic Then ret = "Private? "
            If .IsPublic Then ret = "Public"
        End With
        Return ret
    End Function

    Private Function GetAttributes(ByVal TargetType As Type) As List(Of Object)
        Dim ret As New List(Of Object)
        ' Passing False leaves out attributes inherited from base types.
        For Each obj In TargetType.GetCustomAttributes(False)
            ret.Add(obj)
        Next
        Return ret
    End Function
End Class
