<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblCheckUpdate = New System.Windows.Forms.Label
        Me.lblFileSizeUnit = New System.Windows.Forms.Label
        Me.numLargeFileSize = New System.Windows.Forms.NumericUpDown
        Me.chkIgnoreLargeFiles = New System.Windows.Forms.CheckBox
        Me.chkTooltips = New System.Windows.Forms.CheckBox
        Me.chkUpdates = New System.Windows.Forms.CheckBox
        Me.cmbDefaultClickAction = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbStartupMode = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tabIgnoreList = New System.Windows.Forms.TabPage
        Me.chkIgnoreFileExtensions = New System.Windows.Forms.CheckBox
        Me.lstIgnoreFileExtensions = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.txtIgnoreFileExtension = New System.Windows.Forms.TextBox
        Me.btnAddFileExtensionToIgnore = New System.Windows.Forms.Button
        Me.tabAllowList = New System.Windows.Forms.TabPage
        Me.chkAllowFileExtensions = New System.Windows.Forms.CheckBox
        Me.txtAllowFileExtension = New System.Windows.Forms.TextBox
        Me.lstAllowFileExtensions = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.btnAddFileExtensionToAllow = New System.Windows.Forms.Button
        Me.tipInfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRestoreDefaults = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.numLargeFileSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabIgnoreList.SuspendLayout()
        Me.tabAllowList.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblCheckUpdate)
        Me.GroupBox1.Controls.Add(Me.lblFileSizeUnit)
        Me.GroupBox1.Controls.Add(Me.numLargeFileSize)
        Me.GroupBox1.Controls.Add(Me.chkIgnoreLargeFiles)
        Me.GroupBox1.Controls.Add(Me.chkTooltips)
        Me.GroupBox1.Controls.Add(Me.chkUpdates)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 81)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(275, 85)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Optional"
        '
        'lblCheckUpdate
        '
        Me.lblCheckUpdate.AutoSize = True
        Me.lblCheckUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCheckUpdate.ForeColor = System.Drawing.Color.Blue
        Me.lblCheckUpdate.Location = New System.Drawing.Point(167, 63)
        Me.lblCheckUpdate.Name = "lblCheckUpdate"
        Me.lblCheckUpdate.Size = New System.Drawing.Size(63, 13)
        Me.lblCheckUpdate.TabIndex = 7
        Me.lblCheckUpdate.Text = "Check now"
        '
        'lblFileSizeUnit
        '
        Me.lblFileSizeUnit.AutoSize = True
        Me.lblFileSizeUnit.Location = New System.Drawing.Point(233, 22)
        Me.lblFileSizeUnit.Name = "lblFileSizeUnit"
        Me.lblFileSizeUnit.Size = New System.Drawing.Size(33, 13)
        Me.lblFileSizeUnit.TabIndex = 3
        Me.lblFileSizeUnit.Text = "bytes"
        '
        'numLargeFileSize
        '
        Me.numLargeFileSize.Increment = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numLargeFileSize.Location = New System.Drawing.Point(138, 18)
        Me.numLargeFileSize.Maximum = New Decimal(New Integer() {1073741824, 0, 0, 0})
        Me.numLargeFileSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numLargeFileSize.Name = "numLargeFileSize"
        Me.numLargeFileSize.Size = New System.Drawing.Size(93, 20)
        Me.numLargeFileSize.TabIndex = 4
        Me.numLargeFileSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numLargeFileSize.ThousandsSeparator = True
        Me.numLargeFileSize.Value = New Decimal(New Integer() {10485760, 0, 0, 0})
        '
        'chkIgnoreLargeFiles
        '
        Me.chkIgnoreLargeFiles.AutoSize = True
        Me.chkIgnoreLargeFiles.Location = New System.Drawing.Point(9, 19)
        Me.chkIgnoreLargeFiles.Name = "chkIgnoreLargeFiles"
        Me.chkIgnoreLargeFiles.Size = New System.Drawing.Size(130, 17)
        Me.chkIgnoreLargeFiles.TabIndex = 3
        Me.chkIgnoreLargeFiles.Text = "Ignore large files if >"
        Me.tipInfo.SetToolTip(Me.chkIgnoreLargeFiles, "Ignore and gray out large files for 'Replace' action")
        Me.chkIgnoreLargeFiles.UseVisualStyleBackColor = True
        '
        'chkTooltips
        '
        Me.chkTooltips.AutoSize = True
        Me.chkTooltips.Location = New System.Drawing.Point(9, 40)
        Me.chkTooltips.Name = "chkTooltips"
        Me.chkTooltips.Size = New System.Drawing.Size(195, 17)
        Me.chkTooltips.TabIndex = 5
        Me.chkTooltips.Text = "Display &information tooltips"
        Me.tipInfo.SetToolTip(Me.chkTooltips, "Retrieve new update information from updates.example on startup")
        Me.chkTooltips.UseVisualStyleBackColor = True
        '
        'chkUpdates
        '
        Me.chkUpdates.AutoSize = True
        Me.chkUpdates.Location = New System.Drawing.Point(9, 61)
        Me.chkUpdates.Name = "chkUpdates"
        Me.chkUpdates.Size = New System.Drawing.Size(155, 17)
        Me.chkUpdates.TabIndex = 6
        Me.chkUpdates.Text = "&Notify of application updates on startup"
        Me.chkUpdates.UseVisualStyleBackColor = True
        '
        'cmbDefaultClickAction
        '
        Me.cmbDefaultClickAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultClickAction.FormattingEnabled = True
        Me.cmbDefaultClickAction.Items.AddRange(New Object() {"No preference", "Locate", "Open", "Locate and Select", "Rename"})
        Me.cmbDefaultClickAction.Location = New System.Drawing.Point(135, 40)
        Me.cmbDefaultClickAction.Name = "cmbDefaultClickAction"
        Me.cmbDefaultClickAction.Size = New System.Drawing.Size(134, 21)
        Me.cmbDefaultClickAction.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Double click action:"
        Me.tipInfo.SetToolTip(Me.Label1, "Specifies default action to perform when a result list item is double clicked")
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(131, 215)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 28)
        Me.btnOK.TabIndex = 98
        Me.btnOK.Text = "Apply"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(217, 215)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 28)
        Me.btnCancel.TabIndex = 99
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabGeneral)
        Me.TabControl1.Controls.Add(Me.tabIgnoreList)
        Me.TabControl1.Controls.Add(Me.tabAllowList)
        Me.TabControl1.Location = New System.Drawing.Point(7, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(296, 199)
        Me.TabControl1.TabIndex = 0
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.GroupBox2)
        Me.tabGeneral.Controls.Add(Me.GroupBox1)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(288, 173)
        Me.tabGeneral.TabIndex = 1
        Me.tabGeneral.Text = "&General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmbDefaultClickAction)
        Me.GroupBox2.Controls.Add(Me.cmbStartupMode)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(275, 69)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Mandatory"
        '
        'cmbStartupMode
        '
        Me.cmbStartupMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartupMode.FormattingEnabled = True
        Me.cmbStartupMode.Items.AddRange(New Object() {"Center in screen", "Restore of previous window state"})
        Me.cmbStartupMode.Location = New System.Drawing.Point(135, 13)
        Me.cmbStartupMode.Name = "cmbStartupMode"
        Me.cmbStartupMode.Size = New System.Drawing.Size(134, 21)
        Me.cmbStartupMode.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Window startup:"
        Me.tipInfo.SetToolTip(Me.Label3, "Specifies application startup window behaviour")
        '
        'tabIgnoreList
        '
        Me.tabIgnoreList.Controls.Add(Me.chkIgnoreFileExtensions)
        Me.tabIgnoreList.Controls.Add(Me.lstIgnoreFileExtensions)
        Me.tabIgnoreList.Controls.Add(Me.txtIgnoreFileExtension)
        Me.tabIgnoreList.Controls.Add(Me.btnAddFileExtensionToIgnore)
        Me.tabIgnoreList.Location = New System.Drawing.Point(4, 22)
        Me.tabIgnoreList.Name = "tabIgnoreList"
        Me.tabIgnoreList.Padding = New System.Windows.Forms.Padding(3)
        Me.tabIgnoreList.Size = New System.Drawing.Size(288, 173)
        Me.tabIgnoreList.TabIndex = 2
        Me.tabIgnoreList.Text = "&Blocked file extensions"
        Me.tabIgnoreList.UseVisualStyleBackColor = True
        '
        'chkIgnoreFileExtensions
        '
        Me.chkIgnoreFileExtensions.AutoSize = True
        Me.chkIgnoreFileExtensions.Location = New System.Drawing.Point(4, 10)
        Me.chkIgnoreFileExtensions.Name = "chkIgnoreFileExtensions"
        Me.chkIgnoreFileExtensions.Size = New System.Drawing.Size(129, 17)
        Me.chkIgnoreFileExtensions.TabIndex = 1
        Me.chkIgnoreFileExtensions.Text = "Allow all but ignore in"
        Me.tipInfo.SetToolTip(Me.chkIgnoreFileExtensions, "All files are allowed but those ignored in the list")
        Me.chkIgnoreFileExtensions.UseVisualStyleBackColor = True
        '
        'lstIgnoreFileExtensions
        '
        Me.lstIgnoreFileExtensions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstIgnoreFileExtensions.CheckBoxes = True
        Me.lstIgnoreFileExtensions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstIgnoreFileExtensions.FullRowSelect = True
        Me.lstIgnoreFileExtensions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstIgnoreFileExtensions.HideSelection = False
        Me.lstIgnoreFileExtensions.LabelEdit = True
        Me.lstIgnoreFileExtensions.Location = New System.Drawing.Point(3, 62)
        Me.lstIgnoreFileExtensions.Name = "lstIgnoreFileExtensions"
        Me.lstIgnoreFileExtensions.ShowItemToolTips = True
        Me.lstIgnoreFileExtensions.Size = New System.Drawing.Size(280, 106)
        Me.lstIgnoreFileExtensions.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstIgnoreFileExtensions.TabIndex = 4
        Me.lstIgnoreFileExtensions.UseCompatibleStateImageBehavior = False
        Me.lstIgnoreFileExtensions.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "File extension"
        Me.ColumnHeader1.Width = 220
        '
        'txtIgnoreFileExtension
        '
        Me.txtIgnoreFileExtension.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIgnoreFileExtension.Location = New System.Drawing.Point(3, 36)
        Me.txtIgnoreFileExtension.Name = "txtIgnoreFileExtension"
        Me.txtIgnoreFileExtension.Size = New System.Drawing.Size(221, 20)
        Me.txtIgnoreFileExtension.TabIndex = 2
        '
        'btnAddFileExtensionToIgnore
        '
        Me.btnAddFileExtensionToIgnore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddFileExtensionToIgnore.Image = Icons.AddFileExtension
        Me.btnAddFileExtensionToIgnore.Location = New System.Drawing.Point(230, 34)
        Me.btnAddFileExtensionToIgnore.Name = "btnAddFileExtensionToIgnore"
        Me.btnAddFileExtensionToIgnore.Size = New System.Drawing.Size(52, 24)
        Me.btnAddFileExtensionToIgnore.TabIndex = 3
        Me.btnAddFileExtensionToIgnore.Text = "Save"
        Me.btnAddFileExtensionToIgnore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddFileExtensionToIgnore.UseVisualStyleBackColor = True
        '
        'tabAllowList
        '
        Me.tabAllowList.Controls.Add(Me.chkAllowFileExtensions)
        Me.tabAllowList.Controls.Add(Me.txtAllowFileExtension)
        Me.tabAllowList.Controls.Add(Me.lstAllowFileExtensions)
        Me.tabAllowList.Controls.Add(Me.btnAddFileExtensionToAllow)
        Me.tabAllowList.Location = New System.Drawing.Point(4, 22)
        Me.tabAllowList.Name = "tabAllowList"
        Me.tabAllowList.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAllowList.Size = New System.Drawing.Size(288, 173)
        Me.tabAllowList.TabIndex = 3
        Me.tabAllowList.Text = "Allo&wed file extensions"
        Me.tabAllowList.UseVisualStyleBackColor = True
        '
        'chkAllowFileExtensions
        '
        Me.chkAllowFileExtensions.AutoSize = True
        Me.chkAllowFileExtensions.Location = New System.Drawing.Point(4, 10)
        Me.chkAllowFileExtensions.Name = "chkAllowFileExtensions"
        Me.chkAllowFileExtensions.Size = New System.Drawing.Size(124, 17)
        Me.chkAllowFileExtensions.TabIndex = 1
        Me.chkAllowFileExtensions.Text = "Block all but allow in"
        Me.tipInfo.SetToolTip(Me.chkAllowFileExtensions, "All files are blocked from processing but those allowed in the list")
        Me.chkAllowFileExtensions.UseVisualStyleBackColor = True
        '
        'txtAllowFileExtension
        '
        Me.txtAllowFileExtension.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAllowFileExtension.Location = New System.Drawing.Point(3, 36)
        Me.txtAllowFileExtension.Name = "txtAllowFileExtension"
        Me.txtAllowFileExtension.Size = New System.Drawing.Size(221, 20)
        Me.txtAllowFileExtension.TabIndex = 2
        '
        'lstAllowFileExtensions
        '
        Me.lstAllowFileExtensions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstAllowFileExtensions.CheckBoxes = True
        Me.lstAllowFileExtensions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lstAllowFileExtensions.FullRowSelect = True
        Me.lstAllowFileExtensions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstAllowFileExtensions.HideSelection = False
        Me.lstAllowFileExtensions.LabelEdit = True
        Me.lstAllowFileExtensions.Location = New System.Drawing.Point(3, 62)
        Me.lstAllowFileExtensions.Name = "lstAllowFileExtensions"
        Me.lstAllowFileExtensions.ShowItemToolTips = True
        Me.lstAllowFileExtensions.Size = New System.Drawing.Size(280, 106)
        Me.lstAllowFileExtensions.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstAllowFileExtensions.TabIndex = 4
        Me.lstAllowFileExtensions.UseCompatibleStateImageBehavior = False
        Me.lstAllowFileExtensions.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "File extension"
        Me.ColumnHeader2.Width = 220
        '
        'btnAddFileExtensionToAllow
        '
        Me.btnAddFileExtensionToAllow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddFileExtensionToAllow.Image = Icons.AddFileExtension
        Me.btnAddFileExtensionToAllow.Location = New System.Drawing.Point(230, 34)
        Me.btnAddFileExtensionToAllow.Name = "btnAddFileExtensionToAllow"
        Me.btnAddFileExtensionToAllow.Size = New System.Drawing.Size(52, 24)
        Me.btnAddFileExtensionToAllow.TabIndex = 3
        Me.btnAddFileExtensionToAllow.Text = "Save"
        Me.btnAddFileExtensionToAllow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddFileExtensionToAllow.UseVisualStyleBackColor = True
        '
        'tipInfo
        '
        Me.tipInfo.AutoPopDelay = 30000
        Me.tipInfo.InitialDelay = 500
        Me.tipInfo.IsBalloon = True
        Me.tipInfo.ReshowDelay = 100
        Me.tipInfo.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tipInfo.ToolTipTitle = "Note"
        '
        'btnRestoreDefaults
        '
        Me.btnRestoreDefaults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRestoreDefaults.Location = New System.Drawing.Point(12, 215)
        Me.btnRestoreDefaults.Name = "btnRestoreDefaults"
        Me.btnRestoreDefaults.Size = New System.Drawing.Size(113, 28)
        Me.btnRestoreDefaults.TabIndex = 97
        Me.btnRestoreDefaults.Text = "Restore defaults"
        Me.btnRestoreDefaults.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(309, 255)
        Me.Controls.Add(Me.btnRestoreDefaults)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Application options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numLargeFileSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabIgnoreList.ResumeLayout(False)
        Me.tabIgnoreList.PerformLayout()
        Me.tabAllowList.ResumeLayout(False)
        Me.tabAllowList.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDefaultClickAction As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents btnAddFileExtensionToIgnore As System.Windows.Forms.Button
    Friend WithEvents txtIgnoreFileExtension As System.Windows.Forms.TextBox
    Friend WithEvents lstIgnoreFileExtensions As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstAllowFileExtensions As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAddFileExtensionToAllow As System.Windows.Forms.Button
    Friend WithEvents txtAllowFileExtension As System.Windows.Forms.TextBox
    Friend WithEvents tabIgnoreList As System.Windows.Forms.TabPage
    Friend WithEvents tabAllowList As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbStartupMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents tipInfo As System.Windows.Forms.ToolTip
    Friend WithEvents chkTooltips As System.Windows.Forms.CheckBox
    Friend WithEvents chkIgnoreLargeFiles As System.Windows.Forms.CheckBox
    Friend WithEvents lblFileSizeUnit As System.Windows.Forms.Label
    Friend WithEvents numLargeFileSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCheckUpdate As System.Windows.Forms.Label
    Friend WithEvents chkIgnoreFileExtensions As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowFileExtensions As System.Windows.Forms.CheckBox
    Friend WithEvents btnRestoreDefaults As System.Windows.Forms.Button
End Class
