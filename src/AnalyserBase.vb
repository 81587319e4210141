' Turns reflected methods into one-line signature text. AnalyserBase declares the single rendering
' call. SimpleAnalyser writes CLR attribute names, and VisualBasicAnalyser writes VB keywords and
' As clauses. OldAnalyser formats a Type's properties itself and hands each method to a
' VisualBasicAnalyser. It appends the results to its two public lists, which nothing clears, so
' repeated runs accumulate entries.
Imports System.Reflection

Public Class OldAnalyser
    Public Properties As New List(Of String)
    Public strMethods As New List(Of String)

#Region " Private Method "
    ''' <summary>
    ''' Client must hold a System.Type; any other object makes the CType cast throw before either
    ''' list changes.
    ''' </summary>
    Private Overloads Sub Analyse(ByVal Client As Object)

        Dim m As AnalyserBase
        m = New VisualBasicAnalyser

        Dim BF As BindingFlags

        Dim strText As String
        Dim temp As Type = CType(Client, Type)

        For Each info As PropertyInfo In temp.GetProperties
            ' For example, PublicProperty of TestClass becomes "PublicProperty (0)  AS String",
            ' where the middle number counts index parameters.
            strText = info.Name & " (" & info.GetIndexParameters.Length & ") "
            strText = strText & " AS " & info.PropertyType.Name
            Properties.Add(strText)
        Next

        ' The flags are distinct bits, so adding them gives the same value as Or-ing them;
        ' together they select instance and static methods at every access level.
        BF = BindingFlags.Instance
        BF += BindingFlags.NonPublic
        BF += BindingFlags.Public
        BF += BindingFlags.Static

        ' Without DeclaredOnly, inherited methods come back too, and accessor methods such as
        ' get_PublicProperty appear among the ordinary methods.
        For Each method As MethodInfo In temp.GetMethods(BF)

            strText = m.AnalyseMethod(method)
            strMethods.Add(strText)

        Next
    End Sub

#End Region
End Class

Public MustInherit Class AnalyserBase
    Public MustOverride Function AnalyseMethod(ByVal Info As MethodInfo) As String
End Class

Public Class SimpleAnalyser
    Inherits AnalyserBase

    Public Overrides Function AnalyseMethod(ByVal Info As System.Reflection.MethodInfo) As String
        Dim strText As String
        Dim strParam As String

        strText = ""

        ' At most one access check holds for a method, so assigning rather than appending is
        ' enough; the later checks append modifier words after that label.
        If Info.IsPrivate Then strText = "Private "
        If Info.IsPublic Then strText = "Public"
        If Info.IsFamily Then strText = "Family"
        If Info.IsFamilyAndAssembly Then strText = "FamilyAndAssembly"
        If Info.IsFamilyOrAssembly Then strText = "FamilyOrAssembly"
        If Info.IsStatic Then strText = strText & " Static"
        If Info.IsFinal Then strText = strText & " Final"
        If Info.IsHideBySig Then strText = strText & " HideBySig"
        If Info.IsSpecialName Then strText = strText & " SpecialName"
        If Info.IsVirtual Then strText = strText & " Virtual"
        If Info.IsAbstract Then strText = strText & " Abstruct"
        If Info.IsGenericMethod Then strText = strText & " GenericMethod "
        If Info.IsAssembly Then strText = strText & " Assembly"
        If Info.IsConstructor Then strText = strText & " Constructor"

        strText = strText & " " & Info.ReturnType.Name
        strText = strText & " " & Info.Name

        strParam = ""

        strText = strText & "("

        For Each param As System.Reflection.ParameterInfo In Info.GetParameters

            If Len(strParam) > 0 Then
                strParam = strParam & ", "
            End If

            ' Each parameter starts with a space, so a public Foo returning String with x As
            ' Integer and y As String, ignoring other flags, renders as "Public String Foo( Int32
            ' x,  String y)".
            strParam = strParam & " " & param.ParameterType.Name
            strParam = strParam & " " & param.Name
        Next

        strText = strText & strParam & ")"

        Return strText
    End Function

End Class

Public Class VisualBasicAnalyser
    Inherits AnalyserBase

    Public Overrides Function AnalyseMethod(ByVal Info As System.Reflection.MethodInfo) As String

        Dim strParam As String
        Dim strText As String

        strText = ""

        If Info.IsPrivate Then
            strText = "Private "
        End If

        If Info.IsPublic Then
            strText = "Public"
        End If

        If Info.IsFamily Then
            strText = "Protected"
        End If

        If Info.IsFamilyAndAssembly Then
            strText = "Strict Friend"
        End If

        If Info.IsFamilyOrAssembly Then
            strText = "Protected Friend"
        End If

        If Info.IsAssembly Then
            strText = "Friend"
        End If

        If Info.IsStatic Then
            strText = strText & " Static"
        End If

        If Info.IsFinal Then
            strText = strText & " Final"
        End If

        If Info.IsHideBySig Then
            strText = strText & " Overloads"
        End If

        If Info.IsSpecialName Then
            strText = strText & " SpecialName"
        End If

        ' Abstract methods are also virtual in the CLR, so testing IsAbstract inside IsVirtual
        ' still catches MustOverride members, while plain virtual ones become Overridable.
        If Info.IsVirtual Then
            If Info.IsAbstract Then
                strText = strText & " MustOverride"
            Else
                strText = strText & " Overridable"
            End If
        End If

        ' System.Void reports the name "Void", which chooses between Sub and Function here and
        ' decides below whether an As clause follows the parameters.
        If Info.ReturnType.Name = "Void" Then
            strText = strText & " Sub"
        Else
            strText = strText & " Function"
        End If

        strText = strText & " " & Info.Name

        strParam = ""

        strText = strText & "("

        For Each param As System.Reflection.ParameterInfo In Info.GetParameters

            If Len(strParam) > 0 Then
                strParam = strParam & ", "
            End If

            ' Example: a public Foo(x As Integer, y As String) As String, ignoring other flags,
            ' renders as "Public Function Foo(x AS Int32, y AS String) AS String".
            strParam = strParam & param.Name
            strParam = strParam & " AS " & param.ParameterType.Name
        Next

        strText = strText & strParam & ")"

        If Info.ReturnType.Name <> "Void" Then
            strText = strText & " AS " & Info.ReturnType.Name
        End If

        Return strText
    End Function

End Class
