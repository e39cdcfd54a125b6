''' <summary>
''' Shows item details in a window that is reused, because every close is cancelled and the form is
''' hidden, and each time it becomes visible it recenters on its parent. Resizing follows the same
''' steps as the error window: near-center detection at the start, then recentering on a real size
''' change and clamping to the working area at the end.
''' </summary>
Public Class frmItemDetails
    '// Resizing stuff
    Dim myResizeStartSize As Size
    Dim myWasCentered As Boolean
    '//

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmItemDetails_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            Me.CenterToParent()
        End If
    End Sub

#Region " ResizeFormToFit "

    Private Sub frmItemDetails_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        myResizeStartSize = Me.Size
        myWasCentered = False
        ' The tolerance is 50 pixels either side of the centered Left, and 23 above to 33 below
        ' the centered Top.
        If (Me.Left >= (My.Computer.Screen.WorkingArea.Width - Me.Width) * 0.5 - 50 And Me.Left <= (My.Computer.Screen.WorkingArea.Width - Me.Width) * 0.5 + 50) _
        And (Me.Top >= (My.Computer.Screen.WorkingArea.Height - Me.Height) * 0.5 - 23 And Me.Top <= (My.Computer.Screen.WorkingArea.Height - Me.Height) * 0.5 + 33) Then
            Me.myWasCentered = True
        End If
    End Sub

    Private Sub frmItemDetails_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' A move without a size change also ends here, so that case skips recentering and only
        ' gets the bounds check.
        If (myResizeStartSize <> Me.Size) Then
            If (myWasCentered) Then CenterToScreen()
        End If
        CheckScreenBounds()
    End Sub

    ''' <summary>
    ''' Right and bottom are clamped first, so for an oversized window the left and top clamps win.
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

    Private Sub frmItemDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.CenterToParent()
    End Sub

    ''' <summary>
    ''' Modal or not, every close only hides this instance, so its state stays ready for the next
    ''' show.
    ''' </summary>
    Private Sub frmItemDetails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True 'This prevents the form from being closed.
        Me.Hide()
    End Sub

#End Region

End Class
