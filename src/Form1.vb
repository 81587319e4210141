' A window for browsing the types in .NET assemblies. LoadOneAssembly adds each type of a file to
' a two-level tree of namespace and type nodes and records the file path under the key
' "Namespace.TypeName" in AssemblyFileNames. Choosing a type node passes that key to
' LoadClassInformation, which loads the type and keeps a ClientClass for it in c. ShowDetail and
' the attribute handler then read c for the member chosen in gridMembers. ThroughSelectionChanged
' stops the members grid's selection event from running ShowDetail while the grid is being
' rebound. A type can only be shown after its file has been loaded into the tree and the
' dictionaries.
Imports System.Reflection

Public Class Form1


    ''' <summary>
    ''' Shadowed by the parameter of the same name in LoadClassInformation, so that method never
    ''' reads or writes this field.
    ''' </summary>
    Private TargetClassName As String
    Private ThisType As Type
    ''' <summary>
    ''' WithEvents lets c_RequestIconImage handle RequestIconImage for whichever ClientClass is
    ''' assigned here.
    ''' </summary>
    Private WithEvents c As ClientClass
    Private ThroughSelectionChanged As Boolean

    ''' <summary>
    ''' Both dictionaries use the same "Namespace.TypeName" keys. LoadOneAssembly adds to them
    ''' together, and Clear replaces them together.
    ''' </summary>
    Private AssemblyNames As New Dictionary(Of String, String)
    Private AssemblyFileNames As New Dictionary(Of String, String)
    Private FilterSetting As FilterSettings
    '
    '
    ' クラス情報を取得します。
    '
    '
    Private Sub LoadClassInformation(ByVal TargetClassName As String)
        ' Any runtime error below jumps to L0, which hands the exception to
        ' ThisSystem.ErrorCenter. A key missing from AssemblyFileNames ends up there too.
        On Error GoTo L0

        ' ターゲットクラスの情報取得
        Dim asm As Assembly = Assembly.LoadFile(AssemblyFileNames(TargetClassName))
        ' The key is the tree node's FullPath. GetType finds nothing for names it cannot resolve,
        ' such as keys under "(hidden)" or nested types, whose tree key holds only the inner name
        ' and not the "Outer+Inner" form. Those cases take the message branch.
        ThisType = asm.GetType(TargetClassName)
        If IsNothing(ThisType) Then
            MsgBox(TargetClassName & "には対応していません。")
            Exit Sub
        End If

        c = New ClientClass(ThisType)

        ' メンバの一覧を取得
        Dim dt As DataTable = c.GetMemberTable(FilterSetting)

        ' メンバの一覧を並び替え
        Dim dv As DataView = dt.DefaultView
        ' The grid is bound to the table and shows its DefaultView, so the rows appear ordered by
        ' Category and then by Name. A later RowFilter keeps this order.
        dv.Sort = "Category, Name"

        ' Setting DataSource raises SelectionChanged. The flag makes that handler return, and
        ' ShowDetail runs once below after the new rows are in place.
        ThroughSelectionChanged = True
        gridMembers.DataSource = dt
        ThroughSelectionChanged = False

        ' 文字列検索をクリア
        TextBox1.Text = ""

        ' 詳細を表示
        ShowDetail()

        Exit Sub
