' Builds the main window of a file find-and-replace tool. It has a menu bar, a Files/Folders group
' with a toolbar above a details-view list and its right-click menu, an Options group with two
' multiline text boxes and three check boxes, and a Replace group with two buttons, a status label
' and a progress bar. InitializeControls first creates the objects and suspends layout on each
' container. It then sets properties and nests controls, and finally resumes layout from the
' innermost containers out to the form. The WithEvents fields let Handles clauses bind to these
' controls by field name, while many Name strings set here differ from those field names.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControls()
        ' Components built with Me._components (the context menu, the image list and the tooltip)
        ' register in this container, so disposing the container disposes all three together;
        ' controls are owned instead through the Controls collections they are added to.
        Me._components = New System.ComponentModel.Container
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.FileAddFolderMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileAddFilesMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecondSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InvertSelectionMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveSelectedMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.CenterScreenMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FilesGroup = New System.Windows.Forms.GroupBox
        Me.ResultsList = New System.Windows.Forms.ListView
        Me.FileNameColumn = New System.Windows.Forms.ColumnHeader
        Me.CountColumn = New System.Windows.Forms.ColumnHeader
        Me.FolderColumn = New System.Windows.Forms.ColumnHeader
        Me.ResultsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ContextAddFilesMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FirstSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ContextSelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextInvertSelectionMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ContextRemoveSelectedMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearListMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ThirdSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.CopyFileNameMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyFilePathMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopySeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ContextEditorMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyFolderPathMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IconList = New System.Windows.Forms.ImageList(Me._components)
        Me.SeparatorLabel = New System.Windows.Forms.Label
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.AddDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolBarAddFilesMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBarAddFolderMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBarEditorMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ViewErrorsSplitButton = New System.Windows.Forms.ToolStripSplitButton
        Me.ClearErrorsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.FilterLinkLabel = New System.Windows.Forms.ToolStripLabel
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.SelectionOnlyCheckBox = New System.Windows.Forms.CheckBox
        Me.PostFilterCheckBox = New System.Windows.Forms.CheckBox
        Me.MatchCaseCheckBox = New System.Windows.Forms.CheckBox
        Me.SearchTextBox = New System.Windows.Forms.TextBox
        Me.ReplaceTextBox = New System.Windows.Forms.TextBox
        Me.ReplaceLabel = New System.Windows.Forms.Label
        Me.FindLabel = New System.Windows.Forms.Label
        Me.ProcessGroup = New System.Windows.Forms.GroupBox
        Me.ReplaceButton = New System.Windows.Forms.Button
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.FindButton = New System.Windows.Forms.Button
        Me.SearchProgress = New System.Windows.Forms.ProgressBar
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        ' Each SuspendLayout here is matched by a ResumeLayout at the end, so the many Location,
        ' Size and Dock assignments below queue no layout passes until every control is
        ' configured.
        Me.MainMenu.SuspendLayout()
        Me.FilesGroup.SuspendLayout()
        Me.ResultsContextMenu.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.ProcessGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenuItem, Me.ViewMenu, Me.ToolsMenu, Me.AboutMenuItem})
        ' The items just added run left to right on the bar: File, Edit, View, then ToolsMenu
        ' captioned "Abo&ut" and AboutMenuItem captioned "&Help".
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        ' Name strings such as "mnuMnu" are not the field names, so any lookup by Name must use
        ' these strings rather than the identifiers.
        Me.MainMenu.Name = "mnuMnu"
        ' Width 504 equals the form's ClientSize width; a MenuStrip docks Top by default, so its
        ' width follows the form at run time.
        Me.MainMenu.Size = New System.Drawing.Size(504, 24)
        Me.MainMenu.TabIndex = 0
        Me.MainMenu.Text = "mnuMnu"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileAddFolderMenuItem, Me.FileAddFilesMenuItem, Me.SecondSeparator, Me.ExitMenuItem})
        Me.FileMenu.Name = "mnuFile"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        ' The ampersand marks the next letter as the Alt access key and is not drawn, so this
        ' shows as File with F underlined; the same rule applies to every Text below that contains
        ' an ampersand.
        Me.FileMenu.Text = "&File"
        '
        'FileAddFolderMenuItem
        '
        Me.FileAddFolderMenuItem.Name = "mnuFNew"
        ' ShortcutKeys raise the item's Click even while its menu is closed, here on Ctrl+F; the
        ' menu bar already uses Ctrl+F, Ctrl+D, Ctrl+A, Ctrl+N and Ctrl+I, so a new shortcut must
        ' avoid those.
        Me.FileAddFolderMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FileAddFolderMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.FileAddFolderMenuItem.Text = "New &Folder Replace"
        '
        'FileAddFilesMenuItem
        '
        Me.FileAddFilesMenuItem.Name = "mnuFNewProfile"
        Me.FileAddFilesMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.FileAddFilesMenuItem.Size = New System.Drawing.Size(183, 22)
        ' The caption is "New R&eplace Template", so pressing E inside the open File menu picks
        ' this item.
        Me.FileAddFilesMenuItem.Text = "New R&eplace Template"
        '
        'SecondSeparator
        '
        Me.SecondSeparator.Name = "mnuFSeparator"
        Me.SecondSeparator.Size = New System.Drawing.Size(180, 6)
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "mnuFSave"
        Me.ExitMenuItem.Size = New System.Drawing.Size(183, 22)
        ' This field named ExitMenuItem is captioned "&Save Replace stuff into List"; go by its
        ' caption and its Click handling, not the field name.
        Me.ExitMenuItem.Text = "&Save Replace stuff into List"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllMenuItem, Me.InvertSelectionMenuItem, Me.RemoveSelectedMenuItem})
        Me.EditMenuItem.Name = "mnuEdit"
        Me.EditMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditMenuItem.Text = "&Edit"
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Name = "mnuESelectAll"
        Me.SelectAllMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllMenuItem.Text = "Select &All Files"
        '
        'InvertSelectionMenuItem
        '
        Me.InvertSelectionMenuItem.Name = "mnuEInvert"
        Me.InvertSelectionMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.InvertSelectionMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.InvertSelectionMenuItem.Text = "&Invert Selected Files"
        '
        'RemoveSelectedMenuItem
        '
        Me.RemoveSelectedMenuItem.Enabled = False
        Me.RemoveSelectedMenuItem.Name = "mnuEDelete"
        Me.RemoveSelectedMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.RemoveSelectedMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RemoveSelectedMenuItem.Text = "Delete &Items"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CenterScreenMenuItem})
        Me.ViewMenu.Name = "mnuView"
        Me.ViewMenu.Size = New System.Drawing.Size(44, 20)
        Me.ViewMenu.Text = "&View"
        '
        'CenterScreenMenuItem
        '
        Me.CenterScreenMenuItem.Name = "mnuVExplorer"
        Me.CenterScreenMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.CenterScreenMenuItem.Text = "Explorer &Toolbar"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsMenuItem})
        ' The top-level item is captioned "Abo&ut" and its one entry, OptionsMenuItem, reads
        ' "About the Dev", while the "&Help" item at the end of the bar has no drop-down entries.
        Me.ToolsMenu.Name = "mnuEAbout"
        Me.ToolsMenu.Size = New System.Drawing.Size(48, 20)
        Me.ToolsMenu.Text = "Abo&ut"
        '
        'OptionsMenuItem
        '
        Me.OptionsMenuItem.Name = "mnuAbout"
        Me.OptionsMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.OptionsMenuItem.Text = "About the Dev"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutMenuItem.Text = "&Help"
        '
        'FilesGroup
        '
        Me.FilesGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ' Anchored on all four sides, this group keeps its 12-pixel left and 27-pixel top offsets
        ' and stretches both ways as the form resizes. The Options and Replace groups lack a Top
        ' anchor, so they keep their heights and move down, which leaves this group as the only
        ' one that absorbs extra height.
        Me.FilesGroup.Controls.Add(Me.ResultsList)
        Me.FilesGroup.Controls.Add(Me.SeparatorLabel)
        Me.FilesGroup.Controls.Add(Me.ToolBar)
        Me.FilesGroup.Location = New System.Drawing.Point(12, 27)
        Me.FilesGroup.Name = "pnlFilesFolders"
        ' Bottom padding of 4 instead of 3 leaves one more pixel below the docked list, because
        ' Fill docking stays inside the padding.
        Me.FilesGroup.Padding = New System.Windows.Forms.Padding(3, 3, 3, 4)
        Me.FilesGroup.Size = New System.Drawing.Size(481, 160)
        Me.FilesGroup.TabIndex = 1
        ' TabStop False keeps the group box itself out of the tab order, so Tab goes straight to
        ' the controls inside it.
        Me.FilesGroup.TabStop = False
        Me.FilesGroup.Text = "Files/Folders"
        '
        'ResultsList
        '
        Me.ResultsList.AllowDrop = True
        ' Column order fixes the subitem indexes. 0 is the file name, 1 the match count and 2 the folder,
        ' so code that fills items must add subitems in this same order.
        Me.ResultsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FileNameColumn, Me.CountColumn, Me.FolderColumn})
        ' Right-clicking the list opens ResultsContextMenu with no extra mouse handling.
        Me.ResultsList.ContextMenuStrip = Me.ResultsContextMenu
        ' Docking runs from the last control in a container's Controls collection to the first.
        ' ToolBar was added last, so it takes the top strip (ToolStrip docks Top by default).
        ' SeparatorLabel docks Top under it. ResultsList was added first, so it fills whatever is
        ' left. Reordering the Controls.Add calls changes which control gets which space.
        Me.ResultsList.Dock = System.Windows.Forms.DockStyle.Fill
        ' FullRowSelect lets a click on any column select the row, and HideSelection False keeps
        ' the selection highlighted while focus sits on the text boxes or buttons.
        Me.ResultsList.FullRowSelect = True
        Me.ResultsList.HideSelection = False
        ' 42 = SeparatorLabel's top 41 + its height 1, so the list starts right under the one-pixel
        ' rule.
        Me.ResultsList.Location = New System.Drawing.Point(3, 42)
        Me.ResultsList.Name = "ResultsList"
        ' ShowItemToolTips shows each ListViewItem's ToolTipText on hover; an item with empty
        ' ToolTipText shows none.
        Me.ResultsList.ShowItemToolTips = True
        ' This is a design-time size only, because Fill docking recomputes it; the numbers agree:
        ' width 481 - 3 - 3 = 475 and height 160 - 42 - 4 = 114.
        Me.ResultsList.Size = New System.Drawing.Size(475, 114)
        ' Item icons set by ImageIndex or ImageKey are drawn from IconList.
        Me.ResultsList.SmallImageList = Me.IconList
        Me.ResultsList.TabIndex = 10
        Me.ResultsList.UseCompatibleStateImageBehavior = False
        ' Column headers appear only in Details view; switching View to LargeIcon or List would
        ' hide the Size and Folder columns.
        Me.ResultsList.View = System.Windows.Forms.View.Details
        '
        'FileNameColumn
        '
        Me.FileNameColumn.Text = "File Name"
        ' Widths 200 + 90 + 150 = 440 pixels fit inside the 475-pixel list with room for a
        ' vertical scroll bar, so no horizontal scroll bar appears at the starting size.
        Me.FileNameColumn.Width = 200
        '
        'CountColumn
        '
        Me.CountColumn.Text = "Size"
        Me.CountColumn.Width = 90
        '
        'FolderColumn
        '
        Me.FolderColumn.Text = "Folder"
        Me.FolderColumn.Width = 150
        '
        'ResultsContextMenu
        '
        Me.ResultsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextAddFilesMenuItem, Me.FirstSeparator, Me.ContextSelectAllMenuItem, Me.ContextInvertSelectionMenuItem, Me.ContextSeparator, Me.ContextRemoveSelectedMenuItem, Me.ClearListMenuItem, Me.ThirdSeparator, Me.CopyFileNameMenuItem, Me.CopyFilePathMenuItem, Me.CopySeparator, Me.ContextEditorMenuItem, Me.CopyFolderPathMenuItem})
        ' The menu holds 13 entries, with separators at positions 2, 5, 8 and 11 counting from 1.
        Me.ResultsContextMenu.Name = "ResultsContextMenu"
        ' Height 226 is nine 22-pixel items (198) plus four 6-pixel separators (24) plus 4 for the
        ' border; the strip resizes itself when items change.
        Me.ResultsContextMenu.Size = New System.Drawing.Size(182, 226)
        '
        'ContextAddFilesMenuItem
        '
        Me.ContextAddFilesMenuItem.Image = Icons.AddFilesImage()
        ' The Name "FifthMenuItem" and the other ordinal Names below do not match positions in
        ' this menu, since this entry is first; treat them as plain identifiers.
        Me.ContextAddFilesMenuItem.Name = "FifthMenuItem"
        Me.ContextAddFilesMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ContextAddFilesMenuItem.Text = "&Add Files..."
        '
        'FirstSeparator
        '
        Me.FirstSeparator.Name = "FirstSeparator"
        Me.FirstSeparator.Size = New System.Drawing.Size(178, 6)
        '
        'ContextSelectAllMenuItem
        '
        Me.ContextSelectAllMenuItem.Image = Icons.SelectAllImage()
        Me.ContextSelectAllMenuItem.Name = "NinthMenuItem"
        Me.ContextSelectAllMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ContextSelectAllMenuItem.Text = "Select &All"
        ' Five entries carry ToolTipText: this one, Invert Selection, the two Copy File entries
        ' and Profile Editor.
        Me.ContextSelectAllMenuItem.ToolTipText = "Select all files in the list"
        '
        'ContextInvertSelectionMenuItem
        '
        Me.ContextInvertSelectionMenuItem.Image = Icons.InvertSelectionImage()
        Me.ContextInvertSelectionMenuItem.Name = "TenthMenuItem"
        Me.ContextInvertSelectionMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ContextInvertSelectionMenuItem.Text = "&Invert Selection"
        Me.ContextInvertSelectionMenuItem.ToolTipText = "Invert the selection"
        '
        'ContextSeparator
        '
        Me.ContextSeparator.Name = "ContextSeparator"
        Me.ContextSeparator.Size = New System.Drawing.Size(178, 6)
        '
        'ContextRemoveSelectedMenuItem
        '
        Me.ContextRemoveSelectedMenuItem.Image = Icons.RemoveSelectedImage()
        Me.ContextRemoveSelectedMenuItem.Name = "EleventhMenuItem"
        Me.ContextRemoveSelectedMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ContextRemoveSelectedMenuItem.Text = "&Remove Selected"
        '
        'ClearListMenuItem
        '
        Me.ClearListMenuItem.Image = Icons.ClearListImage()
        Me.ClearListMenuItem.Name = "TwelfthMenuItem"
        Me.ClearListMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ClearListMenuItem.Text = "&Clear List"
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
        ' In the open menu, N picks "Copy File &Name", P picks "Copy File &Path" and F picks "Copy
        ' &Folder Path".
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
        'ContextEditorMenuItem
        '
        Me.ContextEditorMenuItem.Image = Icons.EditImage()
        Me.ContextEditorMenuItem.Name = "EighthMenuItem"
        Me.ContextEditorMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ContextEditorMenuItem.Text = "Profile Editor"
        Me.ContextEditorMenuItem.ToolTipText = "Open the profile editor"
        '
        'CopyFolderPathMenuItem
        '
        Me.CopyFolderPathMenuItem.Image = Icons.EditImage()
        ' The Name "CopyPathMenuItem" differs from the field name CopyFolderPathMenuItem.
        Me.CopyFolderPathMenuItem.Name = "CopyPathMenuItem"
        Me.CopyFolderPathMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.CopyFolderPathMenuItem.Text = "Copy &Folder Path"
        '
        'IconList
        '
        Me.IconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IconList.ImageSize = New System.Drawing.Size(16, 16)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        '
        'SeparatorLabel
        '
        Me.SeparatorLabel.Dock = System.Windows.Forms.DockStyle.Top
        ' Height 1 makes this label a one-pixel rule; its top of 41 is the toolbar's top of 16
        ' plus its height of 25.
        Me.SeparatorLabel.Location = New System.Drawing.Point(3, 41)
        Me.SeparatorLabel.Name = "pnlSeperator"
        Me.SeparatorLabel.Size = New System.Drawing.Size(475, 1)
        Me.SeparatorLabel.TabIndex = 4
        '
        'ToolBar
        '
        Me.ToolBar.BackColor = System.Drawing.Color.Transparent
        ' A hidden grip stops the user from dragging the toolbar.
        Me.ToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddDropDownButton, Me.ViewDropDownButton, Me.MenuSeparator, Me.ViewErrorsSplitButton, Me.MenuSeparator1, Me.FilterLinkLabel})
        ' Top 16 places the toolbar just under the group box caption; docking overrides this value
        ' at run time.
        Me.ToolBar.Location = New System.Drawing.Point(3, 16)
        Me.ToolBar.Name = "tlsTB"
        ' With ShowItemToolTips False, the ToolTipText set on AddDropDownButton and
        ' ViewDropDownButton does not appear.
        Me.ToolBar.ShowItemToolTips = False
        Me.ToolBar.Size = New System.Drawing.Size(475, 25)
        Me.ToolBar.TabIndex = 0
        Me.ToolBar.Text = "ToolStrip1"
        '
        'AddDropDownButton
        '
        Me.AddDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarAddFilesMenuItem, Me.ToolBarAddFolderMenuItem})
        Me.AddDropDownButton.Image = Icons.AddImage()
        ' Magenta pixels in the button image are drawn as transparent.
        Me.AddDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddDropDownButton.Name = "mnuTNew"
        Me.AddDropDownButton.Size = New System.Drawing.Size(58, 22)
        Me.AddDropDownButton.Text = "New"
        Me.AddDropDownButton.ToolTipText = "Add File(s)"
        '
        'ToolBarAddFilesMenuItem
        '
        Me.ToolBarAddFilesMenuItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBarAddFilesMenuItem.Name = "mnuTNewProfile"
        Me.ToolBarAddFilesMenuItem.Size = New System.Drawing.Size(116, 22)
        ' The captions "New profile" and "New template" do not match the field names
        ' ToolBarAddFilesMenuItem and ToolBarAddFolderMenuItem.
        Me.ToolBarAddFilesMenuItem.Text = "New profile"
        '
        'ToolBarAddFolderMenuItem
        '
        Me.ToolBarAddFolderMenuItem.Name = "mnuTNewReplaceTemplate"
        Me.ToolBarAddFolderMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.ToolBarAddFolderMenuItem.Text = "New template"
        '
        'ViewDropDownButton
        '
        Me.ViewDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.ToolBarEditorMenuItem})
        Me.ViewDropDownButton.Image = Icons.EditImage()
        Me.ViewDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ViewDropDownButton.Name = "mnuTViewEditor"
        Me.ViewDropDownButton.Size = New System.Drawing.Size(79, 22)
        Me.ViewDropDownButton.Text = "View/Edit"
        Me.ViewDropDownButton.ToolTipText = "View or Edit Profiles"
        '
        'DetailsMenuItem
        '
        Me.DetailsMenuItem.Name = "mnuTVExplorer"
        Me.DetailsMenuItem.Size = New System.Drawing.Size(122, 22)
        ' The DetailsMenuItem field carries the caption "Replace List".
        Me.DetailsMenuItem.Text = "Replace List"
        '
        'ToolBarEditorMenuItem
        '
        Me.ToolBarEditorMenuItem.Name = "mnuTVEditor"
        Me.ToolBarEditorMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ToolBarEditorMenuItem.Text = "Profile Editor"
        '
        'MenuSeparator
        '
        Me.MenuSeparator.Name = "TSEP"
        ' A 6x25 separator draws as a vertical bar across the 25-pixel toolbar height.
        Me.MenuSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ViewErrorsSplitButton
        '
        Me.ViewErrorsSplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearErrorsMenuItem})
        ' The button is created disabled, which blocks both its main part and its arrow, so
        ' ClearErrorsMenuItem ("Start Replace") cannot be reached until code enables it. A split
        ' button raises ButtonClick for its main part and opens its drop-down from the arrow.
        Me.ViewErrorsSplitButton.Enabled = False
        Me.ViewErrorsSplitButton.Image = Icons.ViewErrorsImage()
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
        'FilterLinkLabel
        '
        Me.FilterLinkLabel.ForeColor = System.Drawing.Color.Blue
        ' IsLink changes only the drawing, so following the link is left to a Click handler.
        ' HoverUnderline underlines the text while the pointer is over it, and a VisitedLinkColor
        ' equal to ForeColor keeps it blue after LinkVisited is set.
        Me.FilterLinkLabel.IsLink = True
        Me.FilterLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.FilterLinkLabel.Name = "tlsSites"
        Me.FilterLinkLabel.Size = New System.Drawing.Size(83, 22)
        Me.FilterLinkLabel.Text = "Dev's Blog"
        Me.FilterLinkLabel.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ' None of these children dock, so the order of these Controls.Add calls sets only z-order,
        ' not position.
        Me.OptionsGroup.Controls.Add(Me.SelectionOnlyCheckBox)
        Me.OptionsGroup.Controls.Add(Me.PostFilterCheckBox)
        Me.OptionsGroup.Controls.Add(Me.MatchCaseCheckBox)
        Me.OptionsGroup.Controls.Add(Me.SearchTextBox)
        Me.OptionsGroup.Controls.Add(Me.ReplaceTextBox)
        Me.OptionsGroup.Controls.Add(Me.ReplaceLabel)
        Me.OptionsGroup.Controls.Add(Me.FindLabel)
        ' Top 193 is FilesGroup's top of 27 plus its height of 160 (187) plus a 6-pixel gap;
        ' Bottom, Left and Right anchors keep its height at 222 while it slides with the form's
        ' lower edge.
        Me.OptionsGroup.Location = New System.Drawing.Point(12, 193)
        Me.OptionsGroup.Name = "pnlOptions"
        Me.OptionsGroup.Size = New System.Drawing.Size(481, 222)
        Me.OptionsGroup.TabIndex = 2
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "Options"
        '
        'SelectionOnlyCheckBox
        '
        Me.SelectionOnlyCheckBox.AutoSize = True
        ' The three check boxes share y 195 at x 9, 98 and 198; TabIndex 22, 23 and 24 go to
        ' MatchCaseCheckBox at x 9, then PostFilterCheckBox at x 198, then this one at x 98.
        Me.SelectionOnlyCheckBox.Location = New System.Drawing.Point(98, 195)
        ' This field named SelectionOnlyCheckBox has the Name "chkCase" and the caption "Match
        ' &Case".
        Me.SelectionOnlyCheckBox.Name = "chkCase"
        Me.SelectionOnlyCheckBox.Size = New System.Drawing.Size(94, 17)
        Me.SelectionOnlyCheckBox.TabIndex = 24
        Me.SelectionOnlyCheckBox.Text = "Match &Case"
        ' SetToolTip stores the text inside HelpToolTip, keyed to this check box, so changing or
        ' clearing it goes through HelpToolTip rather than through a property of the check box.
        Me.HelpToolTip.SetToolTip(Me.SelectionOnlyCheckBox, "This option considers the original letter cases when finding words.")
        Me.SelectionOnlyCheckBox.UseVisualStyleBackColor = True
        '
        'PostFilterCheckBox
        '
        Me.PostFilterCheckBox.AutoSize = True
        Me.PostFilterCheckBox.Location = New System.Drawing.Point(198, 195)
        Me.PostFilterCheckBox.Name = "chkNC"
        Me.PostFilterCheckBox.Size = New System.Drawing.Size(89, 17)
        Me.PostFilterCheckBox.TabIndex = 23
        ' The caption is "Match &ALL" and the Name is "chkNC".
        Me.PostFilterCheckBox.Text = "Match &ALL"
        Me.HelpToolTip.SetToolTip(Me.PostFilterCheckBox, "Replace All instances of Strings included in Replace List")
        Me.PostFilterCheckBox.UseVisualStyleBackColor = True
        '
        'MatchCaseCheckBox
        '
        Me.MatchCaseCheckBox.AutoSize = True
        Me.MatchCaseCheckBox.Location = New System.Drawing.Point(9, 195)
        Me.MatchCaseCheckBox.Name = "chkAR"
        Me.MatchCaseCheckBox.Size = New System.Drawing.Size(83, 17)
        Me.MatchCaseCheckBox.TabIndex = 22
        ' With the caption "Alphabetic &T", Alt+T toggles the box, because a check box with an
        ' access key clicks itself when that key is pressed.
        Me.MatchCaseCheckBox.Text = "Alphabetic &T"
        ' The tooltip literal holds non-ASCII characters, so the source file must be saved in an
        ' encoding that keeps them; the & _ pair joins the two pieces with no space between them.
        Me.HelpToolTip.SetToolTip(Me.MatchCaseCheckBox, "Enable this when using foreign language words like  لك أنـــــا or test してすみません" & _
        "I will parse it ")
        Me.MatchCaseCheckBox.UseVisualStyleBackColor = True
        '
        'SearchTextBox
        '
        Me.SearchTextBox.AcceptsReturn = True
        ' AcceptsReturn makes Enter add a new line instead of clicking a form AcceptButton, and
        ' AcceptsTab makes Tab insert a tab character, so keyboard focus leaves the box with
        ' Ctrl+Tab.
        Me.SearchTextBox.AcceptsTab = True
        Me.SearchTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ' Top, Left and Right anchors stretch the box with the group's width while its height
        ' stays at 66.
        Me.SearchTextBox.Location = New System.Drawing.Point(9, 34)
        ' Multiline is what lets the 66-pixel height hold, because a single-line TextBox sizes its
        ' height to its font.
        Me.SearchTextBox.Multiline = True
        ' The Name is "txtExts", and FindLabel above the box reads "&Exclude Ext:".
        Me.SearchTextBox.Name = "txtExts"
        ' The horizontal scroll bar works only because WordWrap is False; with wrapping on, long
        ' lines would wrap instead.
        Me.SearchTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.SearchTextBox.Size = New System.Drawing.Size(464, 66)
        ' TabIndex 11 follows FindLabel's 10, so the label's Alt+E access key moves focus into
        ' this box, because a label hands its mnemonic to the next control in tab order.
        Me.SearchTextBox.TabIndex = 11
        Me.SearchTextBox.WordWrap = False
        '
        'ReplaceTextBox
        '
        Me.ReplaceTextBox.AcceptsReturn = True
        Me.ReplaceTextBox.AcceptsTab = True
        Me.ReplaceTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ' Top 121 follows from the box above ending at 34 + 66 = 100, then ReplaceLabel at 105 and
        ' 13 pixels high (118), then a 3-pixel gap.
        Me.ReplaceTextBox.Location = New System.Drawing.Point(9, 121)
        Me.ReplaceTextBox.Multiline = True
        Me.ReplaceTextBox.Name = "txtExc"
        Me.ReplaceTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ReplaceTextBox.Size = New System.Drawing.Size(464, 66)
        ' ReplaceLabel has TabIndex 12, and the next index in this group is 21, this box, so Alt+X
        ' on that label lands here.
        Me.ReplaceTextBox.TabIndex = 21
        Me.ReplaceTextBox.WordWrap = False
        '
        'ReplaceLabel
        '
        Me.ReplaceLabel.AutoSize = True
        Me.ReplaceLabel.Location = New System.Drawing.Point(6, 105)
        Me.ReplaceLabel.Name = "lblEx"
        Me.ReplaceLabel.Size = New System.Drawing.Size(72, 13)
        Me.ReplaceLabel.TabIndex = 12
        Me.ReplaceLabel.Text = "E&xcude Files:"
        '
        'FindLabel
        '
        Me.FindLabel.AutoSize = True
        ' These labels use AutoSize, so the Size values here are recomputed from Text and font at
        ' run time.
        Me.FindLabel.Location = New System.Drawing.Point(6, 18)
        Me.FindLabel.Name = "lblExt"
        Me.FindLabel.Size = New System.Drawing.Size(62, 13)
        Me.FindLabel.TabIndex = 10
        Me.FindLabel.Text = "&Exclude Ext:"
        '
        'ProcessGroup
        '
        Me.ProcessGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcessGroup.Controls.Add(Me.ReplaceButton)
        Me.ProcessGroup.Controls.Add(Me.StatusLabel)
        Me.ProcessGroup.Controls.Add(Me.FindButton)
        Me.ProcessGroup.Controls.Add(Me.SearchProgress)
        ' Top 423 is OptionsGroup's 193 plus 222 (415) plus an 8-pixel gap; like OptionsGroup it
        ' lacks a Top anchor, so it keeps its height of 78 and follows the bottom edge.
        Me.ProcessGroup.Location = New System.Drawing.Point(12, 423)
        Me.ProcessGroup.Name = "pnlReplace"
        Me.ProcessGroup.Size = New System.Drawing.Size(481, 78)
        Me.ProcessGroup.TabIndex = 3
        Me.ProcessGroup.TabStop = False
        Me.ProcessGroup.Text = "Replace"
        '
        'ReplaceButton
        '
        Me.ReplaceButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        ' An explicit bold font stops this button from inheriting the form font, and the DarkRed
        ' text sets it apart from the DarkBlue Find button.
        Me.ReplaceButton.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReplaceButton.ForeColor = System.Drawing.Color.DarkRed
        ' Left 83 is FindButton's left of 6 plus its width of 71 plus a 6-pixel gap.
        Me.ReplaceButton.Location = New System.Drawing.Point(83, 17)
        Me.ReplaceButton.Name = "btnReplace"
        Me.ReplaceButton.Size = New System.Drawing.Size(71, 25)
        Me.ReplaceButton.TabIndex = 32
        Me.ReplaceButton.Text = "Replace"
        Me.ReplaceButton.UseVisualStyleBackColor = True
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.AutoSize = True
        ' Left 160 is ReplaceButton's 83 plus 71 plus 6; with no Text, the auto-sized label starts
        ' 0 pixels wide and widens as status text is set.
        Me.StatusLabel.Location = New System.Drawing.Point(160, 23)
        Me.StatusLabel.Name = "lblText"
        Me.StatusLabel.Size = New System.Drawing.Size(0, 13)
        Me.StatusLabel.TabIndex = 7
        '
        'FindButton
        '
        Me.FindButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FindButton.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FindButton.ForeColor = System.Drawing.Color.DarkBlue
        Me.FindButton.Location = New System.Drawing.Point(6, 17)
        Me.FindButton.Name = "btnFind"
        Me.FindButton.Size = New System.Drawing.Size(71, 25)
        Me.FindButton.TabIndex = 31
        Me.FindButton.Text = "Find Files"
        Me.FindButton.UseVisualStyleBackColor = True
        '
        'SearchProgress
        '
        Me.SearchProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ' Top 48 is the buttons' top of 17 plus their height of 25 plus 6, and width 469 leaves 6
        ' pixels on each side of the 481-pixel group.
        Me.SearchProgress.Location = New System.Drawing.Point(6, 48)
        Me.SearchProgress.Name = "prbFind"
        Me.SearchProgress.Size = New System.Drawing.Size(469, 23)
        ' Step 1 makes each PerformStep call advance Value by one instead of the default 10; for
        ' example, with Maximum set to a file count, one step per file fills the bar exactly.
        Me.SearchProgress.Step = 1
        Me.SearchProgress.TabIndex = 5
        '
        'OpenDialog
        '
        Me.OpenDialog.Filter = "Files|*.*"
        Me.OpenDialog.Multiselect = True
        Me.OpenDialog.Title = "Add File(s)"
        '
        'FolderDialog
        '
        Me.FolderDialog.Description = "Select Folder"
        ' Hiding the New Folder button limits the choice to folders that already exist.
        Me.FolderDialog.ShowNewFolderButton = False
        '
        'HelpToolTip
        '
        Me.HelpToolTip.AutoPopDelay = 30000
        Me.HelpToolTip.InitialDelay = 500
        Me.HelpToolTip.IsBalloon = True
        Me.HelpToolTip.ReshowDelay = 100
        Me.HelpToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        ' The Info icon is drawn only when ToolTipTitle is non-empty, which "Info" satisfies.
        Me.HelpToolTip.ToolTipTitle = "Info"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ' A ClientSize width of 504 leaves 12 pixels left and 11 right of the 481-wide groups (12
        ' + 481 + 11), and a height of 512 ends 11 pixels below ProcessGroup's bottom at 423 + 78
        ' = 501.
        Me.ClientSize = New System.Drawing.Size(504, 512)
        ' Of these four, only MainMenu docks; it takes the top 24 pixels, and FilesGroup at y 27
        ' sits 3 pixels under it.
        Me.Controls.Add(Me.FilesGroup)
        Me.Controls.Add(Me.ProcessGroup)
        Me.Controls.Add(Me.MainMenu)
        Me.Controls.Add(Me.OptionsGroup)
        ' MainMenuStrip names the strip that handles Alt-key menu activation for the form.
        Me.MainMenuStrip = Me.MainMenu
        ' MinimumSize counts the whole window, including borders and title bar, so it limits the
        ' outer size rather than ClientSize.
        Me.MinimumSize = New System.Drawing.Size(512, 500)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Finder and Replacer"
        ' ResumeLayout(False) lifts each suspension without an immediate pass, and PerformLayout
        ' then runs one; containers resume from the inside out with the form last, so each parent
        ' lays out children that are already placed.
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.FilesGroup.ResumeLayout(False)
        Me.FilesGroup.PerformLayout()
        Me.ResultsContextMenu.ResumeLayout(False)
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        Me.ProcessGroup.ResumeLayout(False)
        Me.ProcessGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents lets a method bind to this control through a Handles clause, and assigning
    ''' another instance to the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertSelectionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveSelectedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CenterScreenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ResultsList As System.Windows.Forms.ListView
    Friend WithEvents FileNameColumn As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' This field is the column whose header reads "Size".
    ''' </summary>
    Friend WithEvents CountColumn As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Context menu Strip that will be attached to the ListView control
    ''' </summary>
    ''' <remarks></remarks>
    Friend WithEvents ResultsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyFileNameMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyFilePathMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopySeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyFolderPathMenuItem As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents SeparatorLabel As System.Windows.Forms.Label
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
    ''' <summary>
    ''' This field is the toolbar split button captioned "Actions".
    ''' </summary>
    Friend WithEvents ViewErrorsSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ClearErrorsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FilterLinkLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This field is the check box captioned "Match &amp;Case", despite its field name.
    ''' </summary>
    Friend WithEvents SelectionOnlyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReplaceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FindLabel As System.Windows.Forms.Label
    Friend WithEvents ProcessGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ReplaceButton As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' This field is the progress bar whose Step is 1.
    ''' </summary>
    Friend WithEvents SearchProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog

End Class
