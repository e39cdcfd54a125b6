Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControls()
        ' Designer-generated layout, marked DebuggerStepThrough so the debugger steps over it.
        ' Every control is created first, then configured, then added to its parent, and the
        ' layout that SuspendLayout holds back runs only at the end.
        Me._components = New System.ComponentModel.Container
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.SixthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SeventhMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecondSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ReplaceMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectNoneMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectInvertMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ThirdMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FourthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchOptionsGroup = New System.Windows.Forms.GroupBox
        Me.ResultsList = New System.Windows.Forms.ListView
        Me.FileNameColumn = New System.Windows.Forms.ColumnHeader
        Me.SizeColumn = New System.Windows.Forms.ColumnHeader
        Me.NameColumnHeader = New System.Windows.Forms.ColumnHeader
        ' Components given _components are added to that container. Controls are owned instead
        ' through the Controls collections they are added to.
        Me.ResultsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.FifthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FirstSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.NinthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TenthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.EleventhMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TwelfthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ThirdSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.CopyFileNameMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyFilePathMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopySeparator = New System.Windows.Forms.ToolStripSeparator
        Me.EighthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyPathMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IconList = New System.Windows.Forms.ImageList(Me._components)
        Me.CountLabel = New System.Windows.Forms.Label
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.MainDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.FirstMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecondMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.FourteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ThirteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ViewErrorsSplitButton = New System.Windows.Forms.ToolStripSplitButton
        Me.ClearErrorsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusLinkLabel = New System.Windows.Forms.ToolStripLabel
        Me.ReplaceGroup = New System.Windows.Forms.GroupBox
        Me.SelectionOnlyCheckBox = New System.Windows.Forms.CheckBox
        Me.SecondCheckBox = New System.Windows.Forms.CheckBox
        Me.OptionCheckBox = New System.Windows.Forms.CheckBox
        Me.SearchTextBox = New System.Windows.Forms.TextBox
        Me.FolderTextBox = New System.Windows.Forms.TextBox
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.FolderLabel = New System.Windows.Forms.Label
        Me.FolderGroup = New System.Windows.Forms.GroupBox
        Me.ReplaceButton = New System.Windows.Forms.Button
        Me.HelpLabel = New System.Windows.Forms.Label
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.SearchProgress = New System.Windows.Forms.ProgressBar
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        ' SuspendLayout keeps each container from re-laying out its children after every property
        ' set below. Each call is matched by a ResumeLayout at the end of the method, and a
        ' missing match leaves that container's layout frozen.
        Me.MainMenu.SuspendLayout()
        Me.SearchOptionsGroup.SuspendLayout()
        Me.ResultsContextMenu.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.ReplaceGroup.SuspendLayout()
        Me.FolderGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenuItem, Me.OpenMenuItem, Me.ThirdMenuItem, Me.AboutMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        ' The Name string, not the field name, is the key for lookups by name such as
        ' Controls.Find. Several Name values in this form differ from their fields.
        Me.MainMenu.Name = "mnuMnu"
        Me.MainMenu.Size = New System.Drawing.Size(504, 24)
        Me.MainMenu.TabIndex = 0
        Me.MainMenu.Text = "mnuMnu"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SixthMenuItem, Me.SeventhMenuItem, Me.SecondSeparator, Me.ReplaceMenuItem})
        Me.FileMenu.Name = "mnuFile"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        Me.FileMenu.Text = "&File"
        '
        'SixthMenuItem
        '
        Me.SixthMenuItem.Name = "mnuFNew"
        Me.SixthMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.SixthMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SixthMenuItem.Text = "New &Folder Replace"
        '
        'SeventhMenuItem
        '
        Me.SeventhMenuItem.Name = "mnuFNewProfile"
        Me.SeventhMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.SeventhMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SeventhMenuItem.Text = "New R&eplace Template"
        '
        'SecondSeparator
        '
        Me.SecondSeparator.Name = "mnuFSeparator"
        Me.SecondSeparator.Size = New System.Drawing.Size(180, 6)
        '
        'ReplaceMenuItem
        '
        Me.ReplaceMenuItem.Name = "mnuFSave"
        Me.ReplaceMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ReplaceMenuItem.Text = "&Save Replace stuff into List"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllMenuItem, Me.SelectNoneMenuItem, Me.SelectInvertMenuItem})
        Me.EditMenuItem.Name = "mnuEdit"
        Me.EditMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditMenuItem.Text = "&Edit"
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Name = "mnuESelectAll"
        ' Menu shortcut keys are processed by the form before the focused control handles the key.
        ' Ctrl+A pressed inside the text boxes therefore reaches this item.
        Me.SelectAllMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllMenuItem.Text = "Select &All Files"
        '
        'SelectNoneMenuItem
        '
        Me.SelectNoneMenuItem.Name = "mnuEInvert"
        Me.SelectNoneMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.SelectNoneMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectNoneMenuItem.Text = "&Invert Selected Files"
        '
        'SelectInvertMenuItem
        '
        Me.SelectInvertMenuItem.Enabled = False
        Me.SelectInvertMenuItem.Name = "mnuEDelete"
        Me.SelectInvertMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.SelectInvertMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectInvertMenuItem.Text = "Delete &Items"
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitMenuItem})
        Me.OpenMenuItem.Name = "mnuView"
        Me.OpenMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.OpenMenuItem.Text = "&View"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "mnuVExplorer"
        Me.ExitMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ExitMenuItem.Text = "Explorer &Toolbar"
        '
        'ThirdMenuItem
        '
        Me.ThirdMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FourthMenuItem})
        Me.ThirdMenuItem.Name = "mnuEAbout"
        Me.ThirdMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ThirdMenuItem.Text = "Abo&ut"
        '
        'FourthMenuItem
        '
        Me.FourthMenuItem.Name = "mnuAbout"
        Me.FourthMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.FourthMenuItem.Text = "About the Dev"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutMenuItem.Text = "&Help"
        '
        'SearchOptionsGroup
        '
        Me.SearchOptionsGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchOptionsGroup.Controls.Add(Me.ResultsList)
        Me.SearchOptionsGroup.Controls.Add(Me.CountLabel)
        Me.SearchOptionsGroup.Controls.Add(Me.ToolBar)
        ' 27 places the group just under the 24-pixel menu strip.
        Me.SearchOptionsGroup.Location = New System.Drawing.Point(12, 27)
        Me.SearchOptionsGroup.Name = "pnlFilesFolders"
        Me.SearchOptionsGroup.Padding = New System.Windows.Forms.Padding(3, 3, 3, 4)
        ' Only this group is anchored to both top and bottom, so a change in form height goes to
        ' the file list. The two lower groups are anchored Bottom and move with the bottom edge.
        Me.SearchOptionsGroup.Size = New System.Drawing.Size(481, 160)
        Me.SearchOptionsGroup.TabIndex = 1
        Me.SearchOptionsGroup.TabStop = False
        Me.SearchOptionsGroup.Text = "Files/Folders"
        '
        'ResultsList
        '
        Me.ResultsList.AllowDrop = True
        ' Column order fixes the subitem indexes. 0 is the file name, 1 the size and 2 the folder,
        ' so code that fills items must add subitems in this same order.
        Me.ResultsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FileNameColumn, Me.SizeColumn, Me.NameColumnHeader})
        ' Assigning the strip here makes a right-click on the list open it, with no click handler
        ' needed.
        Me.ResultsList.ContextMenuStrip = Me.ResultsContextMenu
        ' Docking runs from the last control in a container's Controls collection to the first.
        ' ToolBar was added last, so it takes the top strip (ToolStrip docks Top by default).
        ' CountLabel docks Top under it. ResultsList was added first, so it fills whatever is
        ' left. Reordering the Controls.Add calls changes which control gets which space.
        Me.ResultsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsList.FullRowSelect = True
        ' With HideSelection False, selected rows stay highlighted while focus is on a menu or
        ' button. This lets the user see which files the context-menu commands will act on.
        Me.ResultsList.HideSelection = False
        ' 42 = CountLabel's top 41 + its height 1, so the list starts right under the one-pixel
        ' rule.
        Me.ResultsList.Location = New System.Drawing.Point(3, 42)
        Me.ResultsList.Name = "ResultsList"
        ' Each item's ToolTipText is shown when the pointer rests on that row.
        Me.ResultsList.ShowItemToolTips = True
        ' Dock Fill overrides this size. The numbers still match the docked result: width 475 =
        ' 481 - 3 - 3 padding, and height 114 = 160 - 42 - 4 bottom padding.
        Me.ResultsList.Size = New System.Drawing.Size(475, 114)
        ' In Details view, items draw their icons from SmallImageList by index or key into
        ' IconList.
        Me.ResultsList.SmallImageList = Me.IconList
        Me.ResultsList.TabIndex = 10
        Me.ResultsList.UseCompatibleStateImageBehavior = False
        Me.ResultsList.View = System.Windows.Forms.View.Details
        '
        'FileNameColumn
        '
        Me.FileNameColumn.Text = "File Name"
        Me.FileNameColumn.Width = 200
        '
        'SizeColumn
        '
        Me.SizeColumn.Text = "Size"
        Me.SizeColumn.Width = 90
        '
        'NameColumnHeader
        '
        Me.NameColumnHeader.Text = "Folder"
        Me.NameColumnHeader.Width = 150
        '
        'ResultsContextMenu
        '
        Me.ResultsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FifthMenuItem, Me.FirstSeparator, Me.NinthMenuItem, Me.TenthMenuItem, Me.ContextSeparator, Me.EleventhMenuItem, Me.TwelfthMenuItem, Me.ThirdSeparator, Me.CopyFileNameMenuItem, Me.CopyFilePathMenuItem, Me.CopySeparator, Me.EighthMenuItem, Me.CopyPathMenuItem})
        Me.ResultsContextMenu.Name = "ResultsContextMenu"
        ' 226 = 9 items x 22 + 4 separators x 6 + 4. The strip autosizes, so adding or removing
        ' items changes this at run time.
        Me.ResultsContextMenu.Size = New System.Drawing.Size(182, 226)
        '
        'FifthMenuItem
        '
        Me.FifthMenuItem.Image = Icons.y()
        Me.FifthMenuItem.Name = "FifthMenuItem"
        Me.FifthMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.FifthMenuItem.Text = "&Add Files..."
        '
        'FirstSeparator
        '
        Me.FirstSeparator.Name = "FirstSeparator"
        Me.FirstSeparator.Size = New System.Drawing.Size(178, 6)
        '
        'NinthMenuItem
        '
        Me.NinthMenuItem.Image = Icons.ac()
        Me.NinthMenuItem.Name = "NinthMenuItem"
        Me.NinthMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.NinthMenuItem.Text = "Select &All"
        Me.NinthMenuItem.ToolTipText = "Select all files in the list"
        '
        'TenthMenuItem
        '
        Me.TenthMenuItem.Image = Icons.oy()
        Me.TenthMenuItem.Name = "TenthMenuItem"
        Me.TenthMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.TenthMenuItem.Text = "&Invert Selection"
        Me.TenthMenuItem.ToolTipText = "Invert the selection"
        '
        'ContextSeparator
        '
        Me.ContextSeparator.Name = "ContextSeparator"
        Me.ContextSeparator.Size = New System.Drawing.Size(178, 6)
        '
        'EleventhMenuItem
        '
        Me.EleventhMenuItem.Image = Icons.ab()
        Me.EleventhMenuItem.Name = "EleventhMenuItem"
        Me.EleventhMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.EleventhMenuItem.Text = "&Remove Selected"
        '
        'TwelfthMenuItem
        '
        Me.TwelfthMenuItem.Image = Icons.af()
        Me.TwelfthMenuItem.Name = "TwelfthMenuItem"
        Me.TwelfthMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.TwelfthMenuItem.Text = "&Clear List"
        '
        'ThirdSeparator
        '
        Me.ThirdSeparator.Name = "ThirdSeparator"
        Me.ThirdSeparator.Size = New System.Drawing.Size(178, 6)
        '
        'CopyFileNameMenuItem
        '
        Me.CopyFileNameMenuItem.Name = "CopyFileNameMenuItem"
        Me.CopyFileNameMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.CopyFileNameMenuItem.Text = "Copy File &Name"
        Me.CopyFileNameMenuItem.ToolTipText = "Copy the selected file names"
        '
        'CopyFilePathMenuItem
        '
        Me.CopyFilePathMenuItem.Name = "CopyFilePathMenuItem"
        Me.CopyFilePathMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.CopyFilePathMenuItem.Text = "Copy File &Path"
        Me.CopyFilePathMenuItem.ToolTipText = "Copy the selected file paths"
        '
        'CopySeparator
        '
        Me.CopySeparator.Name = "CopySeparator"
        Me.CopySeparator.Size = New System.Drawing.Size(178, 6)
        '
        'EighthMenuItem
        '
        Me.EighthMenuItem.Image = Icons.aa()
        Me.EighthMenuItem.Name = "EighthMenuItem"
        Me.EighthMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.EighthMenuItem.Text = "Profile Editor"
        Me.EighthMenuItem.ToolTipText = "Open the profile editor"
        '
        'CopyPathMenuItem
        '
        Me.CopyPathMenuItem.Image = Icons.aa()
        Me.CopyPathMenuItem.Name = "CopyPathMenuItem"
        Me.CopyPathMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.CopyPathMenuItem.Text = "Copy &Folder Path"
        '
        'IconList
        '
        Me.IconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IconList.ImageSize = New System.Drawing.Size(16, 16)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        '
        'CountLabel
        '
        Me.CountLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.CountLabel.Location = New System.Drawing.Point(3, 41)
        Me.CountLabel.Name = "pnlSeperator"
        ' The height of 1 is the whole visible line. Any extra height here is taken from the list
        ' below it, because the list fills what remains.
        Me.CountLabel.Size = New System.Drawing.Size(475, 1)
        Me.CountLabel.TabIndex = 4
        '
        'ToolBar
        '
        Me.ToolBar.BackColor = System.Drawing.Color.Transparent
        Me.ToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainDropDownButton, Me.OptionsDropDownButton, Me.MenuSeparator, Me.ViewErrorsSplitButton, Me.MenuSeparator1, Me.StatusLinkLabel})
        Me.ToolBar.Location = New System.Drawing.Point(3, 16)
        Me.ToolBar.Name = "tlsTB"
        ' With this False, the ToolTipText set on the toolbar buttons below is not shown on hover.
        Me.ToolBar.ShowItemToolTips = False
        Me.ToolBar.Size = New System.Drawing.Size(475, 25)
        Me.ToolBar.TabIndex = 0
        Me.ToolBar.Text = "ToolStrip1"
        '
        'MainDropDownButton
        '
        Me.MainDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FirstMenuItem, Me.SecondMenuItem})
        Me.MainDropDownButton.Image = Icons.z()
        ' Pixels of exactly this color in the button image are drawn transparent.
        Me.MainDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MainDropDownButton.Name = "mnuTNew"
        Me.MainDropDownButton.Size = New System.Drawing.Size(58, 22)
        Me.MainDropDownButton.Text = "New"
        Me.MainDropDownButton.ToolTipText = "Add File(s)"
        '
        'FirstMenuItem
        '
        Me.FirstMenuItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstMenuItem.Name = "mnuTNewProfile"
        Me.FirstMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.FirstMenuItem.Text = "New profile"
        '
        'SecondMenuItem
        '
        Me.SecondMenuItem.Name = "mnuTNewReplaceTemplate"
        Me.SecondMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.SecondMenuItem.Text = "New template"
        '
        'OptionsDropDownButton
        '
        Me.OptionsDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FourteenthMenuItem, Me.ThirteenthMenuItem})
        Me.OptionsDropDownButton.Image = Icons.aa()
        Me.OptionsDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OptionsDropDownButton.Name = "mnuTViewEditor"
        Me.OptionsDropDownButton.Size = New System.Drawing.Size(79, 22)
        Me.OptionsDropDownButton.Text = "View/Edit"
        Me.OptionsDropDownButton.ToolTipText = "View or Edit Profiles"
        '
        'FourteenthMenuItem
        '
        Me.FourteenthMenuItem.Name = "mnuTVExplorer"
        Me.FourteenthMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.FourteenthMenuItem.Text = "Replace List"
        '
        'ThirteenthMenuItem
        '
        Me.ThirteenthMenuItem.Name = "mnuTVEditor"
        Me.ThirteenthMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ThirteenthMenuItem.Text = "Profile Editor"
        '
        'MenuSeparator
        '
        Me.MenuSeparator.Name = "TSEP"
        Me.MenuSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ViewErrorsSplitButton
        '
        Me.ViewErrorsSplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearErrorsMenuItem})
        ' The split button starts disabled, and while it is disabled its drop-down item cannot be
        ' reached either.
        Me.ViewErrorsSplitButton.Enabled = False
        Me.ViewErrorsSplitButton.Image = Icons.ad()
        Me.ViewErrorsSplitButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ViewErrorsSplitButton.Name = "mnuTAvtions"
        Me.ViewErrorsSplitButton.Size = New System.Drawing.Size(97, 22)
        Me.ViewErrorsSplitButton.Text = "Actions"
        '
        'ClearErrorsMenuItem
        '
        Me.ClearErrorsMenuItem.Name = "mnuTAInsAndRep"
        Me.ClearErrorsMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.ClearErrorsMenuItem.Text = "Start Replace"
        '
        'MenuSeparator1
        '
        Me.MenuSeparator1.Name = "ToolStripSeparator1"
        Me.MenuSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'StatusLinkLabel
        '
        Me.StatusLinkLabel.ForeColor = System.Drawing.Color.Blue
        Me.StatusLinkLabel.IsLink = True
        Me.StatusLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.StatusLinkLabel.Name = "tlsSites"
        Me.StatusLinkLabel.Size = New System.Drawing.Size(83, 22)
        Me.StatusLinkLabel.Text = "Dev's Blog"
        ' Setting the visited color equal to ForeColor keeps the link looking the same after it is
        ' clicked.
        Me.StatusLinkLabel.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'ReplaceGroup
        '
        Me.ReplaceGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReplaceGroup.Controls.Add(Me.SelectionOnlyCheckBox)
        Me.ReplaceGroup.Controls.Add(Me.SecondCheckBox)
        Me.ReplaceGroup.Controls.Add(Me.OptionCheckBox)
        Me.ReplaceGroup.Controls.Add(Me.SearchTextBox)
        Me.ReplaceGroup.Controls.Add(Me.FolderTextBox)
        Me.ReplaceGroup.Controls.Add(Me.StatusLabel)
        Me.ReplaceGroup.Controls.Add(Me.FolderLabel)
        ' 193 = 27 + 160 + 6 gap below the Files/Folders group.
        Me.ReplaceGroup.Location = New System.Drawing.Point(12, 193)
        Me.ReplaceGroup.Name = "pnlOptions"
        Me.ReplaceGroup.Size = New System.Drawing.Size(481, 222)
        Me.ReplaceGroup.TabIndex = 2
        Me.ReplaceGroup.TabStop = False
        Me.ReplaceGroup.Text = "Options"
        '
        'SelectionOnlyCheckBox
        '
        Me.SelectionOnlyCheckBox.AutoSize = True
        Me.SelectionOnlyCheckBox.Location = New System.Drawing.Point(98, 195)
        Me.SelectionOnlyCheckBox.Name = "chkCase"
        Me.SelectionOnlyCheckBox.Size = New System.Drawing.Size(94, 17)
        Me.SelectionOnlyCheckBox.TabIndex = 24
        Me.SelectionOnlyCheckBox.Text = "Match &Case"
        ' Tooltips are attached through the HelpToolTip extender, not through a property on the
        ' check box, so renaming or replacing the check box needs this call kept.
        Me.HelpToolTip.SetToolTip(Me.SelectionOnlyCheckBox, "This option considers the original letter cases when finding words.")
        Me.SelectionOnlyCheckBox.UseVisualStyleBackColor = True
        '
        'SecondCheckBox
        '
        Me.SecondCheckBox.AutoSize = True
        Me.SecondCheckBox.Location = New System.Drawing.Point(198, 195)
        Me.SecondCheckBox.Name = "chkNC"
        Me.SecondCheckBox.Size = New System.Drawing.Size(89, 17)
        Me.SecondCheckBox.TabIndex = 23
        Me.SecondCheckBox.Text = "Match &ALL"
        Me.HelpToolTip.SetToolTip(Me.SecondCheckBox, "Replace All instances of Strings included in Replace List")
        Me.SecondCheckBox.UseVisualStyleBackColor = True
        '
        'OptionCheckBox
        '
        Me.OptionCheckBox.AutoSize = True
        Me.OptionCheckBox.Location = New System.Drawing.Point(9, 195)
        Me.OptionCheckBox.Name = "chkAR"
        Me.OptionCheckBox.Size = New System.Drawing.Size(83, 17)
        Me.OptionCheckBox.TabIndex = 22
        Me.OptionCheckBox.Text = "Alphabetic &T"
        ' The tip is joined from two literals with & _. It holds right-to-left and non-Latin
        ' characters, so this file must stay in an encoding that keeps them.
        Me.HelpToolTip.SetToolTip(Me.OptionCheckBox, "Enable this when using foreign language words like  لك أنـــــا or test してすみません" & _
        "I will parse it ")
        Me.OptionCheckBox.UseVisualStyleBackColor = True
        '
        'SearchTextBox
        '
        Me.SearchTextBox.AcceptsReturn = True
        Me.SearchTextBox.AcceptsTab = True
        Me.SearchTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchTextBox.Location = New System.Drawing.Point(9, 34)
        ' Multiline is needed for the height of 66 to apply, because a single-line TextBox keeps a
        ' height set by its font.
        Me.SearchTextBox.Multiline = True
        Me.SearchTextBox.Name = "txtExts"
        Me.SearchTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.SearchTextBox.Size = New System.Drawing.Size(464, 66)
        Me.SearchTextBox.TabIndex = 11
        ' The horizontal scroll bar from ScrollBars Both appears only while WordWrap is False, so
        ' long entries scroll instead of wrapping.
        Me.SearchTextBox.WordWrap = False
        '
        'FolderTextBox
        '
        Me.FolderTextBox.AcceptsReturn = True
        Me.FolderTextBox.AcceptsTab = True
        Me.FolderTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FolderTextBox.Location = New System.Drawing.Point(9, 121)
        Me.FolderTextBox.Multiline = True
        Me.FolderTextBox.Name = "txtExc"
        Me.FolderTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.FolderTextBox.Size = New System.Drawing.Size(464, 66)
        Me.FolderTextBox.TabIndex = 21
        Me.FolderTextBox.WordWrap = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(6, 105)
        Me.StatusLabel.Name = "lblEx"
        Me.StatusLabel.Size = New System.Drawing.Size(72, 13)
        Me.StatusLabel.TabIndex = 12
        Me.StatusLabel.Text = "E&xcude Files:"
        '
        'FolderLabel
        '
        Me.FolderLabel.AutoSize = True
        Me.FolderLabel.Location = New System.Drawing.Point(6, 18)
        Me.FolderLabel.Name = "lblExt"
        Me.FolderLabel.Size = New System.Drawing.Size(62, 13)
        ' A label's & mnemonic moves focus to the next selectable control after the label's
        ' TabIndex. The TabIndex values in this group therefore decide which text box each Alt+key
        ' reaches.
        Me.FolderLabel.TabIndex = 10
        Me.FolderLabel.Text = "&Exclude Ext:"
        '
        'FolderGroup
        '
        Me.FolderGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FolderGroup.Controls.Add(Me.ReplaceButton)
        Me.FolderGroup.Controls.Add(Me.HelpLabel)
        Me.FolderGroup.Controls.Add(Me.BrowseButton)
        Me.FolderGroup.Controls.Add(Me.SearchProgress)
        ' 423 = 193 + 222 + 8. The group ends at 501, leaving 11 pixels of the 512-pixel client
        ' height.
        Me.FolderGroup.Location = New System.Drawing.Point(12, 423)
        Me.FolderGroup.Name = "pnlReplace"
        Me.FolderGroup.Size = New System.Drawing.Size(481, 78)
        Me.FolderGroup.TabIndex = 3
        Me.FolderGroup.TabStop = False
        Me.FolderGroup.Text = "Replace"
        '
        'ReplaceButton
        '
        Me.ReplaceButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReplaceButton.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReplaceButton.ForeColor = System.Drawing.Color.DarkRed
        Me.ReplaceButton.Location = New System.Drawing.Point(83, 17)
        Me.ReplaceButton.Name = "btnReplace"
        Me.ReplaceButton.Size = New System.Drawing.Size(71, 25)
        Me.ReplaceButton.TabIndex = 32
        Me.ReplaceButton.Text = "Replace"
        Me.ReplaceButton.UseVisualStyleBackColor = True
        '
        'HelpLabel
        '
        Me.HelpLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ' The label starts with no Text, so AutoSize gives it width 0. It grows when code sets
        ' Text.
        Me.HelpLabel.AutoSize = True
        Me.HelpLabel.Location = New System.Drawing.Point(160, 23)
        Me.HelpLabel.Name = "lblText"
        Me.HelpLabel.Size = New System.Drawing.Size(0, 13)
        Me.HelpLabel.TabIndex = 7
        '
        'BrowseButton
        '
        Me.BrowseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BrowseButton.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton.ForeColor = System.Drawing.Color.DarkBlue
        Me.BrowseButton.Location = New System.Drawing.Point(6, 17)
        Me.BrowseButton.Name = "btnFind"
        Me.BrowseButton.Size = New System.Drawing.Size(71, 25)
        Me.BrowseButton.TabIndex = 31
        Me.BrowseButton.Text = "Find Files"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'SearchProgress
        '
        Me.SearchProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchProgress.Location = New System.Drawing.Point(6, 48)
        Me.SearchProgress.Name = "prbFind"
        Me.SearchProgress.Size = New System.Drawing.Size(469, 23)
        ' PerformStep adds 1 each call. With the default Minimum 0 and Maximum 100, the bar fills
        ' after 100 steps unless Maximum is changed first.
        Me.SearchProgress.Step = 1
        Me.SearchProgress.TabIndex = 5
        '
        'OpenDialog
        '
        Me.OpenDialog.Filter = "Files|*.*"
        ' With Multiselect, every chosen file is in FileNames, while FileName holds only one of
        ' them.
        Me.OpenDialog.Multiselect = True
        Me.OpenDialog.Title = "Add File(s)"
        '
        'FolderDialog
        '
        Me.FolderDialog.Description = "Select Folder"
        ' Hides the New Folder button, so the user can only pick folders that already exist.
        Me.FolderDialog.ShowNewFolderButton = False
        '
        'HelpToolTip
        '
        Me.HelpToolTip.AutoPopDelay = 30000
        Me.HelpToolTip.InitialDelay = 500
        Me.HelpToolTip.IsBalloon = True
        Me.HelpToolTip.ReshowDelay = 100
        Me.HelpToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        ' A balloon shows its ToolTipIcon only when ToolTipTitle is non-empty. Clearing the title
        ' also drops the Info icon.
        Me.HelpToolTip.ToolTipTitle = "Info"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 512)
        Me.Controls.Add(Me.SearchOptionsGroup)
        Me.Controls.Add(Me.FolderGroup)
        Me.Controls.Add(Me.MainMenu)
        Me.Controls.Add(Me.ReplaceGroup)
        ' MainMenuStrip marks this strip as the form's main menu for Alt-key activation and menu
        ' merging.
        Me.MainMenuStrip = Me.MainMenu
        ' MinimumSize is the outer window size, borders included. A width of 512 against a client
        ' width of 504 leaves the window no narrower than its design width.
        Me.MinimumSize = New System.Drawing.Size(512, 500)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Finder and Replacer"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.SearchOptionsGroup.ResumeLayout(False)
        Me.SearchOptionsGroup.PerformLayout()
        Me.ResultsContextMenu.ResumeLayout(False)
        ' ResumeLayout(False) skips the immediate layout, and the PerformLayout that follows runs
        ' it once after all items are set.
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.ReplaceGroup.ResumeLayout(False)
        Me.ReplaceGroup.PerformLayout()
        Me.FolderGroup.ResumeLayout(False)
        Me.FolderGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new instance to one moves any Handles-bound
    ''' handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectNoneMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectInvertMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchOptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ResultsList As System.Windows.Forms.ListView
    Friend WithEvents FileNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SizeColumn As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Context menu Strip that will be attached to the ListView control
    ''' </summary>
    ''' <remarks></remarks>
    Friend WithEvents ResultsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyFileNameMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyFilePathMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopySeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyPathMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Image List that will store the icons of the items in the ListView
    ''' </summary>
    ''' <remarks></remarks>
    Friend WithEvents IconList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Label used to separate the Toolbar from the items in the ListView Control
    ''' In the Files/Folder GroupBox
    ''' </summary>
    ''' <remarks></remarks>
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Tool Strip With Buttons That Reflect the choice in the menu strip
    ''' Ia toolbar so tha user can access easily
    ''' </summary>
    ''' <remarks></remarks>
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' Basically a blank space. Not even needed but made it look more..... UghH
    ''' </summary>
    ''' <remarks></remarks>
    Friend WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewErrorsSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ClearErrorsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusLinkLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ReplaceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SelectionOnlyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FolderLabel As System.Windows.Forms.Label
    Friend WithEvents FolderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ReplaceButton As System.Windows.Forms.Button
    Friend WithEvents HelpLabel As System.Windows.Forms.Label
    Friend WithEvents SearchProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog

End Class
