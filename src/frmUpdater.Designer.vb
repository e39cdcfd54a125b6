<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdater
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BodyPanel = New System.Windows.Forms.Panel
        Me.LineLabel = New System.Windows.Forms.Label
        Me.DetailsGroup = New System.Windows.Forms.GroupBox
        Me.InfoTextBox = New System.Windows.Forms.TextBox
        Me.FooterPanel = New System.Windows.Forms.Panel
        Me.DownloadButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.HeaderPanel = New System.Windows.Forms.Panel
        Me.TitleCaptionLabel = New System.Windows.Forms.Label
        Me.NewVersionLabel = New System.Windows.Forms.Label
        Me.VersionCaptionLabel = New System.Windows.Forms.Label
        Me.ThisVersionLabel = New System.Windows.Forms.Label
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog
        Me.UpdateWorker = New System.ComponentModel.BackgroundWorker
        Me.BodyPanel.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'BodyPanel
        '
        Me.BodyPanel.Controls.Add(Me.LineLabel)
        Me.BodyPanel.Controls.Add(Me.DetailsGroup)
        Me.BodyPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BodyPanel.Location = New System.Drawing.Point(0, 40)
        Me.BodyPanel.Name = ResourceStrings.GetString(-1204397627)
        Me.BodyPanel.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.BodyPanel.Size = New System.Drawing.Size(325, 155)
        Me.BodyPanel.TabIndex = 0
        '
        'LineLabel
        '
        Me.LineLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LineLabel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LineLabel.Location = New System.Drawing.Point(5, 153)
        Me.LineLabel.Name = ResourceStrings.GetString(-1204397621)
        Me.LineLabel.Size = New System.Drawing.Size(315, 2)
        Me.LineLabel.TabIndex = 2
        Me.LineLabel.Visible = False
        '
        'DetailsGroup
        '
        Me.DetailsGroup.Controls.Add(Me.InfoTextBox)
        Me.DetailsGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailsGroup.Location = New System.Drawing.Point(5, 0)
        Me.DetailsGroup.Name = ResourceStrings.GetString(-1204397607)
        Me.DetailsGroup.Size = New System.Drawing.Size(315, 155)
        Me.DetailsGroup.TabIndex = 1
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = ResourceStrings.GetString(-1204387913)
        '
        'InfoTextBox
        '
        Me.InfoTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoTextBox.Location = New System.Drawing.Point(3, 16)
        Me.InfoTextBox.Multiline = True
        Me.InfoTextBox.Name = ResourceStrings.GetString(-1204396503)
        Me.InfoTextBox.ReadOnly = True
        Me.InfoTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.InfoTextBox.Size = New System.Drawing.Size(309, 136)
        Me.InfoTextBox.TabIndex = 0
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.DownloadButton)
        Me.FooterPanel.Controls.Add(Me.CancelButton)
        Me.FooterPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FooterPanel.Location = New System.Drawing.Point(0, 195)
        Me.FooterPanel.Name = ResourceStrings.GetString(-1204396481)
        Me.FooterPanel.Padding = New System.Windows.Forms.Padding(3)
        Me.FooterPanel.Size = New System.Drawing.Size(325, 46)
        Me.FooterPanel.TabIndex = 0
        '
        'DownloadButton
        '
        Me.DownloadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DownloadButton.Location = New System.Drawing.Point(147, 7)
        Me.DownloadButton.Name = ResourceStrings.GetString(-1204396529)
        Me.DownloadButton.Size = New System.Drawing.Size(80, 28)
        Me.DownloadButton.TabIndex = 0
        Me.DownloadButton.Text = ResourceStrings.GetString(-1204396519)
        Me.DownloadButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.Location = New System.Drawing.Point(233, 7)
        Me.CancelButton.Name = ResourceStrings.GetString(-1204394299)
        Me.CancelButton.Size = New System.Drawing.Size(80, 28)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = ResourceStrings.GetString(-1204396439)
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.TitleCaptionLabel)
        Me.HeaderPanel.Controls.Add(Me.NewVersionLabel)
        Me.HeaderPanel.Controls.Add(Me.VersionCaptionLabel)
        Me.HeaderPanel.Controls.Add(Me.ThisVersionLabel)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = ResourceStrings.GetString(-1204396417)
        Me.HeaderPanel.Padding = New System.Windows.Forms.Padding(5)
        Me.HeaderPanel.Size = New System.Drawing.Size(325, 40)
        Me.HeaderPanel.TabIndex = 0
        '
        'TitleCaptionLabel
        '
        Me.TitleCaptionLabel.AutoSize = True
        Me.TitleCaptionLabel.Location = New System.Drawing.Point(3, 6)
        Me.TitleCaptionLabel.Name = ResourceStrings.GetString(-1204389073)
        Me.TitleCaptionLabel.Size = New System.Drawing.Size(68, 13)
        Me.TitleCaptionLabel.TabIndex = 1
        Me.TitleCaptionLabel.Text = ResourceStrings.GetString(-1204396465)
        '
        'NewVersionLabel
        '
        Me.NewVersionLabel.AutoSize = True
        Me.NewVersionLabel.Location = New System.Drawing.Point(77, 20)
        Me.NewVersionLabel.Name = ResourceStrings.GetString(-1204396453)
        Me.NewVersionLabel.Size = New System.Drawing.Size(40, 13)
        Me.NewVersionLabel.TabIndex = 4
        Me.NewVersionLabel.Text = ResourceStrings.GetString(-1204396361)
        '
        'VersionCaptionLabel
        '
        Me.VersionCaptionLabel.AutoSize = True
        Me.VersionCaptionLabel.Location = New System.Drawing.Point(3, 20)
        Me.VersionCaptionLabel.Name = ResourceStrings.GetString(-1204389585)
        Me.VersionCaptionLabel.Size = New System.Drawing.Size(70, 13)
        Me.VersionCaptionLabel.TabIndex = 2
        Me.VersionCaptionLabel.Text = ResourceStrings.GetString(-1204396411)
        '
        'ThisVersionLabel
        '
        Me.ThisVersionLabel.AutoSize = True
        Me.ThisVersionLabel.Location = New System.Drawing.Point(77, 6)
        Me.ThisVersionLabel.Name = ResourceStrings.GetString(-1204396400)
        Me.ThisVersionLabel.Size = New System.Drawing.Size(40, 13)
        Me.ThisVersionLabel.TabIndex = 3
        Me.ThisVersionLabel.Text = ResourceStrings.GetString(-1204396361)
        '
        'frmUpdater
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(325, 241)
        Me.Controls.Add(Me.BodyPanel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.FooterPanel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(198, 123)
        Me.Name = ResourceStrings.GetString(-1204396307)
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ResourceStrings.GetString(-1204396290)
        Me.TopMost = True
        Me.BodyPanel.ResumeLayout(False)
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsGroup.PerformLayout()
        Me.FooterPanel.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BodyPanel As System.Windows.Forms.Panel
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents DownloadButton As System.Windows.Forms.Button
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents NewVersionLabel As System.Windows.Forms.Label
    Friend WithEvents ThisVersionLabel As System.Windows.Forms.Label
    Friend WithEvents TitleCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents VersionCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents InfoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents UpdateWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LineLabel As System.Windows.Forms.Label
End Class
