<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddFolder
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
        Me.CloseButton = New System.Windows.Forms.Button
        Me.FolderLabel = New System.Windows.Forms.Label
        Me.FolderTextBox = New System.Windows.Forms.TextBox
        Me.SelectFolderButton = New System.Windows.Forms.Button
        Me.AddButton = New System.Windows.Forms.Button
        Me.FilePatternTextBox = New System.Windows.Forms.TextBox
        Me.PatternLabel = New System.Windows.Forms.Label
        Me.IncludeSubfoldersCheckBox = New System.Windows.Forms.CheckBox
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.Location = New System.Drawing.Point(352, 93)
        Me.CloseButton.Name = "btnClose"
        Me.CloseButton.Size = New System.Drawing.Size(80, 28)
        Me.CloseButton.TabIndex = 99
        Me.CloseButton.Text = "Cancel"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'FolderLabel
        '
        Me.FolderLabel.AutoSize = True
        Me.FolderLabel.Location = New System.Drawing.Point(12, 9)
        Me.FolderLabel.Name = "Label1"
        Me.FolderLabel.Size = New System.Drawing.Size(39, 13)
        Me.FolderLabel.TabIndex = 1
        Me.FolderLabel.Text = "Folder"
        '
        'FolderTextBox
        '
        Me.FolderTextBox.Location = New System.Drawing.Point(15, 23)
        Me.FolderTextBox.Name = "txtFolder"
        Me.FolderTextBox.Size = New System.Drawing.Size(385, 20)
        Me.FolderTextBox.TabIndex = 1
        '
        'SelectFolderButton
        '
        Me.SelectFolderButton.Image = Global.Icons.b_findfolder
        Me.SelectFolderButton.Location = New System.Drawing.Point(406, 21)
        Me.SelectFolderButton.Name = "btnSelectFolder"
        Me.SelectFolderButton.Size = New System.Drawing.Size(26, 24)
        Me.SelectFolderButton.TabIndex = 2
        Me.SelectFolderButton.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddButton.Location = New System.Drawing.Point(266, 93)
        Me.AddButton.Name = "btnAdd"
        Me.AddButton.Size = New System.Drawing.Size(80, 28)
        Me.AddButton.TabIndex = 98
        Me.AddButton.Text = "OK"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'FilePatternTextBox
        '
        Me.FilePatternTextBox.Location = New System.Drawing.Point(15, 60)
        Me.FilePatternTextBox.Name = "txtFilePattern"
        Me.FilePatternTextBox.Size = New System.Drawing.Size(251, 20)
        Me.FilePatternTextBox.TabIndex = 3
        Me.FilePatternTextBox.Text = "*.*"
        '
        'PatternLabel
        '
        Me.PatternLabel.AutoSize = True
        Me.PatternLabel.Location = New System.Drawing.Point(12, 46)
        Me.PatternLabel.Name = "Label2"
        Me.PatternLabel.Size = New System.Drawing.Size(63, 13)
        Me.PatternLabel.TabIndex = 5
        Me.PatternLabel.Text = "File pattern"
        '
        'IncludeSubfoldersCheckBox
        '
        Me.IncludeSubfoldersCheckBox.AutoSize = True
        Me.IncludeSubfoldersCheckBox.Location = New System.Drawing.Point(290, 62)
        Me.IncludeSubfoldersCheckBox.Name = "chkIncludeSubfolders"
        Me.IncludeSubfoldersCheckBox.Size = New System.Drawing.Size(115, 17)
        Me.IncludeSubfoldersCheckBox.TabIndex = 4
        Me.IncludeSubfoldersCheckBox.Text = "Include SubFolders"
        Me.IncludeSubfoldersCheckBox.UseVisualStyleBackColor = True
        '
        'FolderDialog
        '
        Me.FolderDialog.Description = "Select a Folder to Add to the list"
        Me.FolderDialog.ShowNewFolderButton = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(12, 101)
        Me.StatusLabel.Name = "lblStatus"
        Me.StatusLabel.Size = New System.Drawing.Size(105, 13)
        Me.StatusLabel.TabIndex = 8
        Me.StatusLabel.Text = "Enter Search Details"
        '
        'frmAddFolder
        '
        Me.AcceptButton = Me.AddButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(444, 133)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.IncludeSubfoldersCheckBox)
        Me.Controls.Add(Me.FilePatternTextBox)
        Me.Controls.Add(Me.PatternLabel)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.SelectFolderButton)
        Me.Controls.Add(Me.FolderTextBox)
        Me.Controls.Add(Me.FolderLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddFolder"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Folder to search"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents FolderLabel As System.Windows.Forms.Label
    Friend WithEvents FolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SelectFolderButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents FilePatternTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PatternLabel As System.Windows.Forms.Label
    Friend WithEvents IncludeSubfoldersCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
End Class
