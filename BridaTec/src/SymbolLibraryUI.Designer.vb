Partial Class SymbolLibraryUI
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SplitContnrMain As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainerListView As System.Windows.Forms.SplitContainer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents PanelLibrary As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PanelListView As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents PanelCompWHeader As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents tbFolders As System.Windows.Forms.ToolStrip
    Friend WithEvents tbSymols As System.Windows.Forms.ToolStrip
    Friend WithEvents tbLinkedModels As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbCreateNewFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddNewSymbolDrpDwn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbBuildNewSymbol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbConfigureDCValve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkAnExistingModeldropdwn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCreateNewModelAndLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbsSaveDataDropDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbsSaveAsNewModel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbsSaveData As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelInsertTo As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SymbolLibraryUI))
        Me.SplitContnrMain = New System.Windows.Forms.SplitContainer
        Me.SplitContnrLibSearch = New System.Windows.Forms.SplitContainer
        Me.TreeViewHyDwExplorer = New System.Windows.Forms.TreeView
        Me.SplitContainerSearchOptions = New System.Windows.Forms.SplitContainer
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ExColButtonDisplayProp = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.butCloseCalender = New System.Windows.Forms.Button
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.btnSelectDate = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.txtModelDescription = New System.Windows.Forms.TextBox
        Me.TxtModelCode = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbComponentType = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PanelLibrary = New System.Windows.Forms.Panel
        Me.butManageLibrary = New System.Windows.Forms.Button
        Me.cmboLibrary = New System.Windows.Forms.ComboBox
        Me.tbFolders = New System.Windows.Forms.ToolStrip
        Me.tsbMoveUp = New System.Windows.Forms.ToolStripButton
        Me.tsbMoveDown = New System.Windows.Forms.ToolStripButton
        Me.tsbCreateNewFolder = New System.Windows.Forms.ToolStripButton
        Me.tsbRenameFolder = New System.Windows.Forms.ToolStripButton
        Me.tsbDeleteFolder = New System.Windows.Forms.ToolStripButton
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.SplitContainerListView = New System.Windows.Forms.SplitContainer
        Me.PanelListView = New System.Windows.Forms.Panel
        Me.ListViewHyDwExplorer = New System.Windows.Forms.ListView
        Me.PanelManageSymbolNote = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.lblVersionSupportNote = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tbSymols = New System.Windows.Forms.ToolStrip
        Me.tsImportSymbol = New System.Windows.Forms.ToolStripButton
        Me.tsbAddNewSymbol = New System.Windows.Forms.ToolStripSplitButton
        Me.AddNewSymbolDrpDwn = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbBuildNewSymbol = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbImportSymbol = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbConfigureDCValve = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbDeleteSymbol = New System.Windows.Forms.ToolStripButton
        Me.tsbEditSymbolProp = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.SplitContainerLinkedModels = New System.Windows.Forms.SplitContainer
        Me.lblResultStatus = New System.Windows.Forms.Label
        Me.dgvLinkedModels = New System.Windows.Forms.DataGridView
        Me.PanelCompWHeader = New System.Windows.Forms.Panel
        Me.tbLinkedModels = New System.Windows.Forms.ToolStrip
        Me.tsbLinkModel = New System.Windows.Forms.ToolStripSplitButton
        Me.LinkAnExistingModeldropdwn = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbCreateNewModelAndLink = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportModelDataLinkToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbDeleteLink = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.LabelInsertTo = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.EditModelProperties1 = New HyDrawDataManger.EditModelProperties
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.tbsSaveData = New System.Windows.Forms.ToolStripSplitButton
        Me.tbsSaveDataDropDown = New System.Windows.Forms.ToolStripMenuItem
        Me.tbsSaveAsNewModel = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuFolder = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmAddNewFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRenameFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDeleteFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmEditComponentType = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmMoveUp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMoveDown = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuSymbols = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmAddNewSymbol = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmBuildNewSymbol = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmImportSymbol = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmConfigureAddDCValeSymbol = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmEditSymbol = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmEditSymbolProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.AddVisioSymbolToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmDeleteSymbol = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuLinkedModels = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmLinkExistingModel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCreateNewModelLink = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportModelDataLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmCopyAllLink = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPastAllLink = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDeleteLink = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.SplitContnrMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContnrMain.Panel1.SuspendLayout()
        Me.SplitContnrMain.Panel2.SuspendLayout()
        Me.SplitContnrMain.SuspendLayout()
        CType(Me.SplitContnrLibSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContnrLibSearch.Panel1.SuspendLayout()
        Me.SplitContnrLibSearch.Panel2.SuspendLayout()
        Me.SplitContnrLibSearch.SuspendLayout()
        CType(Me.SplitContainerSearchOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerSearchOptions.Panel1.SuspendLayout()
        Me.SplitContainerSearchOptions.Panel2.SuspendLayout()
        Me.SplitContainerSearchOptions.SuspendLayout()
        Me.PanelLibrary.SuspendLayout()
        Me.tbFolders.SuspendLayout()
        CType(Me.SplitContainerListView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerListView.Panel1.SuspendLayout()
        Me.SplitContainerListView.Panel2.SuspendLayout()
        Me.SplitContainerListView.SuspendLayout()
        Me.PanelListView.SuspendLayout()
        Me.PanelManageSymbolNote.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tbSymols.SuspendLayout()
        CType(Me.SplitContainerLinkedModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerLinkedModels.Panel1.SuspendLayout()
        Me.SplitContainerLinkedModels.Panel2.SuspendLayout()
        Me.SplitContainerLinkedModels.SuspendLayout()
        CType(Me.dgvLinkedModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCompWHeader.SuspendLayout()
        Me.tbLinkedModels.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ContextMenuFolder.SuspendLayout()
        Me.ContextMenuSymbols.SuspendLayout()
        Me.ContextMenuLinkedModels.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContnrMain
        '
        Me.SplitContnrMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContnrMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContnrMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContnrMain.Location = New System.Drawing.Point(0, 0)
        Me.SplitContnrMain.Name = "SplitContnrMain"
        '
        'SplitContnrMain.Panel1
        '
        Me.SplitContnrMain.Panel1.Controls.Add(Me.SplitContnrLibSearch)
        Me.SplitContnrMain.Panel1.Controls.Add(Me.PanelLibrary)
        '
        'SplitContnrMain.Panel2
        '
        Me.SplitContnrMain.Panel2.Controls.Add(Me.SplitContainerListView)
        Me.SplitContnrMain.Size = New System.Drawing.Size(1024, 426)
        Me.SplitContnrMain.SplitterDistance = 275
        Me.SplitContnrMain.TabIndex = 2
        '
        'SplitContnrLibSearch
        '
        Me.SplitContnrLibSearch.BackColor = System.Drawing.SystemColors.Window
        Me.SplitContnrLibSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContnrLibSearch.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContnrLibSearch.IsSplitterFixed = True
        Me.SplitContnrLibSearch.Location = New System.Drawing.Point(0, 27)
        Me.SplitContnrLibSearch.Name = "SplitContnrLibSearch"
        Me.SplitContnrLibSearch.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContnrLibSearch.Panel1
        '
        Me.SplitContnrLibSearch.Panel1.Controls.Add(Me.TreeViewHyDwExplorer)
        '
        'SplitContnrLibSearch.Panel2
        '
        Me.SplitContnrLibSearch.Panel2.Controls.Add(Me.SplitContainerSearchOptions)
        Me.SplitContnrLibSearch.Size = New System.Drawing.Size(273, 397)
        Me.SplitContnrLibSearch.SplitterDistance = 371
        Me.SplitContnrLibSearch.SplitterWidth = 1
        Me.SplitContnrLibSearch.TabIndex = 4
        '
        'TreeViewHyDwExplorer
        '
        Me.TreeViewHyDwExplorer.AllowDrop = True
        Me.TreeViewHyDwExplorer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeViewHyDwExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewHyDwExplorer.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawAll
        Me.TreeViewHyDwExplorer.FullRowSelect = True
        Me.TreeViewHyDwExplorer.HideSelection = False
        Me.TreeViewHyDwExplorer.HotTracking = True
        Me.TreeViewHyDwExplorer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TreeViewHyDwExplorer.Indent = 16
        Me.TreeViewHyDwExplorer.ItemHeight = 19
        Me.TreeViewHyDwExplorer.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewHyDwExplorer.Name = "TreeViewHyDwExplorer"
        Me.TreeViewHyDwExplorer.ShowLines = False
        Me.TreeViewHyDwExplorer.ShowRootLines = True
        Me.TreeViewHyDwExplorer.Size = New System.Drawing.Size(273, 371)
        Me.TreeViewHyDwExplorer.TabIndex = 2
        '
        'SplitContainerSearchOptions
        '
        Me.SplitContainerSearchOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerSearchOptions.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerSearchOptions.IsSplitterFixed = True
        Me.SplitContainerSearchOptions.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerSearchOptions.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainerSearchOptions.Name = "SplitContainerSearchOptions"
        Me.SplitContainerSearchOptions.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerSearchOptions.Panel1
        '
        Me.SplitContainerSearchOptions.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainerSearchOptions.Panel1.Controls.Add(Me.Panel3)
        Me.SplitContainerSearchOptions.Panel1.Controls.Add(Me.ExColButtonDisplayProp)
        Me.SplitContainerSearchOptions.Panel1.Controls.Add(Me.Panel4)
        Me.SplitContainerSearchOptions.Panel1.Controls.Add(Me.Label3)
        '
        'SplitContainerSearchOptions.Panel2
        '
        Me.SplitContainerSearchOptions.Panel2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.butCloseCalender)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.MonthCalendar1)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.btnSelectDate)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.btnClear)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.btnSearch)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.txtDate)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.txtModelDescription)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.TxtModelCode)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.cmbComponentType)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainerSearchOptions.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainerSearchOptions.Panel2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.SplitContainerSearchOptions.Panel2MinSize = 0
        Me.SplitContainerSearchOptions.Size = New System.Drawing.Size(273, 25)
        Me.SplitContainerSearchOptions.SplitterDistance = 25
        Me.SplitContainerSearchOptions.SplitterWidth = 1
        Me.SplitContainerSearchOptions.TabIndex = 21
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 24)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(273, 1)
        Me.Panel3.TabIndex = 18
        '
        'ExColButtonDisplayProp
        '
        Me.ExColButtonDisplayProp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExColButtonDisplayProp.FlatAppearance.BorderSize = 0
        Me.ExColButtonDisplayProp.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ExColButtonDisplayProp.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ExColButtonDisplayProp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExColButtonDisplayProp.ImageIndex = 0
        Me.ExColButtonDisplayProp.ImageList = Me.ImageList1
        Me.ExColButtonDisplayProp.Location = New System.Drawing.Point(254, 3)
        Me.ExColButtonDisplayProp.Name = "ExColButtonDisplayProp"
        Me.ExColButtonDisplayProp.Size = New System.Drawing.Size(19, 22)
        Me.ExColButtonDisplayProp.TabIndex = 17
        Me.ExColButtonDisplayProp.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Colapse.ico")
        Me.ImageList1.Images.SetKeyName(1, "Expand.ico")
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(0, -9)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(273, 10)
        Me.Panel4.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(3, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Search symbols by"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'butCloseCalender
        '
        Me.butCloseCalender.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCloseCalender.BackColor = System.Drawing.SystemColors.Window
        Me.butCloseCalender.FlatAppearance.BorderSize = 0
        Me.butCloseCalender.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCloseCalender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCloseCalender.Image = My.Resources.Resources.CloseForm
        Me.butCloseCalender.Location = New System.Drawing.Point(246, 183)
        Me.butCloseCalender.Name = "butCloseCalender"
        Me.butCloseCalender.Size = New System.Drawing.Size(18, 18)
        Me.butCloseCalender.TabIndex = 18
        Me.butCloseCalender.TabStop = False
        Me.butCloseCalender.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.butCloseCalender.UseVisualStyleBackColor = False
        Me.butCloseCalender.Visible = False
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MonthCalendar1.Location = New System.Drawing.Point(42, 43)
        Me.MonthCalendar1.MaxSelectionCount = 31
        Me.MonthCalendar1.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.ShowTodayCircle = False
        Me.MonthCalendar1.TabIndex = 3
        Me.MonthCalendar1.Visible = False
        '
        'btnSelectDate
        '
        Me.btnSelectDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectDate.FlatAppearance.BorderSize = 0
        Me.btnSelectDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectDate.Image = My.Resources.Resources.DropDown
        Me.btnSelectDate.Location = New System.Drawing.Point(252, 22)
        Me.btnSelectDate.Name = "btnSelectDate"
        Me.btnSelectDate.Size = New System.Drawing.Size(17, 20)
        Me.btnSelectDate.TabIndex = 0
        Me.btnSelectDate.TabStop = False
        Me.btnSelectDate.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.btnSelectDate, "Selete Modified Date")
        Me.btnSelectDate.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.Enabled = False
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClear.Location = New System.Drawing.Point(130, 180)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(67, 25)
        Me.btnClear.TabIndex = 5
        Me.btnClear.Text = "Clear"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Enabled = False
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSearch.Location = New System.Drawing.Point(203, 180)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(67, 25)
        Me.btnSearch.TabIndex = 4
        Me.btnSearch.Text = "Search"
        '
        'txtDate
        '
        Me.txtDate.AcceptsReturn = True
        Me.txtDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDate.Enabled = False
        Me.txtDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(7, 21)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(244, 20)
        Me.txtDate.TabIndex = 4
        '
        'txtModelDescription
        '
        Me.txtModelDescription.AcceptsReturn = True
        Me.txtModelDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtModelDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModelDescription.Location = New System.Drawing.Point(8, 151)
        Me.txtModelDescription.Name = "txtModelDescription"
        Me.txtModelDescription.Size = New System.Drawing.Size(259, 20)
        Me.txtModelDescription.TabIndex = 3
        '
        'TxtModelCode
        '
        Me.TxtModelCode.AcceptsReturn = True
        Me.TxtModelCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtModelCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtModelCode.Location = New System.Drawing.Point(7, 108)
        Me.TxtModelCode.Name = "TxtModelCode"
        Me.TxtModelCode.Size = New System.Drawing.Size(259, 20)
        Me.TxtModelCode.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 134)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Model description"
        '
        'cmbComponentType
        '
        Me.cmbComponentType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbComponentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbComponentType.FormattingEnabled = True
        Me.cmbComponentType.Location = New System.Drawing.Point(7, 63)
        Me.cmbComponentType.Name = "cmbComponentType"
        Me.cmbComponentType.Size = New System.Drawing.Size(262, 21)
        Me.cmbComponentType.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Model code"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Component type"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Date modified"
        '
        'PanelLibrary
        '
        Me.PanelLibrary.Controls.Add(Me.butManageLibrary)
        Me.PanelLibrary.Controls.Add(Me.cmboLibrary)
        Me.PanelLibrary.Controls.Add(Me.tbFolders)
        Me.PanelLibrary.Controls.Add(Me.Panel5)
        Me.PanelLibrary.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLibrary.Location = New System.Drawing.Point(0, 0)
        Me.PanelLibrary.Name = "PanelLibrary"
        Me.PanelLibrary.Size = New System.Drawing.Size(273, 27)
        Me.PanelLibrary.TabIndex = 3
        '
        'butManageLibrary
        '
        Me.butManageLibrary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butManageLibrary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butManageLibrary.Location = New System.Drawing.Point(117, 2)
        Me.butManageLibrary.Name = "butManageLibrary"
        Me.butManageLibrary.Size = New System.Drawing.Size(28, 22)
        Me.butManageLibrary.TabIndex = 5
        Me.butManageLibrary.TabStop = False
        Me.butManageLibrary.Text = "..."
        Me.butManageLibrary.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.butManageLibrary, "Manage symbol library")
        Me.butManageLibrary.UseVisualStyleBackColor = False
        '
        'cmboLibrary
        '
        Me.cmboLibrary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmboLibrary.BackColor = System.Drawing.SystemColors.Control
        Me.cmboLibrary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboLibrary.FormattingEnabled = True
        Me.cmboLibrary.Location = New System.Drawing.Point(3, 2)
        Me.cmboLibrary.Name = "cmboLibrary"
        Me.cmboLibrary.Size = New System.Drawing.Size(114, 21)
        Me.cmboLibrary.TabIndex = 3
        Me.cmboLibrary.TabStop = False
        '
        'tbFolders
        '
        Me.tbFolders.Dock = System.Windows.Forms.DockStyle.Right
        Me.tbFolders.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbMoveUp, Me.tsbMoveDown, Me.tsbCreateNewFolder, Me.tsbRenameFolder, Me.tsbDeleteFolder})
        Me.tbFolders.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tbFolders.Location = New System.Drawing.Point(146, 0)
        Me.tbFolders.Name = "tbFolders"
        Me.tbFolders.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tbFolders.Size = New System.Drawing.Size(127, 26)
        Me.tbFolders.TabIndex = 3
        Me.tbFolders.Text = "ToolStrip1"
        '
        'tsbMoveUp
        '
        Me.tsbMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMoveUp.Image = My.Resources.Resources.MoveUp
        Me.tsbMoveUp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMoveUp.Name = "tsbMoveUp"
        Me.tsbMoveUp.Size = New System.Drawing.Size(23, 23)
        Me.tsbMoveUp.Text = "Move Up"
        Me.tsbMoveUp.ToolTipText = "Move folder up"
        '
        'tsbMoveDown
        '
        Me.tsbMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMoveDown.Image = My.Resources.Resources.MoveDown
        Me.tsbMoveDown.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMoveDown.Name = "tsbMoveDown"
        Me.tsbMoveDown.Size = New System.Drawing.Size(23, 23)
        Me.tsbMoveDown.Text = "Move Down"
        Me.tsbMoveDown.ToolTipText = "Move folder down"
        '
        'tsbCreateNewFolder
        '
        Me.tsbCreateNewFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCreateNewFolder.Image = My.Resources.Resources.Open_standing_folder
        Me.tsbCreateNewFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCreateNewFolder.Name = "tsbCreateNewFolder"
        Me.tsbCreateNewFolder.Size = New System.Drawing.Size(23, 23)
        Me.tsbCreateNewFolder.Text = "Add new folder"
        '
        'tsbRenameFolder
        '
        Me.tsbRenameFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRenameFolder.Enabled = False
        Me.tsbRenameFolder.Image = My.Resources.Resources.Rename_32
        Me.tsbRenameFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRenameFolder.Name = "tsbRenameFolder"
        Me.tsbRenameFolder.Size = New System.Drawing.Size(23, 23)
        Me.tsbRenameFolder.Text = "Rename folder"
        '
        'tsbDeleteFolder
        '
        Me.tsbDeleteFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteFolder.Enabled = False
        Me.tsbDeleteFolder.Image = My.Resources.Resources.Delete_32
        Me.tsbDeleteFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteFolder.Name = "tsbDeleteFolder"
        Me.tsbDeleteFolder.Size = New System.Drawing.Size(23, 23)
        Me.tsbDeleteFolder.Text = "Delete folder"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 26)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(273, 1)
        Me.Panel5.TabIndex = 2
        '
        'SplitContainerListView
        '
        Me.SplitContainerListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerListView.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainerListView.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerListView.Name = "SplitContainerListView"
        '
        'SplitContainerListView.Panel1
        '
        Me.SplitContainerListView.Panel1.Controls.Add(Me.PanelListView)
        Me.SplitContainerListView.Panel1MinSize = 250
        '
        'SplitContainerListView.Panel2
        '
        Me.SplitContainerListView.Panel2.Controls.Add(Me.SplitContainerLinkedModels)
        Me.SplitContainerListView.Size = New System.Drawing.Size(745, 426)
        Me.SplitContainerListView.SplitterDistance = 383
        Me.SplitContainerListView.TabIndex = 5
        '
        'PanelListView
        '
        Me.PanelListView.AutoScroll = True
        Me.PanelListView.Controls.Add(Me.ListViewHyDwExplorer)
        Me.PanelListView.Controls.Add(Me.PanelManageSymbolNote)
        Me.PanelListView.Controls.Add(Me.Panel1)
        Me.PanelListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelListView.Location = New System.Drawing.Point(0, 0)
        Me.PanelListView.Name = "PanelListView"
        Me.PanelListView.Size = New System.Drawing.Size(381, 424)
        Me.PanelListView.TabIndex = 11
        '
        'ListViewHyDwExplorer
        '
        Me.ListViewHyDwExplorer.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListViewHyDwExplorer.AllowDrop = True
        Me.ListViewHyDwExplorer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewHyDwExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewHyDwExplorer.HideSelection = False
        Me.ListViewHyDwExplorer.LabelEdit = True
        Me.ListViewHyDwExplorer.LabelWrap = False
        Me.ListViewHyDwExplorer.Location = New System.Drawing.Point(0, 66)
        Me.ListViewHyDwExplorer.MultiSelect = False
        Me.ListViewHyDwExplorer.Name = "ListViewHyDwExplorer"
        Me.ListViewHyDwExplorer.ShowItemToolTips = True
        Me.ListViewHyDwExplorer.Size = New System.Drawing.Size(381, 358)
        Me.ListViewHyDwExplorer.TabIndex = 2
        Me.ListViewHyDwExplorer.TileSize = New System.Drawing.Size(1, 1)
        Me.ListViewHyDwExplorer.UseCompatibleStateImageBehavior = False
        '
        'PanelManageSymbolNote
        '
        Me.PanelManageSymbolNote.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.PanelManageSymbolNote.Controls.Add(Me.Panel9)
        Me.PanelManageSymbolNote.Controls.Add(Me.lblVersionSupportNote)
        Me.PanelManageSymbolNote.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelManageSymbolNote.Location = New System.Drawing.Point(0, 27)
        Me.PanelManageSymbolNote.Name = "PanelManageSymbolNote"
        Me.PanelManageSymbolNote.Size = New System.Drawing.Size(381, 39)
        Me.PanelManageSymbolNote.TabIndex = 19
        Me.PanelManageSymbolNote.Visible = False
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel9.Location = New System.Drawing.Point(0, 38)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(381, 1)
        Me.Panel9.TabIndex = 20
        '
        'lblVersionSupportNote
        '
        Me.lblVersionSupportNote.AutoEllipsis = True
        Me.lblVersionSupportNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVersionSupportNote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionSupportNote.ForeColor = System.Drawing.Color.DarkRed
        Me.lblVersionSupportNote.Location = New System.Drawing.Point(0, 0)
        Me.lblVersionSupportNote.Name = "lblVersionSupportNote"
        Me.lblVersionSupportNote.Padding = New System.Windows.Forms.Padding(4)
        Me.lblVersionSupportNote.Size = New System.Drawing.Size(381, 39)
        Me.lblVersionSupportNote.TabIndex = 117
        Me.lblVersionSupportNote.Text = "Note:  If you are using the DWG based version of HyDraw then go to Drawing Applic" & _
            "ation and use the Library Explorer to add or modify symbol."
        Me.lblVersionSupportNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.tbSymols)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(381, 27)
        Me.Panel1.TabIndex = 10
        '
        'tbSymols
        '
        Me.tbSymols.Dock = System.Windows.Forms.DockStyle.Right
        Me.tbSymols.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsImportSymbol, Me.tsbAddNewSymbol, Me.ToolStripSeparator2, Me.tsbEditSymbolProp, Me.ToolStripSeparator3, Me.tsbDeleteSymbol})
        Me.tbSymols.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tbSymols.Location = New System.Drawing.Point(194, 0)
        Me.tbSymols.Name = "tbSymols"
        Me.tbSymols.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tbSymols.Size = New System.Drawing.Size(187, 26)
        Me.tbSymols.TabIndex = 16
        Me.tbSymols.Text = "ToolStrip1"
        '
        'tsImportSymbol
        '
        Me.tsImportSymbol.Image = My.Resources.Resources.AddSymbol
        Me.tsImportSymbol.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsImportSymbol.Name = "tsImportSymbol"
        Me.tsImportSymbol.Size = New System.Drawing.Size(106, 23)
        Me.tsImportSymbol.Text = "Import Symbol"
        Me.tsImportSymbol.Visible = False
        '
        'tsbAddNewSymbol
        '
        Me.tsbAddNewSymbol.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewSymbolDrpDwn, Me.tsbBuildNewSymbol, Me.tsbImportSymbol, Me.tsbConfigureDCValve})
        Me.tsbAddNewSymbol.Enabled = False
        Me.tsbAddNewSymbol.Image = My.Resources.Resources.AddSymbol
        Me.tsbAddNewSymbol.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddNewSymbol.Name = "tsbAddNewSymbol"
        Me.tsbAddNewSymbol.Size = New System.Drawing.Size(131, 23)
        Me.tsbAddNewSymbol.Text = "Add New Symbol"
        Me.tsbAddNewSymbol.ToolTipText = "Add new symbol"
        Me.tsbAddNewSymbol.Visible = False
        '
        'AddNewSymbolDrpDwn
        '
        Me.AddNewSymbolDrpDwn.Image = My.Resources.Resources.AddSymbol
        Me.AddNewSymbolDrpDwn.Name = "AddNewSymbolDrpDwn"
        Me.AddNewSymbolDrpDwn.Size = New System.Drawing.Size(257, 22)
        Me.AddNewSymbolDrpDwn.Text = "Add New Symbol"
        Me.AddNewSymbolDrpDwn.Visible = False
        '
        'tsbBuildNewSymbol
        '
        Me.tsbBuildNewSymbol.Name = "tsbBuildNewSymbol"
        Me.tsbBuildNewSymbol.Size = New System.Drawing.Size(257, 22)
        Me.tsbBuildNewSymbol.Text = "Build New Symbol"
        Me.tsbBuildNewSymbol.Visible = False
        '
        'tsbImportSymbol
        '
        Me.tsbImportSymbol.Name = "tsbImportSymbol"
        Me.tsbImportSymbol.Size = New System.Drawing.Size(257, 22)
        Me.tsbImportSymbol.Text = "Import Symbol"
        '
        'tsbConfigureDCValve
        '
        Me.tsbConfigureDCValve.Image = My.Resources.Resources.ConbfigDCValve
        Me.tsbConfigureDCValve.Name = "tsbConfigureDCValve"
        Me.tsbConfigureDCValve.Size = New System.Drawing.Size(257, 22)
        Me.tsbConfigureDCValve.Text = "Configure && Add DC Valve Symbol"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 26)
        '
        'tsbDeleteSymbol
        '
        Me.tsbDeleteSymbol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteSymbol.Enabled = False
        Me.tsbDeleteSymbol.Image = My.Resources.Resources.Delete_32
        Me.tsbDeleteSymbol.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteSymbol.Name = "tsbDeleteSymbol"
        Me.tsbDeleteSymbol.Size = New System.Drawing.Size(23, 23)
        Me.tsbDeleteSymbol.Text = "Delete symbol"
        Me.tsbDeleteSymbol.ToolTipText = "Delete selected symbol"
        '
        'tsbEditSymbolProp
        '
        Me.tsbEditSymbolProp.Enabled = False
        Me.tsbEditSymbolProp.Image = My.Resources.Resources.EditSymbol
        Me.tsbEditSymbolProp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditSymbolProp.Name = "tsbEditSymbolProp"
        Me.tsbEditSymbolProp.Size = New System.Drawing.Size(140, 23)
        Me.tsbEditSymbolProp.Text = "Edit Component type"
        Me.tsbEditSymbolProp.ToolTipText = "Edit selected symbol"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Available symbols"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 26)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(381, 1)
        Me.Panel6.TabIndex = 15
        '
        'SplitContainerLinkedModels
        '
        Me.SplitContainerLinkedModels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerLinkedModels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerLinkedModels.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerLinkedModels.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerLinkedModels.Name = "SplitContainerLinkedModels"
        Me.SplitContainerLinkedModels.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerLinkedModels.Panel1
        '
        Me.SplitContainerLinkedModels.Panel1.Controls.Add(Me.lblResultStatus)
        Me.SplitContainerLinkedModels.Panel1.Controls.Add(Me.dgvLinkedModels)
        Me.SplitContainerLinkedModels.Panel1.Controls.Add(Me.PanelCompWHeader)
        '
        'SplitContainerLinkedModels.Panel2
        '
        Me.SplitContainerLinkedModels.Panel2.Controls.Add(Me.EditModelProperties1)
        Me.SplitContainerLinkedModels.Panel2.Controls.Add(Me.Panel7)
        Me.SplitContainerLinkedModels.Panel2.Enabled = False
        Me.SplitContainerLinkedModels.Size = New System.Drawing.Size(358, 426)
        Me.SplitContainerLinkedModels.SplitterDistance = 164
        Me.SplitContainerLinkedModels.TabIndex = 9
        '
        'lblResultStatus
        '
        Me.lblResultStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblResultStatus.BackColor = System.Drawing.SystemColors.Window
        Me.lblResultStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultStatus.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblResultStatus.Location = New System.Drawing.Point(50, 80)
        Me.lblResultStatus.Name = "lblResultStatus"
        Me.lblResultStatus.Size = New System.Drawing.Size(259, 30)
        Me.lblResultStatus.TabIndex = 124
        Me.lblResultStatus.Text = "There is no model linked to the symbol."
        Me.lblResultStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblResultStatus.Visible = False
        '
        'dgvLinkedModels
        '
        Me.dgvLinkedModels.AllowUserToAddRows = False
        Me.dgvLinkedModels.AllowUserToDeleteRows = False
        Me.dgvLinkedModels.AllowUserToOrderColumns = True
        Me.dgvLinkedModels.AllowUserToResizeRows = False
        Me.dgvLinkedModels.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvLinkedModels.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvLinkedModels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLinkedModels.ColumnHeadersVisible = False
        Me.dgvLinkedModels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLinkedModels.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLinkedModels.Location = New System.Drawing.Point(0, 27)
        Me.dgvLinkedModels.MultiSelect = False
        Me.dgvLinkedModels.Name = "dgvLinkedModels"
        Me.dgvLinkedModels.RowHeadersVisible = False
        Me.dgvLinkedModels.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvLinkedModels.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLinkedModels.Size = New System.Drawing.Size(356, 135)
        Me.dgvLinkedModels.TabIndex = 11
        '
        'PanelCompWHeader
        '
        Me.PanelCompWHeader.BackColor = System.Drawing.SystemColors.Control
        Me.PanelCompWHeader.Controls.Add(Me.tbLinkedModels)
        Me.PanelCompWHeader.Controls.Add(Me.LabelInsertTo)
        Me.PanelCompWHeader.Controls.Add(Me.Panel2)
        Me.PanelCompWHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCompWHeader.Location = New System.Drawing.Point(0, 0)
        Me.PanelCompWHeader.Name = "PanelCompWHeader"
        Me.PanelCompWHeader.Size = New System.Drawing.Size(356, 27)
        Me.PanelCompWHeader.TabIndex = 9
        '
        'tbLinkedModels
        '
        Me.tbLinkedModels.Dock = System.Windows.Forms.DockStyle.Right
        Me.tbLinkedModels.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLinkModel, Me.tsbDeleteLink, Me.ToolStripButton1})
        Me.tbLinkedModels.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tbLinkedModels.Location = New System.Drawing.Point(193, 0)
        Me.tbLinkedModels.Name = "tbLinkedModels"
        Me.tbLinkedModels.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tbLinkedModels.Size = New System.Drawing.Size(163, 26)
        Me.tbLinkedModels.TabIndex = 16
        Me.tbLinkedModels.Text = "ToolStrip1"
        '
        'tsbLinkModel
        '
        Me.tsbLinkModel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LinkAnExistingModeldropdwn, Me.tsbCreateNewModelAndLink, Me.ImportModelDataLinkToolStripMenuItem1})
        Me.tsbLinkModel.Enabled = False
        Me.tsbLinkModel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLinkModel.Name = "tsbLinkModel"
        Me.tsbLinkModel.Size = New System.Drawing.Size(128, 23)
        Me.tsbLinkModel.Text = "Link Existing Model "
        Me.tsbLinkModel.ToolTipText = "Link an existing model to this symbol"
        '
        'LinkAnExistingModeldropdwn
        '
        Me.LinkAnExistingModeldropdwn.Name = "LinkAnExistingModeldropdwn"
        Me.LinkAnExistingModeldropdwn.Size = New System.Drawing.Size(212, 22)
        Me.LinkAnExistingModeldropdwn.Text = "Link Existing Model"
        '
        'tsbCreateNewModelAndLink
        '
        Me.tsbCreateNewModelAndLink.Name = "tsbCreateNewModelAndLink"
        Me.tsbCreateNewModelAndLink.Size = New System.Drawing.Size(212, 22)
        Me.tsbCreateNewModelAndLink.Text = "Create New Model && Link"
        '
        'ImportModelDataLinkToolStripMenuItem1
        '
        Me.ImportModelDataLinkToolStripMenuItem1.Name = "ImportModelDataLinkToolStripMenuItem1"
        Me.ImportModelDataLinkToolStripMenuItem1.Size = New System.Drawing.Size(212, 22)
        Me.ImportModelDataLinkToolStripMenuItem1.Text = "Import Model Data && Link"
        '
        'tsbDeleteLink
        '
        Me.tsbDeleteLink.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteLink.Enabled = False
        Me.tsbDeleteLink.Image = My.Resources.Resources.Delete_32
        Me.tsbDeleteLink.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteLink.Name = "tsbDeleteLink"
        Me.tsbDeleteLink.Size = New System.Drawing.Size(23, 23)
        Me.tsbDeleteLink.Text = "Delete Link"
        Me.tsbDeleteLink.ToolTipText = "Delete selected model link"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton1.Text = "Update Production Test Time"
        Me.ToolStripButton1.Visible = False
        '
        'LabelInsertTo
        '
        Me.LabelInsertTo.AutoSize = True
        Me.LabelInsertTo.ForeColor = System.Drawing.Color.Blue
        Me.LabelInsertTo.Location = New System.Drawing.Point(3, 6)
        Me.LabelInsertTo.Name = "LabelInsertTo"
        Me.LabelInsertTo.Size = New System.Drawing.Size(162, 13)
        Me.LabelInsertTo.TabIndex = 0
        Me.LabelInsertTo.Text = "Models linked to selected symbol"
        Me.LabelInsertTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 26)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(356, 1)
        Me.Panel2.TabIndex = 15
        '
        'EditModelProperties1
        '
        Me.EditModelProperties1.AccessoriesGridVisible = True
        Me.EditModelProperties1.AutoScroll = True
        Me.EditModelProperties1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EditModelProperties1.Location = New System.Drawing.Point(0, 27)
        Me.EditModelProperties1.Name = "EditModelProperties1"
        Me.EditModelProperties1.Size = New System.Drawing.Size(356, 229)
        Me.EditModelProperties1.TabIndex = 7
        Me.EditModelProperties1.TypeGridVisible = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Controls.Add(Me.ToolStrip2)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(356, 27)
        Me.Panel7.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(2, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Selected model properties"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbsSaveData})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(281, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(75, 26)
        Me.ToolStrip2.TabIndex = 3
        Me.ToolStrip2.Text = "ToolStrip1"
        '
        'tbsSaveData
        '
        Me.tbsSaveData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbsSaveDataDropDown, Me.tbsSaveAsNewModel})
        Me.tbsSaveData.Image = My.Resources.Resources.SaveAs
        Me.tbsSaveData.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbsSaveData.Name = "tbsSaveData"
        Me.tbsSaveData.Size = New System.Drawing.Size(63, 23)
        Me.tbsSaveData.Text = "Save"
        Me.tbsSaveData.ToolTipText = "Save model"
        '
        'tbsSaveDataDropDown
        '
        Me.tbsSaveDataDropDown.Name = "tbsSaveDataDropDown"
        Me.tbsSaveDataDropDown.Size = New System.Drawing.Size(114, 22)
        Me.tbsSaveDataDropDown.Text = "Save"
        '
        'tbsSaveAsNewModel
        '
        Me.tbsSaveAsNewModel.Name = "tbsSaveAsNewModel"
        Me.tbsSaveAsNewModel.Size = New System.Drawing.Size(114, 22)
        Me.tbsSaveAsNewModel.Text = "Save As"
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 26)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(356, 1)
        Me.Panel8.TabIndex = 2
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "Folder.gif")
        Me.ImageList2.Images.SetKeyName(1, "openfolder.gif")
        Me.ImageList2.Images.SetKeyName(2, "InsertToFolder.bmp")
        '
        'ContextMenuFolder
        '
        Me.ContextMenuFolder.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAddNewFolder, Me.tsmRenameFolder, Me.tsmDeleteFolder, Me.ToolStripSeparator6, Me.tsmEditComponentType, Me.ToolStripSeparator7, Me.tsmMoveUp, Me.tsmMoveDown})
        Me.ContextMenuFolder.Name = "ContextMenuFolder"
        Me.ContextMenuFolder.Size = New System.Drawing.Size(190, 148)
        '
        'tsmAddNewFolder
        '
        Me.tsmAddNewFolder.Name = "tsmAddNewFolder"
        Me.tsmAddNewFolder.Size = New System.Drawing.Size(189, 22)
        Me.tsmAddNewFolder.Text = "Add New"
        '
        'tsmRenameFolder
        '
        Me.tsmRenameFolder.Name = "tsmRenameFolder"
        Me.tsmRenameFolder.Size = New System.Drawing.Size(189, 22)
        Me.tsmRenameFolder.Text = "Rename"
        '
        'tsmDeleteFolder
        '
        Me.tsmDeleteFolder.Name = "tsmDeleteFolder"
        Me.tsmDeleteFolder.Size = New System.Drawing.Size(189, 22)
        Me.tsmDeleteFolder.Text = "Delete"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(186, 6)
        '
        'tsmEditComponentType
        '
        Me.tsmEditComponentType.Name = "tsmEditComponentType"
        Me.tsmEditComponentType.Size = New System.Drawing.Size(189, 22)
        Me.tsmEditComponentType.Text = "Edit Component Type"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(186, 6)
        '
        'tsmMoveUp
        '
        Me.tsmMoveUp.Name = "tsmMoveUp"
        Me.tsmMoveUp.Size = New System.Drawing.Size(189, 22)
        Me.tsmMoveUp.Text = "Move Folder Up"
        '
        'tsmMoveDown
        '
        Me.tsmMoveDown.Name = "tsmMoveDown"
        Me.tsmMoveDown.Size = New System.Drawing.Size(189, 22)
        Me.tsmMoveDown.Text = "Move Folder Down"
        '
        'ContextMenuSymbols
        '
        Me.ContextMenuSymbols.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAddNewSymbol, Me.tsmBuildNewSymbol, Me.tsmImportSymbol, Me.tsmConfigureAddDCValeSymbol, Me.ToolStripSeparator1, Me.tsmEditSymbol, Me.tsmEditSymbolProperties, Me.AddVisioSymbolToolStripMenuItem1, Me.ToolStripSeparator4, Me.tsmDeleteSymbol})
        Me.ContextMenuSymbols.Name = "ContextMenuSymbols"
        Me.ContextMenuSymbols.Size = New System.Drawing.Size(258, 192)
        '
        'tsmAddNewSymbol
        '
        Me.tsmAddNewSymbol.Name = "tsmAddNewSymbol"
        Me.tsmAddNewSymbol.Size = New System.Drawing.Size(257, 22)
        Me.tsmAddNewSymbol.Text = "Add New Symbol"
        Me.tsmAddNewSymbol.Visible = False
        '
        'tsmBuildNewSymbol
        '
        Me.tsmBuildNewSymbol.Name = "tsmBuildNewSymbol"
        Me.tsmBuildNewSymbol.Size = New System.Drawing.Size(257, 22)
        Me.tsmBuildNewSymbol.Text = "Build New Symbol"
        Me.tsmBuildNewSymbol.Visible = False
        '
        'tsmImportSymbol
        '
        Me.tsmImportSymbol.Name = "tsmImportSymbol"
        Me.tsmImportSymbol.Size = New System.Drawing.Size(257, 22)
        Me.tsmImportSymbol.Text = "Import Symbol"
        '
        'tsmConfigureAddDCValeSymbol
        '
        Me.tsmConfigureAddDCValeSymbol.Name = "tsmConfigureAddDCValeSymbol"
        Me.tsmConfigureAddDCValeSymbol.Size = New System.Drawing.Size(257, 22)
        Me.tsmConfigureAddDCValeSymbol.Text = "Configure && Add DC Valve Symbol"
        Me.tsmConfigureAddDCValeSymbol.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(254, 6)
        '
        'tsmEditSymbol
        '
        Me.tsmEditSymbol.Name = "tsmEditSymbol"
        Me.tsmEditSymbol.Size = New System.Drawing.Size(257, 22)
        Me.tsmEditSymbol.Text = "Edit Symbol"
        Me.tsmEditSymbol.Visible = False
        '
        'tsmEditSymbolProperties
        '
        Me.tsmEditSymbolProperties.Name = "tsmEditSymbolProperties"
        Me.tsmEditSymbolProperties.Size = New System.Drawing.Size(257, 22)
        Me.tsmEditSymbolProperties.Text = "Edit Component Type"
        '
        'AddVisioSymbolToolStripMenuItem1
        '
        Me.AddVisioSymbolToolStripMenuItem1.Enabled = False
        Me.AddVisioSymbolToolStripMenuItem1.Name = "AddVisioSymbolToolStripMenuItem1"
        Me.AddVisioSymbolToolStripMenuItem1.Size = New System.Drawing.Size(257, 22)
        Me.AddVisioSymbolToolStripMenuItem1.Text = "Add Visio Symbol"
        Me.AddVisioSymbolToolStripMenuItem1.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(254, 6)
        '
        'tsmDeleteSymbol
        '
        Me.tsmDeleteSymbol.Name = "tsmDeleteSymbol"
        Me.tsmDeleteSymbol.Size = New System.Drawing.Size(257, 22)
        Me.tsmDeleteSymbol.Text = "Delete Symbol"
        '
        'ContextMenuLinkedModels
        '
        Me.ContextMenuLinkedModels.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmLinkExistingModel, Me.tsmCreateNewModelLink, Me.ImportModelDataLinkToolStripMenuItem, Me.ToolStripSeparator5, Me.tsmCopyAllLink, Me.tsmPastAllLink, Me.tsmDeleteLink})
        Me.ContextMenuLinkedModels.Name = "ContextMenuLinkedModels"
        Me.ContextMenuLinkedModels.Size = New System.Drawing.Size(213, 142)
        '
        'tsmLinkExistingModel
        '
        Me.tsmLinkExistingModel.Name = "tsmLinkExistingModel"
        Me.tsmLinkExistingModel.Size = New System.Drawing.Size(212, 22)
        Me.tsmLinkExistingModel.Text = "Link Existing Model"
        '
        'tsmCreateNewModelLink
        '
        Me.tsmCreateNewModelLink.Name = "tsmCreateNewModelLink"
        Me.tsmCreateNewModelLink.Size = New System.Drawing.Size(212, 22)
        Me.tsmCreateNewModelLink.Text = "Create New Model && Link"
        '
        'ImportModelDataLinkToolStripMenuItem
        '
        Me.ImportModelDataLinkToolStripMenuItem.Name = "ImportModelDataLinkToolStripMenuItem"
        Me.ImportModelDataLinkToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.ImportModelDataLinkToolStripMenuItem.Text = "Import Model Data && Link"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(209, 6)
        '
        'tsmCopyAllLink
        '
        Me.tsmCopyAllLink.Name = "tsmCopyAllLink"
        Me.tsmCopyAllLink.Size = New System.Drawing.Size(212, 22)
        Me.tsmCopyAllLink.Text = "Copy All Link"
        Me.tsmCopyAllLink.Visible = False
        '
        'tsmPastAllLink
        '
        Me.tsmPastAllLink.Name = "tsmPastAllLink"
        Me.tsmPastAllLink.Size = New System.Drawing.Size(212, 22)
        Me.tsmPastAllLink.Text = "Past All Link"
        Me.tsmPastAllLink.Visible = False
        '
        'tsmDeleteLink
        '
        Me.tsmDeleteLink.Name = "tsmDeleteLink"
        Me.tsmDeleteLink.Size = New System.Drawing.Size(212, 22)
        Me.tsmDeleteLink.Text = "Delete Link"
        '
        'SymbolLibraryUI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.Controls.Add(Me.SplitContnrMain)
        Me.Name = "SymbolLibraryUI"
        Me.Size = New System.Drawing.Size(1024, 426)
        Me.SplitContnrMain.Panel1.ResumeLayout(False)
        Me.SplitContnrMain.Panel2.ResumeLayout(False)
        CType(Me.SplitContnrMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContnrMain.ResumeLayout(False)
        Me.SplitContnrLibSearch.Panel1.ResumeLayout(False)
        Me.SplitContnrLibSearch.Panel2.ResumeLayout(False)
        CType(Me.SplitContnrLibSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContnrLibSearch.ResumeLayout(False)
        Me.SplitContainerSearchOptions.Panel1.ResumeLayout(False)
        Me.SplitContainerSearchOptions.Panel1.PerformLayout()
        Me.SplitContainerSearchOptions.Panel2.ResumeLayout(False)
        Me.SplitContainerSearchOptions.Panel2.PerformLayout()
        CType(Me.SplitContainerSearchOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerSearchOptions.ResumeLayout(False)
        Me.PanelLibrary.ResumeLayout(False)
        Me.PanelLibrary.PerformLayout()
        Me.tbFolders.ResumeLayout(False)
        Me.tbFolders.PerformLayout()
        Me.SplitContainerListView.Panel1.ResumeLayout(False)
        Me.SplitContainerListView.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerListView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerListView.ResumeLayout(False)
        Me.PanelListView.ResumeLayout(False)
        Me.PanelManageSymbolNote.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tbSymols.ResumeLayout(False)
        Me.tbSymols.PerformLayout()
        Me.SplitContainerLinkedModels.Panel1.ResumeLayout(False)
        Me.SplitContainerLinkedModels.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerLinkedModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerLinkedModels.ResumeLayout(False)
        CType(Me.dgvLinkedModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCompWHeader.ResumeLayout(False)
        Me.PanelCompWHeader.PerformLayout()
        Me.tbLinkedModels.ResumeLayout(False)
        Me.tbLinkedModels.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ContextMenuFolder.ResumeLayout(False)
        Me.ContextMenuSymbols.ResumeLayout(False)
        Me.ContextMenuLinkedModels.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