L0:
        ThisSystem.ErrorCenter(Err.GetException)
    End Sub

    ''' <summary>
    ''' Returns "System.Windows.Forms" for any class name containing that text, for example
    ''' "System.Windows.Forms.Button". Every other name gives an empty string.
    ''' </summary>
    Public Function GetAssemblyName(ByVal ClassName As String) As String
        If ClassName.Contains("System.Windows.Forms") Then
            Return "System.Windows.Forms"
        End If
        Return ""
    End Function

    '
    '
    ' ＴＥＸＴ１のＴＥＸＴ−ＣＨＡＮＧＥＤ
    '
    '
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' メンバの一覧を再取得
        Dim dt As DataTable = CType(gridMembers.DataSource, DataTable)
        If IsNothing(dt) Then
            Exit Sub
        End If

        ' An empty box removes the filter and shows all rows again. Any other text keeps only
        ' names that begin with it.
        If Len(TextBox1.Text) = 0 Then
            dt.DefaultView.RowFilter = ""
        Else
            ' 文字列の検索条件変更
            dt.DefaultView.RowFilter = "Name LIKE '" & EscapeLikeValue(TextBox1.Text) & "%'"
        End If
    End Sub

    '
    '
    ' 検索文字列の特殊文字をエスケープする
    '
    '
    Private Function EscapeLikeValue(ByVal value As String) As String
        ' Prepares text for a DataView LIKE literal. A quote is doubled, and the wildcard and
        ' bracket characters are wrapped in brackets so they match literally. For example, "a'b*"
        ' becomes "a''b[*]".
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In value
            Select Case ch
                Case "'"c
                    sb.Append("''")
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString
    End Function

    '
    '
    ' ｇｒｉｄＭｅｍｂｅｒｓのＳＥＬＥＣＴ−ＣＨＡＮＧＥＤ
    '
    '
    Private Sub gridMembers_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridMembers.SelectionChanged
        ' 現在選択されているメンバ情報を表示
        If ThroughSelectionChanged Then
            ' Set only while LoadClassInformation rebinds the grid. That method calls ShowDetail
            ' itself afterwards.
            Exit Sub
        End If

        ShowDetail()
    End Sub

    '
    '
    ' 詳細を表示
    '
    '
    Private Sub ShowDetail()
        ' 現在選択されているメンバＩＤを取得する
        Dim MemberId As Integer = GetCurrentMemberId()

        ' メンバに対する属性の一覧を取得
        Dim dt As DataTable = c.GetAttributeTable(MemberId)
        ' Both grids are rebound on every selection change, so they always follow the members
        ' grid.
        gridAttributes.DataSource = dt

        ' メンバに対するパラメータの一覧を取得
        Dim dt2 As DataTable = c.GetParameterTable(MemberId)
        gridParameters.DataSource = dt2
    End Sub

    '
    '
    ' 現在選択されているメンバＩＤを取得する
    '
    '
    Private Function GetCurrentMemberId() As Integer
        Dim dt As DataTable = CType(gridMembers.DataSource, DataTable)
        ' Returns -1 when nothing is bound or the current filter leaves no rows. ShowDetail passes
        ' this value straight to ClientClass.
        If IsNothing(dt) OrElse dt.DefaultView.Count <= 0 Then
            Return -1
        End If

        ' The form's BindingContext returns the same manager the grid uses for this table, so
        ' Current is the row the user has selected.
        Dim bm As BindingManagerBase = Me.BindingContext(dt)

        ' 現在選択されているメンバＩＤを取得する
        Dim id As Integer = CType(CType(bm.Current, DataRowView)("Id"), Integer)
        Return id
    End Function

    '
    '
    ' ｇｒｉｄＡｔｔｒｉｂｕｔｅｓのＳＥＬＥＣＴ−ＣＨＡＮＧＥＤ
    '
    '
    Private Sub gridAttributes_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridAttributes.SelectionChanged
        On Error GoTo L0

        ' 現在選択されている属性を取得する処理
        ' 属性を選択していない場合
        Dim dt As DataTable = CType(gridAttributes.DataSource, DataTable)
        ' An empty or unbound attribute list clears the property grid, so it does not keep showing
        ' an object from the previous member.
        If IsNothing(dt) OrElse dt.DefaultView.Count <= 0 Then
            propAttribute.SelectedObject = Nothing
            Exit Sub
        End If
        Dim bm As BindingManagerBase = Me.BindingContext(dt)
        ' Attribute rows are matched back to objects by the short type name only, for example
        ' "ObsoleteAttribute" without its namespace.
        Dim AttributeName As String = CStr(CType(bm.Current, DataRowView)("Name"))

        ' 現在選択されているメンバＩＤを取得する
        Dim MemberId As Integer = Me.GetCurrentMemberId()

        If IsNothing(c.Members(MemberId).Attributes) Then
            propAttribute.SelectedObject = Nothing
            Exit Sub
        End If

        ' The first attribute whose type name matches is shown. If a member carries several
        ' attributes of the same type, only the first one is reachable from the grid.
        For Each Attribute As Object In c.Members(MemberId).Attributes
            If Attribute.GetType.Name = AttributeName Then
                propAttribute.SelectedObject = Attribute
                Exit Sub
            End If
        Next

        ' どの属性も一致しない場合は、ヌルにする。念のため。
        propAttribute.SelectedObject = Nothing

        Exit Sub
