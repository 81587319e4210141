Imports System.Drawing
Imports System.Reflection

Public Class ClassTests
    ''' <summary>
    ''' Both visibilities and both instance and static lookups are combined, so GetMethod and
    ''' GetField can reach non-public members such as PrivateMethod or FriendField, which the
    ''' default public-only lookup would not return.
    ''' </summary>
    Private Const AllMembers As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    ''' <summary>
    ''' Joins each row's cells with one space, so a two-column parameter row reads "IntegerParam
    ''' Integer" and a one-column attribute row is just the attribute name.
    ''' </summary>
    Private Shared Function Rows(ByVal Table As DataTable) As String()
        Return Table.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray
    End Function

    ''' <summary>
    ''' Returns column names in table order, so a test can check that a refused id still yields a
    ''' table with the expected schema.
    ''' </summary>
    Private Shared Function Columns(ByVal Table As DataTable) As String()
        Return Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray
    End Function

    ''' <summary>
    ''' First throws when nothing matches. FirstParameterType tells overloads apart by the framework
    ''' name of the first parameter, such as "Int32" and not "Integer". When it is given, every
    ''' member of that name checked before the match must have at least one parameter, because
    ''' Parameters(0) is read.
    ''' </summary>
    Private Shared Function IdOf(ByVal c As ClientClass, ByVal Name As String, Optional ByVal FirstParameterType As String = Nothing) As Integer
        Return c.Members.First(Function(m) m.Name = Name AndAlso (FirstParameterType Is Nothing OrElse m.Parameters(0).Type = FirstParameterType)).Id
    End Function

    ''' <summary>
    ''' Passing parameter types finds only the public overload with exactly those types; passing no
    ''' types finds the parameterless one.
    ''' </summary>
    Private Shared Function Method(ByVal Name As String, ParamArray Types As Type()) As MethodInfo
        Return GetType(TestClass).GetMethod(Name, Types)
    End Function

    <Fact>
    Public Sub AnalysersRenderOneMethodAsOneLine()
        Dim Info = Method("PublicOverloadSub", GetType(Integer))
        ' One Integer overload, worded two ways: the VB analyser gives Sub, "name AS type" and the
        ' framework name Int32, while SimpleAnalyser gives Void and puts the type first, with a
        ' leading space inside the parentheses.
        Assert.Equal("Public Sub PublicOverloadSub(IntegerParam AS Int32)", New VisualBasicAnalyser().AnalyseMethod(Info))
        Assert.Equal("Public Void PublicOverloadSub( Int32 IntegerParam)", New SimpleAnalyser().AnalyseMethod(Info))
    End Sub

    <Fact>
    Public Sub AnalysersWordTheMethodKinds()
        Dim VB As New VisualBasicAnalyser
        Dim Simple As New SimpleAnalyser
        Dim ToText = GetType(Object).GetMethod("ToString")
        ' The two-Object signature selects the Shared overload of Equals, which the VB analyser
        ' words as Static Overloads.
        Dim Equal = GetType(Object).GetMethod("Equals", {GetType(Object), GetType(Object)})
        Assert.Equal("Public Overloads Overridable Function ToString() AS String", VB.AnalyseMethod(ToText))
        Assert.Equal("Public MustOverride Sub MustOverrideSub()", VB.AnalyseMethod(Method("MustOverrideSub")))
        Assert.Equal("Public Overridable Sub OverridableSub()", VB.AnalyseMethod(Method("OverridableSub")))
        Assert.Equal("Public Function GenericFunction() AS T", VB.AnalyseMethod(Method("GenericFunction")))
        Assert.Equal("Public Static Overloads Function Equals(objA AS Object, objB AS Object) AS Boolean", VB.AnalyseMethod(Equal))
        ' SimpleAnalyser prints metadata flags such as HideBySig and Virtual where the VB analyser
        ' prints keywords.
        Assert.Equal("Public HideBySig Virtual String ToString()", Simple.AnalyseMethod(ToText))
        Assert.Equal("Public Virtual Abstruct Void MustOverrideSub()", Simple.AnalyseMethod(Method("MustOverrideSub")))
        ' The strings are compared exactly, so the doubled space after GenericMethod is part of
        ' the expected text.
        Assert.Equal("Public GenericMethod  T GenericFunction()", Simple.AnalyseMethod(Method("GenericFunction")))
        Assert.Equal("Public Static HideBySig Boolean Equals( Object objA,  Object objB)", Simple.AnalyseMethod(Equal))
        ' Friend and Private Protected members are non-public, so they need AllMembers. Private
        ' Protected is labelled "Strict Friend", the same label MemberInfo gives
        ' FamilyAndAssembly.
        Assert.Equal("Friend Sub FriendMethod()", VB.AnalyseMethod(GetType(ScopeSample).GetMethod("FriendMethod", AllMembers)))
        Assert.Equal("Strict Friend Sub PrivateProtectedMethod()", VB.AnalyseMethod(GetType(ScopeSample).GetMethod("PrivateProtectedMethod", AllMembers)))
    End Sub

    <Fact>
    Public Sub ClassAttributeTableListsTheTypesOwnAttributes()
        ' Only attributes declared on Form1 itself are expected, which gives a single row.
        Assert.Equal({"DesignerGeneratedAttribute"}, Rows(New ClientClass(GetType(Form1)).GetClassAttributeTable))
    End Sub

    <Fact>
    Public Sub MemberTableSkipsInnerDotNamesAndHidesOnlyGetAndSetWithoutShowAccessor()
        Dim List As New ClientClass(GetType(List(Of Integer)))
        ' This guard proves List(Of Integer) has members whose name holds a dot after the first
        ' character, so the skip below is really exercised.
        Assert.Contains(List.Members, Function(m) m.Name.IndexOf("."c) > 0)
        ' A new FilterSettings leaves ShowAccessor False.
        Dim Names = List.GetMemberTable(New FilterSettings).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).ToArray
        Assert.DoesNotContain(Names, Function(n) n.Contains("."))
        ' A constructor is named ".ctor", with its dot at index 0, so the IndexOf > 0 check keeps
        ' it; the table lists it under this label instead.
        Assert.Contains("(コンストラクタ)", Names)

        Dim c As New ClientClass(GetType(TestClass))
        Dim Hidden = c.GetMemberTable(New FilterSettings).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).ToArray
        Assert.DoesNotContain("get_PublicProperty", Hidden)
        Assert.DoesNotContain("set_PublicProperty", Hidden)
        ' Only get_ and set_ names are hidden; add_ and remove_ event accessors stay listed even
        ' without ShowAccessor.
        Assert.Contains("add_PublicValidEvent", Hidden)
        Assert.Contains("remove_PublicValidEvent", Hidden)
        Dim Shown = c.GetMemberTable(New FilterSettings With {.ShowAccessor = True}).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).ToArray
        Assert.Contains("get_PublicProperty", Shown)
        Assert.Contains("set_PublicProperty", Shown)
    End Sub

    <Fact>
    Public Sub MemberTableMapsReturnTypesAndTakesIconsFromTheHandler()
        Dim c As New ClientClass(GetType(TestClass))
        Dim Table = c.GetMemberTable(New FilterSettings)
        ' Takes the first row whose Name matches the filter expression; indexing (0) throws if no
        ' row matches.
        Dim ReturnType = Function(Name As String) Table.Select("Name = '" & Name & "'")(0)("ReturnType")
        ' MemberInfo holds framework names, but the table maps them: Int32 becomes Integer, and a
        ' Sub's Void becomes "".
        Assert.Equal("Integer", ReturnType("GetHashCode"))
        Assert.Equal("", ReturnType("PublicSub"))
        Assert.Equal("Type", ReturnType("GetType"))
        ' With no RequestIconImage handler attached, every row's Image stays DBNull.
        Assert.All(Table.Rows.Cast(Of DataRow), Sub(r) Assert.True(r.IsNull("Image")))

        Dim Asked As New List(Of MemberTypes)
        ' Records each request and supplies a bitmap only when asked for the local
        ' MemberTypes.Class.
        AddHandler c.RequestIconImage, Sub(sender, e)
                                           Asked.Add(e.MemberType)
                                           If e.MemberType = MemberTypes.Class Then e.Image = New Bitmap(1, 1)
                                       End Sub
        Table = c.GetMemberTable(New FilterSettings)
        ' One icon request is expected per row.
        Assert.Equal(Table.Rows.Count, Asked.Count)
        ' Only NestedType rows get an image, so nested types must be the rows that ask with
        ' MemberTypes.Class.
        Assert.All(Table.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(r("Category") = "NestedType", Not r.IsNull("Image")))
        Assert.Contains(MemberTypes.Class, Asked)
    End Sub

    <Fact>
    Public Sub ParameterAndAttributeTablesFollowTheMemberKindAndRefuseABadId()
        Dim c As New ClientClass(GetType(TestClass))
        ' "Int32" picks the Integer overload, and the table shows that type as Integer.
        Assert.Equal({"IntegerParam Integer"}, Rows(c.GetParameterTable(IdOf(c, "PublicOverloadSub", "Int32"))))
        ' Property parameters come from the setter, so PublicProperty gives only its Value
        ' parameter.
        Assert.Equal({"Value String"}, Rows(c.GetParameterTable(IdOf(c, "PublicProperty"))))
        ' Event parameters come from the delegate's Invoke, here X, Y and Z.
        Assert.Equal({"X Integer", "Y Integer", "Z Integer"}, Rows(c.GetParameterTable(IdOf(c, "PublicInvalidEvent"))))
        ' -1 and Members.Count lie one step outside each end of the member list. Both are expected
        ' to give an empty table that keeps its columns.
        For Each Bad In {-1, c.Members.Count}
            Assert.Empty(c.GetParameterTable(Bad).Rows)
            Assert.Equal({"Name", "Type"}, Columns(c.GetParameterTable(Bad)))
            Assert.Empty(c.GetAttributeTable(Bad).Rows)
            Assert.Equal({"Name"}, Columns(c.GetAttributeTable(Bad)))
        Next
        ' GetCustomAttributes(False) leaves out inherited attributes, so each member shows only
        ' what it declares, and OverridableSub shows nothing.
        Assert.Equal({"MyAttribute"}, Rows(c.GetAttributeTable(IdOf(c, "PublicSub"))))
        Assert.Equal({"DescriptionAttribute"}, Rows(c.GetAttributeTable(IdOf(c, "PrivateSub"))))
        Assert.Empty(c.GetAttributeTable(IdOf(c, "OverridableSub")).Rows)
    End Sub

    <Fact>
    Public Sub MemberInfoTakesScopeCategoryAndType()
        Dim t = GetType(ScopeSample)
        ' "Private " keeps the trailing space that the scope functions produce. Replace removes
        ' spaces to build member names, for example "Protected Friend" becomes "ProtectedFriend"
        ' and then "ProtectedFriendMethod".
        For Each Level In {"Private ", "Public", "Protected", "Friend", "Protected Friend"}
            Dim Name = Level.Replace(" ", "")
            Assert.Equal(Level, New MemberInfo(0, t.GetMethod(Name & "Method", AllMembers)).Scope)
            Assert.Equal(Level, New MemberInfo(0, t.GetField(Name & "Field", AllMembers)).Scope)
        Next
        Dim Getter As New MemberInfo(0, t.GetProperty("FriendGetter"))
        ' The property is Public but its getter is Friend. Scope comes only from the getter, so it
        ' reads "Friend", and Type keeps the framework name Int32.
        Assert.Equal(Tuple.Create("Friend", "Property", "Int32"), Tuple.Create(Getter.Scope, Getter.Category, Getter.Type))
        Dim Field As New MemberInfo(0, t.GetField("PublicField"))
        Assert.Equal(Tuple.Create("Field", "Int32"), Tuple.Create(Field.Category, Field.Type))
        Dim Handler As New MemberInfo(0, GetType(TestClass).GetEvent("PublicValidEvent"))
        ' Events fall through to Case Else in GetReturnType, so their Type is "".
        Assert.Equal(Tuple.Create("Event", ""), Tuple.Create(Handler.Category, Handler.Type))
        Dim Constructor As New MemberInfo(0, t.GetConstructors(AllMembers)(0))
        Assert.Equal(Tuple.Create("Constructor", ""), Tuple.Create(Constructor.Category, Constructor.Type))
        ' GetNestedTypes returns only public nested types, so TestClass must declare at least one.
        ' Its Category is the framework name "NestedType", not "Class".
        Assert.Equal("NestedType", New MemberInfo(0, GetType(TestClass).GetNestedTypes()(0)).Category)
    End Sub

    <Fact>
    Public Sub ClassInfoTakesCategoryAndScope()
        Assert.Equal("Class", New ClassInfo(0, GetType(TestClass)).Category)
        Assert.Equal("Structure", New ClassInfo(0, GetType(DateTime)).Category)
        Assert.Equal("Enum", New ClassInfo(0, GetType(DayOfWeek)).Category)
        Assert.Equal("Interface", New ClassInfo(0, GetType(IDisposable)).Category)
        Assert.Equal("Public", New ClassInfo(0, GetType(TestClass)).Scope)
        ' A non-nested Friend type is expected to read "Private? " with a trailing space, and a
        ' public nested type to read "".
        Assert.Equal("Private? ", New ClassInfo(0, GetType(ScopeSample)).Scope)
        Assert.Equal("", New ClassInfo(0, GetType(TestClass).GetNestedTypes()(0)).Scope)
    End Sub
End Class

Namespace Global.ClassAnalyser
    ' One member at each access level. It is not public, and it stands in the program's own
    ' namespace, so the tree test can see a second assembly's types merge into that node.
    Friend MustInherit Class ScopeSample
        ''' <summary>
        ''' The field and method names are built in MemberInfoTakesScopeCategoryAndType as level
        ''' name plus "Field" or "Method", so renaming any of them breaks that loop.
        ''' </summary>
        Private PrivateField As Integer
        Public PublicField As Integer
        Protected ProtectedField As Integer
        Friend FriendField As Integer
        Protected Friend ProtectedFriendField As Integer

        Private Sub PrivateMethod()
        End Sub
        Public Sub PublicMethod()
        End Sub
        Protected Sub ProtectedMethod()
        End Sub
        Friend Sub FriendMethod()
        End Sub
        Protected Friend Sub ProtectedFriendMethod()
        End Sub
        ''' <summary>
        ''' Private Protected is the FamilyAndAssembly level, which both analyser and MemberInfo
        ''' label "Strict Friend".
        ''' </summary>
        Private Protected Sub PrivateProtectedMethod()
        End Sub

        ''' <summary>
        ''' A Friend getter on a Public property makes the getter-based scope differ from the
        ''' property's own keyword.
        ''' </summary>
        Public Property FriendGetter() As Integer
            Friend Get
                Return 0
            End Get
            Set(ByVal Value As Integer)
            End Set
        End Property
    End Class
End Namespace
