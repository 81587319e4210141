' Builds a flattened description of one reflected member. The constructor copies the name and
' member kind, derives a type name and an access label, and then fills the attribute and parameter
' lists, each through a Select on the reflection MemberType. Properties take their access from the
' getter and their parameters from the setter; events take parameters from their delegate's Invoke
' method. The local MemberTypes, MemberInfo and ParameterInfo reuse reflection names, which is why
' the reflection types are written fully qualified throughout.
Imports System.Reflection

Public Enum MemberTypes
    [Class]
    Method
    [Property]
    Field
    [Event]
    Constructor
    Unknown
End Enum

Public Structure FilterSettings
    Dim ShowAccessor As Boolean
End Structure

Public Class MemberInfo
    Public Member As System.Reflection.MemberInfo

    Public Id As Integer
    Public Name As String
    Public Category As String
    Public Scope As String
    Public Type As String

    Public Parameters As List(Of ParameterInfo)

    Public Attributes As List(Of Object)

    ''' <summary>
    ''' Kinds outside each Select leave gaps: nested types get no Attributes list, and fields and
    ''' nested types keep Parameters as Nothing, so consumers must check for Nothing. Category holds
    ''' the reflection kind name, e.g. "Method" or "Property".
    ''' </summary>
    Public Sub New(ByVal Id As Integer, ByVal Info As System.Reflection.MemberInfo)
        Me.Id = Id
        Member = Info
        Name = Info.Name
        Category = System.Enum.GetName(GetType(System.Reflection.MemberTypes), Info.MemberType)
        Type = Me.GetReturnType()
        Scope = Me.GetScope()

        Me.GetAttributes()
        Me.GetParameters()
    End Sub

    Public Sub GetAttributes()
        Select Case Member.MemberType
            Case System.Reflection.MemberTypes.Method
                Attributes = GetAnyAttributes(Member)
            Case System.Reflection.MemberTypes.Property
                Attributes = GetAnyAttributes(Member)
            Case System.Reflection.MemberTypes.Field
                Attributes = GetAnyAttributes(Member)
            Case System.Reflection.MemberTypes.Constructor
                Attributes = GetAnyAttributes(Member)
            Case System.Reflection.MemberTypes.Event
                Attributes = GetAnyAttributes(Member)
        End Select
    End Sub

    Private Function GetAnyAttributes(ByVal Member As System.Reflection.MemberInfo) As List(Of Object)
        Dim L As New List(Of Object)
        ' False skips inherited attributes, so TestClass.PublicSub yields its MyAttribute instance
        ' and PrivateSub its DescriptionAttribute.
        For Each Item As Object In Member.GetCustomAttributes(False)
            L.Add(Item)
        Next
        Return L
    End Function


    ''' <summary>
    ''' Gives only the short type name, e.g. "Void" for a Sub and "String" for PublicProperty;
    ''' constructors, events and other kinds give an empty string.
    ''' </summary>
    Private Function GetReturnType() As String
        Select Case Member.MemberType
            Case System.Reflection.MemberTypes.Method
                Dim Info As MethodInfo
                Info = CType(Member, MethodInfo)
                Return Info.ReturnType.Name
            Case System.Reflection.MemberTypes.Property
                Dim Info As PropertyInfo
                Info = CType(Member, PropertyInfo)
                Return Info.PropertyType.Name
            Case System.Reflection.MemberTypes.Field
                Dim Info As FieldInfo
                Info = CType(Member, FieldInfo)
                Return Info.FieldType.Name
            Case Else
                Return ""
        End Select
    End Function

    Private Function GetScope() As String
        Select Case Member.MemberType
            ' Constructors are MethodBase too, so they share the method access mapping; events
            ' fall through to the empty string.
            Case System.Reflection.MemberTypes.Method, System.Reflection.MemberTypes.Constructor
                Dim Method As MethodBase
                Method = CType(Member, MethodBase)
                Return GetMethodScope(Method)
            Case System.Reflection.MemberTypes.Property
                Dim Info As PropertyInfo
                Info = CType(Member, PropertyInfo)
                Return GetPropertyScope(Info)
            Case System.Reflection.MemberTypes.Field
                Dim Info As FieldInfo
                Info = CType(Member, FieldInfo)
                Return GetFieldScope(Info)
        End Select

        Return ""
    End Function

    Private Function GetMethodScope(ByVal Method As MethodBase) As String
        Dim Part As String = ""

        ' Only one access level can hold, so the last matching assignment is the single label; a
        ' method with none of these levels returns "".
        If Method.IsPrivate Then Part = "Private "
        If Method.IsPublic Then Part = "Public"
        If Method.IsFamily Then Part = "Protected"
        ' FamilyAndAssembly is labelled "Strict Friend" here, as VisualBasicAnalyser labels it.
        If Method.IsFamilyAndAssembly Then Part = "Strict Friend"
        If Method.IsFamilyOrAssembly Then Part = "Protected Friend"
        If Method.IsAssembly Then Part = "Friend"

        Return Part
    End Function

    Private Function GetPropertyScope(ByVal [Property] As PropertyInfo) As String
        ' GetAccessors(True) includes non-public accessors. The label comes from the get_ accessor
        ' only, so PublicProperty gives "Public", while a write-only property falls through the
        ' loop and returns Nothing rather than "".
        Dim Methods As MethodInfo() = [Property].GetAccessors(True)
        For Each Item As MethodInfo In Methods
            Select Case Left(Item.Name, 4)
                Case "get_"
                    Return GetMethodScope(Item)
                Case "set_"
            End Select
        Next
        Return Nothing
    End Function

    Private Function GetFieldScope(ByVal Field As FieldInfo) As String
        Dim Part As String = ""

        ' Fields use the same access mapping as methods, read from the field's own access flags.
        If Field.IsPrivate Then Part = "Private "
        If Field.IsPublic Then Part = "Public"
        If Field.IsFamily Then Part = "Protected"
        If Field.IsFamilyAndAssembly Then Part = "Strict Friend"
        If Field.IsFamilyOrAssembly Then Part = "Protected Friend"
        If Field.IsAssembly Then Part = "Friend"

        Return Part
    End Function

    Public Sub GetParameters()
        Select Case Member.MemberType
            Case System.Reflection.MemberTypes.Method, System.Reflection.MemberTypes.Constructor
                Parameters = GetMethodParameter(CType(Member, MethodBase))
            Case System.Reflection.MemberTypes.Property
                Parameters = GetPropertyParameter(CType(Member, PropertyInfo))
            Case System.Reflection.MemberTypes.Event
                Parameters = GetEventParameter(CType(Member, EventInfo))
        End Select
    End Sub
    Private Function GetMethodParameter(ByVal Method As MethodBase) As List(Of ParameterInfo)
        Dim L As New List(Of ParameterInfo)
        For Each Item As System.Reflection.ParameterInfo In Method.GetParameters
            Dim Temp As New ParameterInfo
            Temp.ParameterName = Item.Name
            ' Only the short type name is kept, so an Integer parameter is stored as "Int32" with
            ' no namespace.
            Temp.Type = Item.ParameterType.Name
            L.Add(Temp)
        Next
        Return L
    End Function
    Private Function GetPropertyParameter(ByVal [Property] As PropertyInfo) As List(Of ParameterInfo)
        ' Parameters come from the setter, so PublicProperty lists its Value parameter as String,
        ' with any index parameters ahead of it; a read-only property has no set_ accessor and
        ' yields Nothing.
        Dim Methods As MethodInfo() = [Property].GetAccessors(True)
        For Each Item As MethodInfo In Methods
            Select Case Left(Item.Name, 4)
                Case "set_"
                    Return GetMethodParameter(Item)
                Case "get_"
            End Select
        Next
        Return Nothing
    End Function

    Private Function GetEventParameter(ByVal [Event] As EventInfo) As List(Of ParameterInfo)
        ' Every delegate type has an Invoke method that matches its signature, so PublicValidEvent
        ' lists sender As Object and e As EventArgs.
        Dim T As Type = [Event].EventHandlerType
        Dim M As MethodInfo = T.GetMethod("Invoke")
        Return GetMethodParameter(M)
    End Function
End Class

Public Class ParameterInfo
    Public ParameterName As String
    Public Type As String
End Class
