Imports System.Reflection

' Form1 is made as My.Forms makes it, with New, and never shown: Form1_Load would open its start-up
' box. Only the tree's handle is made, so that selecting a node raises AfterSelect as on screen.
Public Class FormTests
    ''' <summary>
    ''' Dropping this file loads the program's own types, including TestClass.
    ''' </summary>
    Private Shared ReadOnly ProgramFile As String = GetType(Form1).Assembly.Location

    Private Shared Function NewForm(ParamArray Files As String()) As Form1
        Dim f As New Form1
        ' Reading Handle creates the tree's window, which AfterSelect needs in order to fire when
        ' SelectedNode is set.
        Assert.NotEqual(IntPtr.Zero, f.TreeView1.Handle)
        Dim Drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, Files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        ' Calls the non-public drop handler directly with FileDrop data listing the paths, in the
        ' order given, as a real drop of those files would.
        GetType(Form1).GetMethod("TreeView1_DragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.TreeView1, Drop})
        Return f
    End Function

    Private Shared Sub ShowType(ByVal f As Form1, ByVal TypeName As String)
        ' Nodes are looked up by key, so the type's name must be its node key under the
        ' "ClassAnalyser" namespace node.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes("ClassAnalyser").Nodes(TypeName)
    End Sub

    Private Shared Function Texts(ByVal Nodes As TreeNodeCollection) As String()
        Return Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray
    End Function

    Private Shared Function Column(ByVal Grid As DataGridView, ByVal Name As String) As String()
        ' Reads the bound DataRowView, not cell text, so values come from the source table.
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(CType(r.DataBoundItem, DataRowView)(Name))).ToArray
    End Function

    Private Shared Sub SelectRow(ByVal Grid As DataGridView, ByVal ColumnName As String, ByVal Name As String)
        ' Setting CurrentCell moves the selection to that row, which fires the grid's selection
        ' handlers; First throws if no row has that Name.
        Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView)("Name") = Name).Cells(ColumnName)
    End Sub

    Private Shared Function Sorted(ByVal Items As String()) As String()
        ' Ordinal order sorts by character code, so the tree and grids must match that exact
        ' order.
        Return Items.OrderBy(Function(s) s, StringComparer.Ordinal).ToArray
    End Function

    <Fact>
    Public Sub DroppedAssemblyAddsItsNamespacesWithTheirTypesSorted()
        Dim f = NewForm(ProgramFile)
        Assert.Equal({"ClassAnalyser", "ClassAnalyser.My", "ClassAnalyser.My.Resources"}, Texts(f.TreeView1.Nodes))
        Dim Types = Texts(f.TreeView1.Nodes("ClassAnalyser").Nodes)
        Assert.Contains("TestClass", Types)
        Assert.Equal(Sorted(Types), Types)
    End Sub

    <Fact>
    Public Sub SelectingATypeFillsTheMemberGridSortedWithConstructorsNamedAndAccessorsHidden()
        Dim f = NewForm(ProgramFile)
        ShowType(f, "TestClass")
        Dim Names = Column(f.gridMembers, "Name")
        Dim Categories = Column(f.gridMembers, "Category")
        ' The constructor row comes first, categories run in ordinal order, and Method names run
        ' case-insensitively within their block.
        Assert.Equal("(コンストラクタ)", Names(0))
        Assert.Equal(Sorted(Categories), Categories)
        Dim Methods = Names.Where(Function(n, i) Categories(i) = "Method").ToArray
        Assert.Equal(Methods.OrderBy(Function(s) s, StringComparer.CurrentCultureIgnoreCase), Methods)
        Assert.Contains("PublicSub", Methods)
        Assert.DoesNotContain(Names, Function(n) n.StartsWith("get_") OrElse n.StartsWith("set_"))
    End Sub

    <Fact>
    Public Sub FilterBoxKeepsTheMembersStartingWithItsTextAndEmptyShowsAll()
        Dim f = NewForm(ProgramFile)
        ShowType(f, "TestClass")
        Dim All = f.gridMembers.Rows.Count
        ' Setting Text filters at once, keeping members that start with it, so both
        ' PublicOverloadSub overloads remain.
        f.TextBox1.Text = "PublicOverload"
        Assert.Equal({"PublicOverloadSub", "PublicOverloadSub"}, Column(f.gridMembers, "Name"))
        f.TextBox1.Text = ""
        Assert.Equal(All, f.gridMembers.Rows.Count)
    End Sub

    <Fact>
    Public Sub FilterBoxMatchesQuotesBracketsAndWildcardsLiterally()
        Dim f = NewForm(ProgramFile)
        ShowType(f, "TestClass")
        ' Each text holds a character that row filters treat specially (*, %, brackets, quote).
        ' Zero rows shows they are matched literally and that the quote does not break the filter.
        For Each Text As String In {"Public*", "Pub%lic", "[Public]", "Public's"}
            f.TextBox1.Text = Text
            Assert.Equal(0, f.gridMembers.Rows.Count)
        Next
    End Sub

    <Fact>
    Public Sub SelectingAMemberFillsTheParameterAndAttributeGrids()
        Dim f = NewForm(ProgramFile)
        ShowType(f, "TestClass")
        ' "colName" is the grid column's name, separate from the bound field "Name".
        SelectRow(f.gridMembers, "colName", "PublicInvalidEvent")
        Assert.Equal({"X", "Y", "Z"}, Column(f.gridParameters, "Name"))
        Assert.Equal({"Integer", "Integer", "Integer"}, Column(f.gridParameters, "Type"))
        Assert.Equal({"DescriptionAttribute"}, Column(f.gridAttributes, "Name"))
    End Sub

    <Fact>
    Public Sub SelectingAnAttributeShowsItInThePropertyGrid()
        Dim f = NewForm(ProgramFile)
        ShowType(f, "TestClass")
        ' This member carries two attributes; selecting each one must put that attribute object
        ' into the property grid.
        SelectRow(f.gridMembers, "colName", "PublicInvalidEventEvent")
        For Each Name In {"DebuggerBrowsableAttribute", "CompilerGeneratedAttribute"}
            SelectRow(f.gridAttributes, "colAttributeName", Name)
            Assert.Equal(Name, f.propAttribute.SelectedObject.GetType.Name)
        Next
    End Sub

    <Fact>
    Public Sub AccessorMenuTogglesItsCheckAndTheAccessorRows()
        Dim f = NewForm(ProgramFile)
        ShowType(f, "TestClass")
        ' Each click flips Checked and rebuilds the member rows with or without get_ and set_
        ' accessors.
        f.mnuViewAccessorMethod.PerformClick()
        Assert.True(f.mnuViewAccessorMethod.Checked)
        Assert.Contains("get_PublicProperty", Column(f.gridMembers, "Name"))
        Assert.Contains("set_PublicProperty", Column(f.gridMembers, "Name"))
        f.mnuViewAccessorMethod.PerformClick()
        Assert.False(f.mnuViewAccessorMethod.Checked)
        Assert.DoesNotContain("get_PublicProperty", Column(f.gridMembers, "Name"))
    End Sub

    <Fact>
    Public Sub ClassInfoMenuDoesNothingBeforeATypeIsChosen()
        ' With no type selected, the menu must return without throwing.
        Call New Form1().mnuToolClassInfo.PerformClick()
    End Sub

    <Fact>
    Public Sub ClearMenuEmptiesTheTreeAndTheGrids()
        Dim f = NewForm(ProgramFile)
        ShowType(f, "TestClass")
        f.mnuViewClear.PerformClick()
        Assert.Empty(f.TreeView1.Nodes)
        ' Clearing unbinds the member grid and leaves the parameter and attribute grids with no
        ' rows.
        Assert.Null(f.gridMembers.DataSource)
        Assert.Empty(f.gridParameters.Rows)
        Assert.Empty(f.gridAttributes.Rows)
    End Sub

    <Fact>
    Public Sub TreeMergesASharedNamespaceSortsEveryLevelAndKeepsTheFirstFileOfAType()
        ' A copy under a unique temp name gives a second file that defines the same types.
        Dim Copy = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".exe")
        IO.File.Copy(ProgramFile, Copy)
        ' The copy is dropped before the program itself, and the test assembly adds ScopeSample to
        ' the same "ClassAnalyser" namespace node.
        Dim f = NewForm(Copy, GetType(FormTests).Assembly.Location, ProgramFile)
        Dim Shared1 = Texts(f.TreeView1.Nodes("ClassAnalyser").Nodes)
        Assert.Contains("TestClass", Shared1)
        Assert.Contains("ScopeSample", Shared1)
        Assert.Equal(Sorted(Texts(f.TreeView1.Nodes)), Texts(f.TreeView1.Nodes))
        For Each Node As TreeNode In f.TreeView1.Nodes
            Assert.Equal(Sorted(Texts(Node.Nodes)), Texts(Node.Nodes))
        Next
        ' The private map from full type name to file path must keep the first file that supplied
        ' each type, here the copy.
        Dim Files = CType(GetType(Form1).GetField("AssemblyFileNames", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Dictionary(Of String, String))
        Assert.Equal(Copy, Files("ClassAnalyser.TestClass"))
        IO.File.Delete(Copy)
    End Sub
End Class
