<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemDetails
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
        Me.TxtDetails = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TxtDetails
        '
        Me.TxtDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDetails.Location = New System.Drawing.Point(0, 0)
        Me.TxtDetails.Multiline = True
        Me.TxtDetails.Name = "txtDetails"
        Me.TxtDetails.ReadOnly = True
        Me.TxtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtDetails.Size = New System.Drawing.Size(359, 222)
        Me.TxtDetails.TabIndex = 0
        Me.TxtDetails.WordWrap = False
        '
        'frmItemDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(359, 222)
        Me.Controls.Add(Me.TxtDetails)
        Me.Name = "frmItemDetails"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Item Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtDetails As System.Windows.Forms.TextBox
End Class
