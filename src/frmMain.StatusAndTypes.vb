' Keeps the main form's status captions in step with its state and copies three checkbox states
' into the shared modApp.Settings object. UpdateFileCount and UpdateFileExtensionLabel build
' captions from resource strings joined with a formatted count. The filter label's click handler
' then searches that same caption to choose which options tab to open, so changing the caption
' text affects the click behaviour. FileResult pairs a SearchMode and a ScanMode with a file path
' and result text.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub UpdateFileCount()

        ' A Static local keeps its value between calls. Starting at -1, which no item count can
        ' equal, makes the first call always run the reset, even with an empty list.
        Static _cachedItemCount As Integer = -1

        ' The status label, its colour and the progress bar are reset only when the result count has
        ' changed.
        If Not _cachedItemCount = Me.ResultsList.Items.Count Then
            _cachedItemCount = Me.ResultsList.Items.Count
            ' The group caption is built from a prefix, the count formatted with a resource format
            ' string, and a suffix.
            Me.FilesGroup.Text = ResourceStrings.GetString(-1204395017) & Format(_cachedItemCount, ResourceStrings.GetString(-1204393199)) & ResourceStrings.GetString(-1204395067)
            StatusLabel.Text = String.Empty
            StatusLabel.ForeColor = Color.Black
            Me.SearchProgress.Value = 0
        End If

    End Sub
    Public Sub UpdateFileExtensionLabel()
        ' Update Filter List Label
        If modApp.Settings.IgnoreFilter Then
            Dim nIgnoredCount As Integer = modApp.IgnoredExtensions.Count
            Me.FilterLinkLabel.Text = ResourceStrings.GetString(-1204395059) & Format(nIgnoredCount, ResourceStrings.GetString(-1204393199)) & ResourceStrings.GetString(-1204395043)
            If nIgnoredCount = 1 Then
                ' With a count of exactly 1, every trailing "s" character is trimmed from the
                ' finished caption.
                Me.FilterLinkLabel.Text = Me.FilterLinkLabel.Text.TrimEnd("s"c)
            End If
        ElseIf modApp.Settings.AllowFilter Then
            Dim nAllowedCount As Integer = modApp.AllowedExtensions.Count
            Me.FilterLinkLabel.Text = ResourceStrings.GetString(-1204395980) & Format(nAllowedCount, ResourceStrings.GetString(-1204393199)) & ResourceStrings.GetString(-1204395043)
            If nAllowedCount = 1 Then
                Me.FilterLinkLabel.Text = Me.FilterLinkLabel.Text.TrimEnd("s"c)
            End If
        Else
            Me.FilterLinkLabel.Text = ResourceStrings.GetString(-1204396028)
        End If
    End Sub

    ' Filter label Click
    Private Sub ShowFilterOptions(ByVal sender As Object, ByVal e As EventArgs) Handles FilterLinkLabel.Click
        Me.Cursor = Cursors.WaitCursor

        ' If the caption contains the given resource string, tab index 1 is chosen. Any other
        ' caption, including the no-filter text, opens tab index 2.
        If Me.FilterLinkLabel.Text.Contains(ResourceStrings.GetString(-1204396004)) Then
            My.Forms.frmOptions.TabControl1.SelectedIndex = 1
        Else
            My.Forms.frmOptions.TabControl1.SelectedIndex = 2
        End If

        ' ShowDialog is modal and does not return until the options form closes, so the wait
        ' cursor stays set until then.
        My.Forms.frmOptions.ShowDialog()

        Me.Cursor = Cursors.Default
    End Sub


    ' Set MatchCase Click 
    Private Sub MatchCaseChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MatchCaseCheckBox.CheckedChanged
        ' The setting is written only when it differs from the checkbox. Setting a checkbox to the
        ' value already stored therefore writes nothing back. The two handlers below follow the
        ' same rule.
        If (Not modApp.Settings.MatchCase = Me.MatchCaseCheckBox.Checked) Then

            modApp.Settings.MatchCase = Me.MatchCaseCheckBox.Checked
        End If
    End Sub

    Private Sub SelectionOnlyChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SelectionOnlyCheckBox.CheckedChanged
        If (Not modApp.Settings.SelectionOnly = Me.SelectionOnlyCheckBox.Checked) Then

            modApp.Settings.SelectionOnly = Me.SelectionOnlyCheckBox.Checked
        End If
    End Sub

    Private Sub PostFilterListChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PostFilterCheckBox.CheckedChanged
        If (Not modApp.Settings.PostFilterList = Me.PostFilterCheckBox.Checked) Then

            modApp.Settings.PostFilterList = Me.PostFilterCheckBox.Checked
        End If
    End Sub

    Friend NotInheritable Class FileResult
        Public Mode As SearchMode
        Public Scope As ScanMode
        Public HasError As Boolean = False

        ''' <summary>
        ''' New results start without an error, with empty rather than Nothing texts.
        ''' </summary>
        Public Sub New(ByVal eMode As SearchMode, ByVal eScope As ScanMode)
            Me.Mode = eMode
            Me.Scope = eScope
            Me.HasError = False
            Me.FilePath = String.Empty
            Me.ResultText = String.Empty
        End Sub
        Public FilePath As String
        Public ResultText As String
    End Class

    Public Enum SearchMode
        Find = 0
        Replace = 1
    End Enum

    ''' <summary>
    ''' None is 0, so a new ScanMode field defaults to None.
    ''' </summary>
    Public Enum ScanMode
        None = 0
        singleLine = 1
        multipleLines = 2
    End Enum

End Class