L0:
        ThisSystem.ErrorCenter(Err.GetException)
    End Sub

    '
    '
    ' フォームのＬＯＡＤ
    '
    '
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With AutoGenerateColumns off, the grids show only the columns defined for them and not
        ' every column of the bound tables.
        gridMembers.AutoGenerateColumns = False
        gridParameters.AutoGenerateColumns = False
        gridAttributes.AutoGenerateColumns = False

        ' 起動時にＯＫを押させる
        Dim Message As String
        Message = "起動時には以下のファイルを読み込むので少し時間がかかります。" & vbCrLf
        Message &= "・mscorlib.dll" & vbCrLf
        Message &= "・System.Data.dll" & vbCrLf
        Message &= "・System.Windows.Forms.dll" & vbCrLf
        Message &= "・System.Web.dll" & vbCrLf
        Message &= vbCrLf
        Message &= "その他のファイルを読み込むには[ファイル]メニューの[開く]を使用してください。"
        ' Cancel skips the default loading, so the tree stays empty until files are opened or
        ' dropped. The cursor is left unchanged on this path.
        If MsgBox(Message, MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' 一般的なアセンブリを読み込む
        Dim asm As Assembly = System.Reflection.Assembly.ReflectionOnlyLoad("mscorlib")
        LoadOneAssembly(asm.Location)
        ' Microsoft.Net.Framework
        Dim path As String = System.IO.Path.GetDirectoryName(asm.Location)
        LoadOneAssembly(path & "\System.Data.dll")
        LoadOneAssembly(path & "\System.Windows.Forms.dll")
        LoadOneAssembly(path & "\System.Web.dll")

        Me.Cursor = Cursors.Default
    End Sub

    '
    '
    ' １つのアセンブリの情報を読み込む
    '
    '
    Private Sub LoadOneAssembly(ByVal AssemblyName As String)
        On Error GoTo L0

        ' アセンブリを読み込む
        Dim asm As Assembly = Assembly.LoadFile(AssemblyName)

        ' BeginUpdate stops the tree from redrawing for each added node. Both exit paths below
        ' call EndUpdate.
        TreeView1.BeginUpdate()

        ' モジュール内のタイプを読み込み、treeviewを構築する
        For Each md As [Module] In asm.GetModules
            For Each ty As Type In md.GetTypes
                Dim NamespaceName As String
                If IsNothing(ty.Namespace) Then
                    NamespaceName = "(hidden)"
                Else
                    NamespaceName = ty.Namespace
                End If

                Dim nd As TreeNode
                If TreeView1.Nodes.ContainsKey(NamespaceName) Then
                    ' Find cannot come back empty here, because ContainsKey has just confirmed the
                    ' key exists.
                    nd = TreeView1.Nodes.Find(NamespaceName, False)(0)
                Else
                    nd = TreeView1.Nodes.Add(NamespaceName, NamespaceName, "Namespace", "Namespace")
                End If

                ' The key has the same form as TreeNode.FullPath with PathSeparator ".", and
                ' LoadClassInformation looks it up that way. If a type name appears again, from
                ' the same or another assembly, the file loaded first keeps the entry and its node.
                If Not AssemblyNames.ContainsKey(NamespaceName & "." & ty.Name) Then
                    nd.Nodes.Add(ty.Name, ty.Name, "Class", "Class")
                    AssemblyNames.Add(NamespaceName & "." & ty.Name, asm.GetName.Name)
                    AssemblyFileNames.Add(NamespaceName & "." & ty.Name, asm.Location)
                End If
            Next
        Next
        ' The whole tree is sorted again after each file, so types from files loaded later are
        ' merged into alphabetical order.
        SortAllNode()

        TreeView1.EndUpdate()

        Exit Sub
L0:
        ' Nodes and dictionary entries added before the error are kept.
        TreeView1.EndUpdate()
        ThisSystem.ErrorCenter(Err.GetException)
    End Sub

    '
    '
    ' すべてのＮＯＤＥを並び替える
    '
    '
    Private Sub SortAllNode()
        ' Only two levels are sorted: the type nodes under each namespace, then the namespaces
        ' themselves.
        For Each nd As TreeNode In TreeView1.Nodes
            ' 下位レベルをすべてソート
            SortNode(nd.Nodes)
        Next

        ' 上位レベルをソート
        SortNode(TreeView1.Nodes)
    End Sub

    '
    '
    '
    Private Class NodeComparer
        Implements IComparer(Of TreeNode)

        Public Function Compare(ByVal x As System.Windows.Forms.TreeNode, ByVal y As System.Windows.Forms.TreeNode) As Integer Implements System.Collections.Generic.IComparer(Of System.Windows.Forms.TreeNode).Compare
            Dim s1 As String = x.Text
            Dim s2 As String = y.Text
            ' VB string comparison follows the project's Option Compare setting, so the order is
            ' either binary or text order.
            If s1 > s2 Then
                Return 1
            ElseIf s1 < s2 Then
                Return -1
            Else
                Return 0
            End If
        End Function

    End Class

    '
    '
    ' ノードを並び替える
    '
    '
    Private Sub SortNode(ByVal Nodes As TreeNodeCollection)
        Dim lst As New List(Of TreeNode)
        ' Runs backwards so that removing a node does not shift the indexes still to be visited.
        ' Removed nodes keep their own children, so re-adding them restores whole branches.
        For i As Integer = Nodes.Count - 1 To 0 Step -1
            Dim nd As TreeNode = Nodes(i)
            lst.Add(nd)

            ' ノードを削除
            nd.Remove()
        Next
        ' ノードを追加
        lst.Sort(New NodeComparer)
        For Each nd As TreeNode In lst
            Nodes.Add(nd)
        Next
    End Sub

    '
    '
    ' クリア
    '
    '
    Private Sub Clear()
        gridAttributes.DataSource = Nothing
        gridParameters.DataSource = Nothing
        gridMembers.DataSource = Nothing
        TreeView1.Nodes.Clear()

        ' Fresh dictionaries forget every recorded type, so reloading a file adds all of its types
        ' again.
        AssemblyNames = New Dictionary(Of String, String)
        AssemblyFileNames = New Dictionary(Of String, String)

    End Sub

    '
    '
    ' ツリービューのＡＦＴＥＲ−ＳＥＬＥＣＴ
    '
    '
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ShowCurrentClassInformation(e.Node)
    End Sub

    '
    '
    ' 現在選択されているクラスの情報を表示する
    '
    '
    Private Sub ShowCurrentClassInformation(ByVal Node As TreeNode)
        ' ネームスペースは処理しない
        If IsNothing(Node) OrElse IsNothing(Node.Parent) Then
            ' Namespace nodes sit at the top level and have no parent, so only type nodes reach
            ' LoadClassInformation.
            Exit Sub
        End If

        ' クラスを表にロード
        LoadClassInformation(Node.FullPath)
    End Sub

    '
    '
    ' ＲＥＱＵＥＳＴ−ＩＣＯＮ−ＩＭＡＧＥ
    '
    '
    Private Sub c_RequestIconImage(ByVal sender As Object, ByVal e As RequestIconImageEventArgs) Handles c.RequestIconImage
        ' The icon is chosen by member kind, with constructors sharing the method icon. For
        ' Unknown or any other kind, e.Image is left as it was.
        Select Case e.MemberType
            Case MemberTypes.Class
                e.Image = ImageList2.Images("Class")
            Case MemberTypes.Constructor
                e.Image = ImageList2.Images("Method")
            Case MemberTypes.Event
                e.Image = ImageList2.Images("Event")
            Case MemberTypes.Field
                e.Image = ImageList2.Images("Field")
            Case MemberTypes.Method
                e.Image = ImageList2.Images("Method")
            Case MemberTypes.Property
                e.Image = ImageList2.Images("Property")
            Case MemberTypes.Unknown
        End Select
    End Sub

    '
    '
    ' ＭＥＮＵ−ＦＩＬＥ−ＥＮＤ−ＣＬＩＣＫ
    '
    '
    Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click
        Me.Close()
    End Sub

    '
    '
    ' ＭＥＮＵ－ＦＩＬＥ－ＯＰＥＮ－ＣＬＩＣＫ
    '
    '
    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        OpenFile()
    End Sub

    '
    '
    ' MENU-HELP-VERSION-CLICK
    '
    '
    Private Sub mnuHelpVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpVersion.Click
        ShowHelp()
    End Sub

    '
    '
    ' 内容の表示
    '
    '
    Private Sub ShowHelp()
        Dim Message As String = "クラス分析器 - Alpha Edition" & vbCrLf
        Message &= vbCrLf
        Message &= "サンプル開発室" & vbCrLf
        Message &= vbCrLf
        Message &= "プレビュー版です。まだまだ改善すべき点がたくさんあります。"
        MsgBox(Message, MsgBoxStyle.Information)
    End Sub

    '
    '
    ' ボタンＯＰＥＮ−ＣＬＩＣＫ
    '
    '
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        OpenFile()
    End Sub

    '
    '
    ' ファイルオープン
    '
    '
    Private Sub OpenFile()
        Dim dlg As New OpenFileDialog
        dlg.Filter = "標準アセンブリファイル(*.exe;*.dll)|*.exe;*.dll|すべてのファイル|*.*"
        ' The dialog is disposed on both the cancel path and the normal path.
        If dlg.ShowDialog = DialogResult.Cancel Then
            dlg.Dispose()
            Exit Sub
        End If
        Dim AssemblyName As String = dlg.FileName
        dlg.Dispose()

        Me.Cursor = Cursors.WaitCursor
        ' Errors inside are reported by LoadOneAssembly itself, so the cursor is always reset
        ' afterwards.
        LoadOneAssembly(AssemblyName)
        Me.Cursor = Cursors.Default
    End Sub

    '
    '
    ' ボタンヘルプ−ＣＬＩＣＫ
    '
    '
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ShowHelp()
    End Sub

    '
    '
    ' M - v i e w - C l e a r - C l i c k
    '
    '
    Private Sub mnuViewClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewClear.Click
        Clear()
    End Sub

    '
    '
    ' ＭＥＮＵ－ＴＯＯＬ－ＣＬＡＳＳＩＮＦＯ－ＣＬＩＣＫ
    '
    '
    Private Sub mnuToolClassInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolClassInfo.Click
        ' No class has been chosen yet.
        If IsNothing(c) Then
            Exit Sub
        End If
        ' c is still set after Clear, so this keeps working with the last class shown.
        Dim ci As ClassInfo = New ClassInfo(0, c.Client)
        MsgBox(ci.Scope & " " & ci.Category)
    End Sub

    '
    '
    ' ＴＲＥＥ１−ＤＲＡＧ−ＤＲＯＰ
    '
    '
    Private Sub TreeView1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop
        ' Each dropped path is loaded in turn. A file that fails is reported by LoadOneAssembly,
        ' and the remaining files are still loaded.
        For Each s As String In e.Data.GetData(DataFormats.FileDrop)
            LoadOneAssembly(s)
        Next
    End Sub

    Private Sub TreeView1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragEnter
        ' Only file drops get the Copy effect. Other data keeps the default effect, so the drop is
        ' refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub mnuViewAccessorMethod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewAccessorMethod.Click
        ' フィルタ設定変更
        Me.FilterSetting.ShowAccessor = Not Me.FilterSetting.ShowAccessor
        ' ステータス表示変更
        mnuViewAccessorMethod.Checked = Me.FilterSetting.ShowAccessor

        ' 再表示
        Me.ShowCurrentClassInformation(TreeView1.SelectedNode)
    End Sub

End Class
