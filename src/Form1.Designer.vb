<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.gridMembers = New System.Windows.Forms.DataGridView
        Me.colImage = New System.Windows.Forms.DataGridViewImageColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCategory = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReturnType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScope = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gridAttributes = New System.Windows.Forms.DataGridView
        Me.colAttributeName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gridParameters = New System.Windows.Forms.DataGridView
        Me.colParameterName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colParameterType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.propAttribute = New System.Windows.Forms.PropertyGrid
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.上書き保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.名前を付けて保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.印刷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.印刷プレビューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileEnd = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewAccessorMethod = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewClear = New System.Windows.Forms.ToolStripMenuItem
        Me.ツールToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolClassInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.カスタマイズToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.オプションToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.内容ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnOpen = New System.Windows.Forms.ToolStripButton
        Me.上書き保存ToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.印刷ToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnHelp = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.gridMembers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridAttributes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridParameters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(3, 3)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(508, 19)
        Me.TextBox1.TabIndex = 2
        '
        'gridMembers
        '
        Me.gridMembers.AllowUserToAddRows = False
        Me.gridMembers.AllowUserToDeleteRows = False
        Me.gridMembers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridMembers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridMembers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colImage, Me.Column1, Me.colName, Me.colCategory, Me.colReturnType, Me.colScope})
        Me.gridMembers.Location = New System.Drawing.Point(3, 28)
        Me.gridMembers.MultiSelect = False
        Me.gridMembers.Name = "gridMembers"
        Me.gridMembers.ReadOnly = True
        Me.gridMembers.RowTemplate.Height = 21
        Me.gridMembers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridMembers.Size = New System.Drawing.Size(508, 312)
        Me.gridMembers.TabIndex = 3
        '
        'colImage
        '
        Me.colImage.DataPropertyName = "Image"
        Me.colImage.HeaderText = ""
        Me.colImage.Name = "colImage"
        Me.colImage.ReadOnly = True
        Me.colImage.Width = 20
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "Id"
        Me.Column1.HeaderText = "ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        '
        'colName
        '
        Me.colName.DataPropertyName = "Name"
        Me.colName.HeaderText = "メンバの名前"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 200
        '
        'colCategory
        '
        Me.colCategory.DataPropertyName = "Category"
        Me.colCategory.HeaderText = "種類"
        Me.colCategory.Name = "colCategory"
        Me.colCategory.ReadOnly = True
        Me.colCategory.Visible = False
        '
        'colReturnType
        '
        Me.colReturnType.DataPropertyName = "ReturnType"
        Me.colReturnType.HeaderText = "型"
        Me.colReturnType.Name = "colReturnType"
        Me.colReturnType.ReadOnly = True
        '
        'colScope
        '
        Me.colScope.DataPropertyName = "Scope"
        Me.colScope.HeaderText = "適用範囲"
        Me.colScope.Name = "colScope"
        Me.colScope.ReadOnly = True
        '
        'gridAttributes
        '
        Me.gridAttributes.AllowUserToAddRows = False
        Me.gridAttributes.AllowUserToDeleteRows = False
        Me.gridAttributes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridAttributes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAttributeName})
        Me.gridAttributes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridAttributes.Location = New System.Drawing.Point(0, 0)
        Me.gridAttributes.MultiSelect = False
        Me.gridAttributes.Name = "gridAttributes"
        Me.gridAttributes.ReadOnly = True
        Me.gridAttributes.RowTemplate.Height = 21
        Me.gridAttributes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridAttributes.Size = New System.Drawing.Size(166, 220)
        Me.gridAttributes.TabIndex = 4
        '
        'colAttributeName
        '
        Me.colAttributeName.DataPropertyName = "Name"
        Me.colAttributeName.HeaderText = "型"
        Me.colAttributeName.Name = "colAttributeName"
        Me.colAttributeName.ReadOnly = True
        '
        'gridParameters
        '
        Me.gridParameters.AllowUserToAddRows = False
        Me.gridParameters.AllowUserToDeleteRows = False
        Me.gridParameters.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridParameters.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colParameterName, Me.colParameterType})
        Me.gridParameters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridParameters.Location = New System.Drawing.Point(3, 3)
        Me.gridParameters.MultiSelect = False
        Me.gridParameters.Name = "gridParameters"
        Me.gridParameters.ReadOnly = True
        Me.gridParameters.RowTemplate.Height = 21
        Me.gridParameters.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridParameters.Size = New System.Drawing.Size(500, 220)
        Me.gridParameters.TabIndex = 5
        '
        'colParameterName
        '
        Me.colParameterName.DataPropertyName = "Name"
        Me.colParameterName.HeaderText = "名前"
        Me.colParameterName.Name = "colParameterName"
        Me.colParameterName.ReadOnly = True
        '
        'colParameterType
        '
        Me.colParameterType.DataPropertyName = "Type"
        Me.colParameterType.HeaderText = "型"
        Me.colParameterType.Name = "colParameterType"
        Me.colParameterType.ReadOnly = True
        '
        'propAttribute
        '
        Me.propAttribute.Dock = System.Windows.Forms.DockStyle.Fill
        Me.propAttribute.Location = New System.Drawing.Point(0, 0)
        Me.propAttribute.Name = "propAttribute"
        Me.propAttribute.Size = New System.Drawing.Size(330, 220)
        Me.propAttribute.TabIndex = 6
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.ToolStripMenuItem1, Me.ツールToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(777, 26)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.toolStripSeparator, Me.上書き保存ToolStripMenuItem, Me.名前を付けて保存ToolStripMenuItem, Me.toolStripSeparator1, Me.印刷ToolStripMenuItem, Me.印刷プレビューToolStripMenuItem, Me.toolStripSeparator2, Me.mnuFileEnd})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Image = CType(resources.GetObject("mnuFileOpen.Image"), System.Drawing.Image)
        Me.mnuFileOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(183, 22)
        Me.mnuFileOpen.Text = "開く"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(180, 6)
        '
        '上書き保存ToolStripMenuItem
        '
        Me.上書き保存ToolStripMenuItem.Enabled = False
        Me.上書き保存ToolStripMenuItem.Image = CType(resources.GetObject("上書き保存ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.上書き保存ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.上書き保存ToolStripMenuItem.Name = "上書き保存ToolStripMenuItem"
        Me.上書き保存ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.上書き保存ToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.上書き保存ToolStripMenuItem.Text = "上書き保存"
        '
        '名前を付けて保存ToolStripMenuItem
        '
        Me.名前を付けて保存ToolStripMenuItem.Enabled = False
        Me.名前を付けて保存ToolStripMenuItem.Name = "名前を付けて保存ToolStripMenuItem"
        Me.名前を付けて保存ToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.名前を付けて保存ToolStripMenuItem.Text = "名前を付けて保存"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(180, 6)
        '
        '印刷ToolStripMenuItem
        '
        Me.印刷ToolStripMenuItem.Enabled = False
        Me.印刷ToolStripMenuItem.Image = CType(resources.GetObject("印刷ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.印刷ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.印刷ToolStripMenuItem.Name = "印刷ToolStripMenuItem"
        Me.印刷ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.印刷ToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.印刷ToolStripMenuItem.Text = "印刷"
        '
        '印刷プレビューToolStripMenuItem
        '
        Me.印刷プレビューToolStripMenuItem.Enabled = False
        Me.印刷プレビューToolStripMenuItem.Image = CType(resources.GetObject("印刷プレビューToolStripMenuItem.Image"), System.Drawing.Image)
        Me.印刷プレビューToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.印刷プレビューToolStripMenuItem.Name = "印刷プレビューToolStripMenuItem"
        Me.印刷プレビューToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.印刷プレビューToolStripMenuItem.Text = "印刷プレビュー"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(180, 6)
        '
        'mnuFileEnd
        '
        Me.mnuFileEnd.Name = "mnuFileEnd"
        Me.mnuFileEnd.Size = New System.Drawing.Size(183, 22)
        Me.mnuFileEnd.Text = "終了"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewAccessorMethod, Me.ToolStripSeparator3, Me.mnuViewClear})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(62, 22)
        Me.ToolStripMenuItem1.Text = "表示(&V)"
        '
        'mnuViewAccessorMethod
        '
        Me.mnuViewAccessorMethod.Name = "mnuViewAccessorMethod"
        Me.mnuViewAccessorMethod.Size = New System.Drawing.Size(172, 22)
        Me.mnuViewAccessorMethod.Text = "アクセサメソッド"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(169, 6)
        '
        'mnuViewClear
        '
        Me.mnuViewClear.Name = "mnuViewClear"
        Me.mnuViewClear.Size = New System.Drawing.Size(172, 22)
        Me.mnuViewClear.Text = "クリア"
        '
        'ツールToolStripMenuItem
        '
        Me.ツールToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolClassInfo, Me.カスタマイズToolStripMenuItem, Me.オプションToolStripMenuItem})
        Me.ツールToolStripMenuItem.Name = "ツールToolStripMenuItem"
        Me.ツールToolStripMenuItem.Size = New System.Drawing.Size(74, 22)
        Me.ツールToolStripMenuItem.Text = "ツール(&T)"
        '
        'mnuToolClassInfo
        '
        Me.mnuToolClassInfo.Name = "mnuToolClassInfo"
        Me.mnuToolClassInfo.Size = New System.Drawing.Size(148, 22)
        Me.mnuToolClassInfo.Text = "クラスの情報"
        '
        'カスタマイズToolStripMenuItem
        '
        Me.カスタマイズToolStripMenuItem.Enabled = False
        Me.カスタマイズToolStripMenuItem.Name = "カスタマイズToolStripMenuItem"
        Me.カスタマイズToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.カスタマイズToolStripMenuItem.Text = "カスタマイズ"
        '
        'オプションToolStripMenuItem
        '
        Me.オプションToolStripMenuItem.Enabled = False
        Me.オプションToolStripMenuItem.Name = "オプションToolStripMenuItem"
        Me.オプションToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.オプションToolStripMenuItem.Text = "オプション"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.内容ToolStripMenuItem, Me.toolStripSeparator5, Me.mnuHelpVersion})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(75, 22)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        '内容ToolStripMenuItem
        '
        Me.内容ToolStripMenuItem.Enabled = False
        Me.内容ToolStripMenuItem.Name = "内容ToolStripMenuItem"
        Me.内容ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.内容ToolStripMenuItem.Text = "内容"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(169, 6)
        '
        'mnuHelpVersion
        '
        Me.mnuHelpVersion.Name = "mnuHelpVersion"
        Me.mnuHelpVersion.Size = New System.Drawing.Size(172, 22)
        Me.mnuHelpVersion.Text = "バージョン情報..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 650)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(777, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOpen, Me.上書き保存ToolStripButton, Me.印刷ToolStripButton, Me.toolStripSeparator6, Me.btnHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 26)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(777, 25)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnOpen
        '
        Me.btnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(23, 22)
        Me.btnOpen.Text = "開く"
        '
        '上書き保存ToolStripButton
        '
        Me.上書き保存ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.上書き保存ToolStripButton.Enabled = False
        Me.上書き保存ToolStripButton.Image = CType(resources.GetObject("上書き保存ToolStripButton.Image"), System.Drawing.Image)
        Me.上書き保存ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.上書き保存ToolStripButton.Name = "上書き保存ToolStripButton"
        Me.上書き保存ToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.上書き保存ToolStripButton.Text = "上書き保存"
        '
        '印刷ToolStripButton
        '
        Me.印刷ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.印刷ToolStripButton.Enabled = False
        Me.印刷ToolStripButton.Image = CType(resources.GetObject("印刷ToolStripButton.Image"), System.Drawing.Image)
        Me.印刷ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.印刷ToolStripButton.Name = "印刷ToolStripButton"
        Me.印刷ToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.印刷ToolStripButton.Text = "印刷"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnHelp
        '
        Me.btnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHelp.Image = CType(resources.GetObject("btnHelp.Image"), System.Drawing.Image)
        Me.btnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(23, 22)
        Me.btnHelp.Text = "ヘルプ"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 51)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(777, 599)
        Me.SplitContainer1.SplitterDistance = 259
        Me.SplitContainer1.TabIndex = 10
        '
        'TreeView1
        '
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.PathSeparator = "."
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(259, 599)
        Me.TreeView1.TabIndex = 4
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Namespace")
        Me.ImageList1.Images.SetKeyName(1, "Class")
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.gridMembers)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer2.Size = New System.Drawing.Size(514, 599)
        Me.SplitContainer2.SplitterDistance = 343
        Me.SplitContainer2.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(514, 252)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gridParameters)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(506, 226)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "パラメータ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(506, 226)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "属性"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.gridAttributes)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.propAttribute)
        Me.SplitContainer3.Size = New System.Drawing.Size(500, 220)
        Me.SplitContainer3.SplitterDistance = 166
        Me.SplitContainer3.TabIndex = 0
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "Class")
        Me.ImageList2.Images.SetKeyName(1, "Enum")
        Me.ImageList2.Images.SetKeyName(2, "Event")
        Me.ImageList2.Images.SetKeyName(3, "Field")
        Me.ImageList2.Images.SetKeyName(4, "Method")
        Me.ImageList2.Images.SetKeyName(5, "Property")
        Me.ImageList2.Images.SetKeyName(6, "Shared")
        Me.ImageList2.Images.SetKeyName(7, "Value")
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(777, 672)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "クラス分析器"
        CType(Me.gridMembers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridAttributes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridParameters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents gridMembers As System.Windows.Forms.DataGridView
    Friend WithEvents gridAttributes As System.Windows.Forms.DataGridView
    Friend WithEvents gridParameters As System.Windows.Forms.DataGridView
    Friend WithEvents propAttribute As System.Windows.Forms.PropertyGrid
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 上書き保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 名前を付けて保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 印刷ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷プレビューToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ツールToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents カスタマイズToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents オプションToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents 上書き保存ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents 印刷ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents colAttributeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colParameterName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colParameterType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents 内容ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolClassInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReturnType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScope As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnuViewAccessorMethod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator

End Class
