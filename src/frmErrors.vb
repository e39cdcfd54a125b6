''' <summary>
''' Shows error text in a window that is reused rather than destroyed, because closing a modeless
''' instance only hides it and each show recenters it on its parent. A resize records the starting
''' size and whether the window sat near the screen center. At the end of the resize it recenters if
''' the size changed, then clamps the window inside the working area. Text changes update the main
''' form's error button and status label, and showing the window selects from the caret to the end.
''' </summary>
Public Class frmErrors
    '// Resizing stuff
    Dim myResizeStartSize As Size
    Dim myWasCentered As Boolean
    '//

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#Region " ResizeFormToFit "

    Private Sub frmErrors_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        Me.myResizeStartSize = Me.Size
        Me.myWasCentered = False
        ' Near center means Left within 50 pixels and Top from 23 above to 33 below half the spare
        ' working-area space; e.g. a 1920 by 1040 area and an 800 by 600 window accept Left 510 to
        ' 610 and Top 197 to 253.
        If (Me.Left >= (My.Computer.Screen.WorkingArea.Width - Me.Width) * 0.5 - 50 And Me.Left <= (My.Computer.Screen.WorkingArea.Width - Me.Width) * 0.5 + 50) _
        And (Me.Top >= (My.Computer.Screen.WorkingArea.Height - Me.Height) * 0.5 - 23 And Me.Top <= (My.Computer.Screen.WorkingArea.Height - Me.Height) * 0.5 + 33) Then
            Me.myWasCentered = True
        End If
    End Sub

    Private Sub frmErrors_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' ResizeEnd also follows a plain move, so the size check keeps a dragged window where it
        ' was dropped instead of snapping it back to center.
        If (Me.myResizeStartSize <> Me.Size) Then
            If (Me.myWasCentered) Then
                Me.CenterToScreen()
            End If
        End If
        CheckScreenBounds()
    End Sub

    ''' <summary>
    ''' Right and bottom edges are pulled in before left and top, so a window larger than the area
    ''' keeps its top-left corner visible; e.g. width 2000 in an area from 0 to 1920 moves Left to
    ''' -80, then to 0.
    ''' </summary>
    Private Sub CheckScreenBounds()
        Dim iNewRight As Integer = Me.Left + Me.Width
        If iNewRight > My.Computer.Screen.WorkingArea.Right Then Me.Left = My.Computer.Screen.WorkingArea.Right - Me.Width
        Dim iNewBottom As Integer = Me.Top + Me.Height
        If iNewBottom > My.Computer.Screen.WorkingArea.Bottom Then Me.Top = My.Computer.Screen.WorkingArea.Bottom - Me.Height
        If Me.Left < My.Computer.Screen.WorkingArea.Left Then Me.Left = My.Computer.Screen.WorkingArea.Left
        If Me.Top < My.Computer.Screen.WorkingArea.Top Then Me.Top = My.Computer.Screen.WorkingArea.Top
    End Sub

#End Region

#Region " My Form Load Functions "

    Private Sub frmErrors_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.CenterToParent()
    End Sub

    Private Sub frmErrors_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Hiding keeps this instance and its text for the next Show. A modal window is kept by
        ' ShowDialog itself, and cancelling its close would leave its owner disabled under Mono.
        If Me.Modal Then Exit Sub
        e.Cancel = True
        Me.Hide()
    End Sub

#End Region

    ''' <summary>
    ''' The hidden instance is shown again later, so recentering happens on every show and not only
    ''' at Load.
    ''' </summary>
    Private Sub frmErrors_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            Me.CenterToParent()
        End If
    End Sub

    Private Sub TxtErrors_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtErrors.TextChanged
        Dim oMain As frmMain = My.Forms.frmMain
        ' Error text enables the main window's error button; empty text disables it and resets the
        ' status label.
        If Me.TxtErrors.Text <> String.Empty Then
            If oMain.ViewErrorsSplitButton.Enabled = False Then oMain.ViewErrorsSplitButton.Enabled = True
        Else
            If oMain.ViewErrorsSplitButton.Enabled = True Then oMain.ViewErrorsSplitButton.Enabled = False
            If oMain.StatusLabel.Cursor = Cursors.Hand Then oMain.StatusLabel.Cursor = Cursors.Default
            If oMain.StatusLabel.ForeColor <> Color.Black Then oMain.StatusLabel.ForeColor = Color.Black
        End If
        oMain = Nothing
    End Sub

    Private Sub frmErrors_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' The selection runs from the caret to the end of the text, and any exception is
            ' ignored so showing the window always goes ahead.
            Me.TxtErrors.SelectionLength = Me.TxtErrors.Text.Length - Me.TxtErrors.SelectionStart
            Me.TxtErrors.ScrollToCaret()
        Catch
        End Try
    End Sub

End Class
