''' <summary>
''' Reads every member of a Type by reflection and turns them into DataTables for display. Analyse
''' fills Members, giving each entry an Id equal to its list index. The table methods use that Id to
''' look up a member's attributes and parameters. GetMemberTable raises RequestIconImage for each
''' row it keeps, so a handler can supply that row's icon. The constructor takes an Object but
''' stores it as a Type, so the caller must pass a Type.
''' </summary>
Public Class ClientClass
    Public Client As Type
    Public Members As List(Of MemberInfo)
    ''' <summary>
    ''' Handlers set e.Image. When no handler sets it, that row's Image cell stays DBNull.
    ''' </summary>
    Public Event RequestIconImage(ByVal sender As Object, ByVal e As RequestIconImageEventArgs)

    Public Sub New(ByVal Client As Object)
        Me.Client = Client
        Me.Analyse(Client)
    End Sub

    ''' <summary>
    ''' Members is replaced on every call. ID starts at 0 and rises by one for each member, so
    ''' Members(i).Id equals i.
    ''' </summary>
    Public Sub Analyse(ByVal Client As Object)
        Dim c As Type = Client
        Members = New List(Of MemberInfo)

        Dim Attr As System.Reflection.BindingFlags
        Dim Member As MemberInfo
        Dim minfo As System.Reflection.MemberInfo
        Dim ID As Integer
        Attr = System.Reflection.BindingFlags.Instance
        ' Instance and shared members at every access level. Each flag may be added only once.
        Attr += System.Reflection.BindingFlags.NonPublic
        Attr += System.Reflection.BindingFlags.Public
        Attr += System.Reflection.BindingFlags.Static

        For Each minfo In c.GetMembers(Attr)
            Member = New MemberInfo(ID, minfo)
            Members.Add(Member)
            ID += 1
        Next
    End Sub

    Public Function GetMemberTable(ByVal Filter As FilterSettings) As DataTable
        Dim DT As New DataTable("ClassInfoTable")
        DT.Columns.Add("Id", GetType(Integer))
        DT.Columns.Add("Name", GetType(String))
        DT.Columns.Add("Category", GetType(String))
        DT.Columns.Add("ReturnType", GetType(String))
        DT.Columns.Add("Scope", GetType(String))
        DT.Columns.Add("Image", GetType(Image))
        For Each Member As MemberInfo In Members
            ' A name with a dot that is not the first character is skipped, as in an explicit
            ' interface implementation such as "IDisposable.Dispose". ".ctor" starts with a dot,
            ' so it is kept.
            If Member.Name.Contains(".") AndAlso Left(Member.Name, 1) <> "." Then
            Else
                ' Only the get_ and set_ prefixes are hidden. Event accessors such as add_ and
                ' remove_ still appear.
                If Filter.ShowAccessor = False Then
                    If Left(Member.Name, 4) = "get_" Then Continue For
                    If Left(Member.Name, 4) = "set_" Then Continue For
                End If
                Dim dr As DataRow = DT.NewRow
                dr.Item("Id") = Member.Id
                ' Constructors get a fixed label instead of their ".ctor" or ".cctor" name.
                If Member.Category = "Constructor" Then
                    dr.Item("Name") = "(コンストラクタ)"
                Else
                    dr.Item("Name") = Member.Name
                End If
                dr.Item("Category") = Member.Category
                dr.Item("ReturnType") = ToVBTypeName(Member.Type)
                dr.Item("Scope") = Member.Scope
                ' The category string becomes a MemberTypes value, so the icon handler can choose
                ' by member kind.
                Dim args As New RequestIconImageEventArgs(ToMemberType(Member.Category))
                RaiseEvent RequestIconImage(Me, args)
                If Not IsNothing(args.Image) Then
                    dr.Item("Image") = args.Image
                End If
                DT.Rows.Add(dr)
            End If
        Next
        Return DT
    End Function

    ''' <summary>
    ''' The comparison ignores case. "NestedType" maps to Class, and any other unknown category maps
    ''' to Unknown.
    ''' </summary>
    Private Function ToMemberType(ByVal Category As String) As MemberTypes
        Select Case Category.ToUpper
            Case "CONSTRUCTOR"
                Return MemberTypes.Constructor
            Case "EVENT"
                Return MemberTypes.Event
            Case "FIELD"
                Return MemberTypes.Field
            Case "METHOD"
                Return MemberTypes.Method
            Case "NESTEDTYPE"
                Return MemberTypes.Class
            Case "PROPERTY"
                Return MemberTypes.Property
            Case Else
                Return MemberTypes.Unknown
        End Select
    End Function

    ''' <summary>
    ''' A non-empty result from VbTypeName is used first. Otherwise "Void" becomes an empty string,
    ''' so a Sub shows no return type, and any other name such as "Foo" passes through unchanged.
    ''' </summary>
    Public Function ToVBTypeName(ByVal TypeName As String) As String
        Dim ret As String = VbTypeName(TypeName)
        If Len(ret) > 0 Then
            Return ret
        Else
            If TypeName = "Void" Then
                Return ""
            Else
                Return TypeName
            End If
        End If
    End Function

    Public Function GetAttributeTable(ByVal Id As Integer) As DataTable
        Dim DT As New DataTable("AttributeInfoTable")
        DT.Columns.Add("Name", GetType(String))
        ' An Id outside 0 to Count-1 gives a table with its column but no rows.
        If Id > Members.Count - 1 OrElse Id < 0 Then
            Return DT
        End If
        With Members(Id)
            If IsNothing(.Attributes) Then
                Return DT
            End If
            For Each Attribute As Object In .Attributes
                Dim dr As DataRow = DT.NewRow
                ' Each row holds the attribute's short type name, such as "ObsoleteAttribute".
                dr.Item("Name") = Attribute.GetType().Name
                DT.Rows.Add(dr)
            Next
        End With
        Return DT
    End Function

    Public Function GetClassAttributeTable() As DataTable
        Dim DT As New DataTable("AttributeInfoTable")
        DT.Columns.Add("Name", GetType(String))
        ' A new ClassInfo is built on every call, so the attributes come from Client as it is at
        ' that time.
        With New ClassInfo(0, Client)
            If IsNothing(.Attributes) Then
                Return DT
            End If
            For Each Attribute As Object In .Attributes
                Dim dr As DataRow = DT.NewRow
                dr.Item("Name") = Attribute.GetType().Name
                DT.Rows.Add(dr)
            Next
        End With
        Return DT
    End Function

    Public Function GetParameterTable(ByVal Id As Integer) As DataTable
        Dim DT As New DataTable("ParameterInfoTable")
        DT.Columns.Add("Name", GetType(String))
        DT.Columns.Add("Type", GetType(String))
        ' The range check works because Ids match list positions, as Analyse assigns them.
        If Id > Members.Count - 1 OrElse Id < 0 Then
            Return DT
        End If
        With Members(Id)
            If IsNothing(.Parameters) Then
                Return DT
            End If
            For Each Parameter As ParameterInfo In .Parameters
                Dim dr As DataRow = DT.NewRow
                dr.Item("Name") = Parameter.ParameterName
                ' Parameter types go through the same VB name conversion as return types.
                dr.Item("Type") = ToVBTypeName(Parameter.Type)
                DT.Rows.Add(dr)
            Next
        End With
        Return DT
    End Function
End Class

''' <summary>
''' Carries a member kind from GetMemberTable to the icon handlers and the chosen image back to it.
''' MemberType is fixed when the object is created, and Image is written by the handler and read
''' after RaiseEvent returns.
''' </summary>
Public Class RequestIconImageEventArgs
    Inherits EventArgs
    Public Sub New(ByVal MemberType As MemberTypes)
        m_MemberType = MemberType
    End Sub


    Private m_Image As Image
    Private m_MemberType As MemberTypes

    Public ReadOnly Property MemberType() As MemberTypes
        Get
            Return m_MemberType
        End Get

    End Property
    Public Property Image() As Image
        Get
            Return m_Image
        End Get
        Set(ByVal value As Image)
            m_Image = value

        End Set
    End Property

End Class
