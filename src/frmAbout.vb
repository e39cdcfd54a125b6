''' <summary>
''' Shows an About dialog filled from the assembly's application info, and opens a web page,
''' ReadMe.rtf or Changes.txt through the shell when their labels are clicked. On load it sets the
''' title and labels, and shows the two file labels only when those files exist in the startup
''' folder. Each click handler sets a wait cursor, launches its target with Process.Start, reports
''' any exception in a message box, then restores the default cursor.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Set form title
        If My.Application.Info.Title <> String.Empty Then
            Me.Text = String.Format("About {0}", My.Application.Info.Title)
        Else
            Me.Text = String.Format("About {0}", System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName))
        End If

        'Initialize labels in the dialog
        Me.lblProductName.Text = My.Application.Info.ProductName
        Me.lblVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.lblCopyright.Text = My.Application.Info.Copyright
        ' The file is checked only here, at load, so a file deleted while the dialog is open still
        ' reaches the Catch in the click handler.
        Me.lblReadMe.Visible = My.Computer.FileSystem.FileExists(Application.StartupPath & "\ReadMe.rtf")
        Me.lblVersionHistory.Visible = My.Computer.FileSystem.FileExists(Application.StartupPath & "\Changes.txt")

    End Sub

#Region "LinkLabels"

    Private Sub lblCompanyName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCompanyName.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Process.Start passes the address to the shell, which opens it in the default
            ' browser.
            System.Diagnostics.Process.Start("http://www.vendor.example")
        Catch ex As Exception
            MsgBox("Unable to load the default web browser." & vbCr & ex.Message, MsgBoxStyle.Critical)
        End Try
        ' The cursor is reset after the Try block, so it runs on both success and failure.
        Me.Cursor = Cursors.Default
        Return
    End Sub

    Private Sub lblReadMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReadMe.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim basePath As String = System.Windows.Forms.Application.StartupPath
            System.Diagnostics.Process.Start(basePath & "\ReadMe.rtf")
        Catch ex As Exception
            MsgBox("Unable to load the default program to open an rtf file." & vbCr & ex.Message, MsgBoxStyle.Critical)
        End Try
        Me.Cursor = Cursors.Default
        Return
    End Sub

    Private Sub lblVersionHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVersionHistory.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim basePath As String = System.Windows.Forms.Application.StartupPath
            System.Diagnostics.Process.Start(basePath & "\Changes.txt")
        Catch ex As Exception
            MsgBox("Unable to load the default program to open a txt file." & vbCr & ex.Message, MsgBoxStyle.Critical)
        End Try
        Me.Cursor = Cursors.Default
        Return
    End Sub

#End Region

End Class
