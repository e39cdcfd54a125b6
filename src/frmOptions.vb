''' <summary>
''' Windows Forms dialog that shows the application's Settings, lets the user edit them and writes
''' them back when OK is pressed. Load copies each setting into its control. The ignore and allow
''' extension lists are rebuilt from stored delimited strings, and each item's check state comes
''' from IgnoredExtensions and AllowedExtensions. OK turns the lists back into a full string and a
''' string of unchecked items, saves Settings, recomputes both extension sets and refreshes frmMain.
''' Each list's single button adds a typed extension or removes selected items, depending on its
''' caption, and the focus handlers switch that caption and the form's AcceptButton.
''' </summary>
Public Class frmOptions
    ' Separator of the stored extension lists, and the texts removed from a typed extension.
    Private Const ListDelimiter As String = StringTools.strListDelimiter
    ''' <summary>
    ''' The typed text has every Wildcard removed first, then one leading ExtensionPrefix, so
    ''' "*.txt" becomes ".txt" and then "txt".
    ''' </summary>
    Private Const ExtensionPrefix As String = "."
    Private Const Wildcard As String = "*"
    ''' <summary>
    ''' The duplicate warning puts the trimmed, lower-cased extension between these two texts, e.g.
    ''' "The file extension 'txt' is already in the list."
    ''' </summary>
    Private Const DuplicateMessageStart As String = "The file extension '"
    Private Const DuplicateMessageEnd As String = "' is already in the list."

    ''' <summary>
    ''' Reads only Settings and the two extension sets; no control value reaches Settings until
    ''' btnOK_Click runs.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Populate user interface
        Me.cmbStartupMode.SelectedIndex = Settings.StartPosition

        ' Convert old versions of this setting
        If Settings.DefaultClickAction > XmlSettings.FileListAction.OpenWithWordpad Then
            ' Set new default value
            Me.cmbDefaultClickAction.SelectedIndex = 0
        Else
            ' Set user settings value
            Me.cmbDefaultClickAction.SelectedIndex = Settings.DefaultClickAction
        End If

        ' A stored action of -1 passes the check above and leaves the combo with no selection;
        ' item 0 is chosen instead so that OK never saves -1.
        If Me.cmbDefaultClickAction.SelectedIndex = -1 Then
            Me.cmbDefaultClickAction.SelectedIndex = 0
        End If

        Me.TabControl1.Select()

        Me.chkTooltips.Checked = Settings.InfoTooltips

        ' Setting Checked above raises chkTooltips_CheckedChanged only when the value really
        ' changes, so the form's tooltip state is also set here directly.
        Me.tipInfo.Active = Settings.InfoTooltips

        Me.chkUpdates.Checked = Settings.CheckForUpdates

        Me.chkIgnoreLargeFiles.Checked = Settings.IgnoreLargeFiles

        ' NumericUpDown rejects a value outside its Minimum and Maximum, so the stored size must
        ' lie in the designer's range; the assignment also raises numLargeFileSize_ValueChanged,
        ' which builds the size tooltip.
        Me.numLargeFileSize.Value = Settings.LargeFileSize

        ' Each CheckedChanged handler clears the other box, so if both stored flags are True, the
        ' Allow assignment below unchecks Ignore and only the allow filter stays on.
        Me.chkIgnoreFileExtensions.Checked = Settings.IgnoreFilter

        Me.chkAllowFileExtensions.Checked = Settings.AllowFilter

        Dim FileExtensions As List(Of String)

        Dim fileExtensionNew As ListViewItem

        ' Populate Ignore List listview
        Me.lstIgnoreFileExtensions.Items.Clear()

        ' Each entry of the stored string becomes one list item in stored order; an empty setting
        ' leaves the list empty.
        FileExtensions = XmlSettings.SplitToList(Settings.IgnoreFilterItems)

        For Each extension As String In FileExtensions
            fileExtensionNew = New ListViewItem(extension)

            ' IgnoredExtensions is reassigned on Apply from the ignore items and their disabled subset. An
            ' extension in it shows checked, so unchecked items stay disabled.
            fileExtensionNew.Checked = IgnoredExtensions.Contains(extension)

            Me.lstIgnoreFileExtensions.Items.Add(fileExtensionNew)
        Next

        ' Populate Allow List listview
        Me.lstAllowFileExtensions.Items.Clear()

        FileExtensions = XmlSettings.SplitToList(Settings.AllowFilterItems)

        For Each extension As String In FileExtensions
            fileExtensionNew = New ListViewItem(extension)

            ' AllowedExtensions plays the same role for the allow list.
            fileExtensionNew.Checked = AllowedExtensions.Contains(extension)

            Me.lstAllowFileExtensions.Items.Add(fileExtensionNew)
        Next

        ' Display relevant extensions filter and disable irrelevant one
        chkIgnoreFileExtensions_CheckedChanged(Me, Nothing)
        ' Display relevant extensions filter and disable irrelevant one
        chkAllowFileExtensions_CheckedChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Setting the captions raises the TextChanged handlers, which put the add icon back, so both
    ''' buttons start in add mode the next time the form is shown.
    ''' </summary>
    Private Sub frmOptions_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then
            ' Reset add button captions back to default state before form hides
            Me.btnAddFileExtensionToIgnore.Text = "Save"
            Me.btnAddFileExtensionToAllow.Text = "Save"
        End If
    End Sub

    ''' <summary>
    ''' An enabled allow filter with no checked item is refused: the dialog switches to tab index 2
    ''' (expected to be the allow list page), nothing is saved and the form stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.chkAllowFileExtensions.Checked = True AndAlso Me.lstAllowFileExtensions.CheckedItems.Count = 0 Then
            ' Show active file extension filter page
            Me.TabControl1.SelectedIndex = 2

            MsgBox("No extensions have been selected in the extensions filter or the filter is empty." & Environment.NewLine & "Add at least one extension or disable the filter to apply.", MsgBoxStyle.Exclamation)
        Else
            ' The wait cursor stays until the settings are saved and the main form is refreshed,
            ' and is reset just before Close.
            Me.Cursor = Cursors.WaitCursor

            With Settings
                .StartPosition = CType(Me.cmbStartupMode.SelectedIndex, XmlSettings.WindowStartPosition)
                ' The same index-as-enum rule holds for XmlSettings.FileListAction. The five items
                ' (indexes 0 to 4) match the check against OpenWithWordpad in Load.
                .DefaultClickAction = CType(Me.cmbDefaultClickAction.SelectedIndex, XmlSettings.FileListAction)
                .InfoTooltips = Me.chkTooltips.Checked
                .CheckForUpdates = Me.chkUpdates.Checked
                .IgnoreLargeFiles = Me.chkIgnoreLargeFiles.Checked
                .LargeFileSize = CInt(Me.numLargeFileSize.Value)

                ' Temp lists representing each ignore list items, each string representing a created XML sub node
                Dim ignoreList, ignoreListDisabled As String
                ' The same listItem variable is reused by the allow loop below.
                Dim listItem As ListViewItem

                ignoreList = String.Empty
                ignoreListDisabled = String.Empty

                ' Save disabled and enabled extensions only
                For Each listItem In Me.lstIgnoreFileExtensions.Items
                    ' Every item is followed by ListDelimiter. The trailing separator is then
                    ' stripped with TrimEnd(CChar(ListDelimiter)), so the two stay in agreement. An empty
                    ' list yields an empty string.
                    ignoreList &= listItem.Text & ListDelimiter

                    ' Example: items txt (checked) and log (unchecked) give ignoreList "txt",
                    ' delimiter, "log" and ignoreListDisabled "log" alone; checked items are only
                    ' in the full string.
                    If Not listItem.Checked Then
                        ignoreListDisabled &= listItem.Text & ListDelimiter
                    End If
                Next

                ' Remove last extension separator
                ignoreList = ignoreList.TrimEnd(CChar(ListDelimiter))
                ' CChar keeps only the first character of ListDelimiter, and TrimEnd drops every
                ' trailing copy of it.
                ignoreListDisabled = ignoreListDisabled.TrimEnd(CChar(ListDelimiter))

                ' The full list keeps every item and the disabled list keeps only the unchecked
                ' ones; Load needs both through the recomputed extension sets.
                .IgnoreFilterItems = ignoreList
                .IgnoreFilterItemsDisabled = ignoreListDisabled

                ' The allow list is serialized in exactly the same way as the ignore list above.
                Dim allowList, allowListDisabled As String

                allowList = String.Empty
                allowListDisabled = String.Empty

                ' Save disabled and enabled extensions only
                For Each listItem In Me.lstAllowFileExtensions.Items
                    allowList &= listItem.Text & ListDelimiter

                    If Not listItem.Checked Then
                        allowListDisabled &= listItem.Text & ListDelimiter
                    End If
                Next

                ' Remove last extension separator
                allowList = allowList.TrimEnd(CChar(ListDelimiter))

                ' Remove last extension separator
                allowListDisabled = allowListDisabled.TrimEnd(CChar(ListDelimiter))

                ' An allow list with every item checked stores an empty disabled string.
                .AllowFilterItems = allowList
                .AllowFilterItemsDisabled = allowListDisabled

                ' Save enable ignore list
                .IgnoreFilter = Me.chkIgnoreFileExtensions.Checked

                ' Save enable allow list
                .AllowFilter = Me.chkAllowFileExtensions.Checked

                ' Save definitions to disk
                .Save()

                ' This runs after Save and after all filter properties are assigned. Load reads
                ' IgnoredExtensions and AllowedExtensions to restore each item's check state.
                IgnoredExtensions = XmlSettings.GetItemsNotIn(.IgnoreFilterItems, .IgnoreFilterItemsDisabled)
                ' The two sets are reassigned only after Save has succeeded, so a failing Save
                ' leaves the sets used by Load unchanged.
                AllowedExtensions = XmlSettings.GetItemsNotIn(.AllowFilterItems, .AllowFilterItemsDisabled)
            End With

            ' Both calls come after the settings and extension sets are updated, so frmMain sees
            ' the new values.
            frmMain.HelpToolTip.Active = Settings.InfoTooltips

            frmMain.UpdateFileExtensionLabel()

            Me.Cursor = Cursors.Default

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Resets only the controls of the selected tab to the values of a new XmlSettings instance;
    ''' Settings itself is written only if OK is pressed later.
    ''' </summary>
    Private Sub btnRestoreDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreDefaults.Click
        Dim questionText As String = "Restore settings for "

        Dim result As MsgBoxResult

        result = MsgBox(questionText & Me.TabControl1.SelectedTab.Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

        If result = MsgBoxResult.Yes Then
            ' Reset form options to default settings

            Try
                ' Get default settings
                Dim xmlOptions As New XmlSettings

                ' Tabs are told apart by window handle; a selected tab that matches none of the
                ' three below changes nothing.
                Dim selectedTabHandle As IntPtr = Me.TabControl1.SelectedTab.Handle

                If selectedTabHandle = Me.tabGeneral.Handle Then
                    Me.cmbStartupMode.SelectedIndex = xmlOptions.StartPosition

                    ' Unlike Load, there is no range check on the default action here; the value
                    ' is used as the combo index directly.
                    Me.cmbDefaultClickAction.SelectedIndex = xmlOptions.DefaultClickAction

                    Me.chkIgnoreLargeFiles.Checked = xmlOptions.IgnoreLargeFiles

                    Me.numLargeFileSize.Value = xmlOptions.LargeFileSize

                    Me.chkTooltips.Checked = xmlOptions.InfoTooltips

                    Me.tipInfo.Active = xmlOptions.InfoTooltips

                    ' This takes effect on the main form at once, before OK is pressed.
                    frmMain.HelpToolTip.Active = xmlOptions.InfoTooltips

                    Me.chkUpdates.Checked = xmlOptions.CheckForUpdates
                ElseIf selectedTabHandle = Me.tabIgnoreList.Handle Then
                    ' Setting this to True raises chkIgnoreFileExtensions_CheckedChanged, which
                    ' unchecks the allow filter box.
                    Me.chkIgnoreFileExtensions.Checked = xmlOptions.IgnoreFilter

                    Me.lstIgnoreFileExtensions.Items.Clear()

                    For Each extension As String In XmlSettings.SplitToList(xmlOptions.IgnoreFilterItems)
                        Dim fileExtensionNew As New ListViewItem(extension)

                        ' Every default extension is shown checked (enabled), while Load takes
                        ' check states from IgnoredExtensions.
                        fileExtensionNew.Checked = True

                        Me.lstIgnoreFileExtensions.Items.Add(fileExtensionNew)
                    Next
                ElseIf selectedTabHandle = Me.tabAllowList.Handle Then
                    Me.chkAllowFileExtensions.Checked = xmlOptions.AllowFilter

                    Me.lstAllowFileExtensions.Items.Clear()

                    For Each extension As String In XmlSettings.SplitToList(xmlOptions.AllowFilterItems)
                        Dim fileExtensionNew As New ListViewItem(extension)

                        fileExtensionNew.Checked = True

                        Me.lstAllowFileExtensions.Items.Add(fileExtensionNew)
                    Next
                End If
            Catch ex As Exception
                ' Controls updated before the exception keep their new values; only the remaining
                ' ones of that tab stay as they were.
                MsgBox("Cannot restore default values from disk:" & ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The change reaches both this form's tips and the main form's tips at once, before OK is
    ''' pressed.
    ''' </summary>
    Private Sub chkTooltips_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTooltips.CheckedChanged
        Me.tipInfo.Active = Me.chkTooltips.Checked
        frmMain.HelpToolTip.Active = Me.chkTooltips.Checked
    End Sub

    ''' <summary>
    ''' This handler and the allow one keep at most one filter on. Unchecking either one leaves both
    ''' off. The nested assignment sets the other box to False, and its handler then does nothing,
    ''' so the two never call each other in a loop.
    ''' </summary>
    Private Sub chkIgnoreFileExtensions_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIgnoreFileExtensions.CheckedChanged
        If Me.chkIgnoreFileExtensions.Checked Then
            Me.chkAllowFileExtensions.Checked = False
        End If
    End Sub

    Private Sub chkAllowFileExtensions_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllowFileExtensions.CheckedChanged
        If Me.chkAllowFileExtensions.Checked Then
            Me.chkIgnoreFileExtensions.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The caption chooses the action: "Save" (set while the text box has focus) adds the typed
    ''' extension and "Add" (set while the list has focus) removes the selected items.
    ''' </summary>
    Private Sub btnAddFileExtensionToAllow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddFileExtensionToAllow.Click
        Dim listOptionButtonCaption As String = Me.btnAddFileExtensionToAllow.Text.ToLower

        If listOptionButtonCaption = "save" Then
            ' Save button clicked
            If Me.txtAllowFileExtension.Text.Trim = String.Empty Then
                MsgBox("No file extension typed, please enter a valid file extension.", MsgBoxStyle.Information)

                Me.txtAllowFileExtension.Focus()
            Else
                ' User has typed a value
                If Me.txtAllowFileExtension.Text.Contains(ListDelimiter) Then
                    ' The delimiter check runs before any cleanup, because a delimiter inside an
                    ' item would split it into several items when btnOK_Click saves the list and
                    ' Load splits it again.
                    MsgBox("No file extension delimiters are allowed by user, please enter valid extension without delimiters", MsgBoxStyle.Information)

                    Me.txtAllowFileExtension.Focus()

                    Exit Sub
                End If

                ' Example: " *.TXT " loses the wildcard and spaces to give ".TXT", then its
                ' leading dot to give "TXT", and the item below is stored as "txt".
                Me.txtAllowFileExtension.Text = Me.txtAllowFileExtension.Text.Replace(Wildcard, String.Empty).Trim

                ' Only one leading prefix is removed, so "..txt" becomes ".txt".
                If Me.txtAllowFileExtension.Text.StartsWith(ExtensionPrefix) Then
                    Me.txtAllowFileExtension.Text = Me.txtAllowFileExtension.Text.Remove(0, 1).Trim
                End If

                ' CheckAllowList trims and lower-cases the text, then compares it with each item's
                ' text exactly.
                If CheckAllowList(Me.txtAllowFileExtension.Text) Then
                    MsgBox(DuplicateMessageStart & Me.txtAllowFileExtension.Text.Trim.ToLower & DuplicateMessageEnd, MsgBoxStyle.Exclamation)

                    Me.txtAllowFileExtension.Focus()

                    Exit Sub
                End If

                ' Lower-casing here keeps new items in the form that the duplicate check compares
                ' against.
                Dim fileExtensionNew As New ListViewItem(Me.txtAllowFileExtension.Text.Trim.ToLower)

                Me.lstAllowFileExtensions.Items.Add(fileExtensionNew)

                ' The new item becomes the only selection, is checked (enabled) and is scrolled
                ' into view.
                Me.lstAllowFileExtensions.SelectedItems.Clear()

                fileExtensionNew.Selected = True

                fileExtensionNew.Checked = True

                Me.lstAllowFileExtensions.EnsureVisible(fileExtensionNew.Index)

                Me.txtAllowFileExtension.Text = String.Empty

                ' Returning focus to the text box raises its GotFocus handler, so the button stays
                ' in Save mode for the next entry.
                Me.txtAllowFileExtension.Focus()
            End If
        ElseIf listOptionButtonCaption = "add" Then
            ' Add button clicked
            If Me.lstAllowFileExtensions.SelectedItems.Count = 0 Then
                ' If now items are selectd
                MsgBox("No extensions have been selected for removal.", MsgBoxStyle.Information)

                Me.lstAllowFileExtensions.Focus()

                Exit Sub
            Else
                ' Request confirmation unless the shift key is down during method call
                If Not My.Computer.Keyboard.ShiftKeyDown Then
                    ' With Shift held, the selected items are removed without this question.
                    If MsgBox("Remove selected extensions?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                        Me.lstAllowFileExtensions.Focus()

                        Exit Sub
                    End If
                End If

                ' Remove selected items
                For Each extension As ListViewItem In Me.lstAllowFileExtensions.SelectedItems
                    extension.Remove()
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any other caption leaves the current image in place.
    ''' </summary>
    Private Sub btnAddFileExtensionToAllow_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddFileExtensionToAllow.TextChanged
        Dim listOptionButtonCaption As String = Me.btnAddFileExtensionToAllow.Text.ToLower

        If listOptionButtonCaption = "save" Then
            Me.btnAddFileExtensionToAllow.Image = Icons.AddFileExtension
        Else
            If listOptionButtonCaption = "add" Then
                Me.btnAddFileExtensionToAllow.Image = Icons.RemoveFileExtension
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter while typing now adds the extension instead of closing the dialog.
    ''' </summary>
    Private Sub txtAllowFileExtension_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAllowFileExtension.GotFocus
        Me.btnAddFileExtensionToAllow.Text = "Save"

        ' Set sate of dialog buttons
        Me.AcceptButton = Me.btnAddFileExtensionToAllow
    End Sub

    ''' <summary>
    ''' With the list focused, the button switches to remove mode and Enter goes back to OK.
    ''' </summary>
    Private Sub lstAllowFileExtensions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAllowFileExtensions.GotFocus
        Me.btnAddFileExtensionToAllow.Text = "Add"

        ' Set sate of dialog buttons
        Me.AcceptButton = Me.btnOK
    End Sub

    ''' <summary>
    ''' e.Label is Nothing when the user cancels the edit or leaves the text unchanged; that case
    ''' ends here without a duplicate check.
    ''' </summary>
    Private Sub lstAllowFileExtensions_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lstAllowFileExtensions.AfterLabelEdit
        ' Check if name was not actually changed
        If IsNothing(e.Label) Then
            ' Leave it 
            e.CancelEdit = True

            Exit Sub
        End If

        ' The edited item is still in the list with its old text, so typing the same text again
        ' also counts as a duplicate.
        If CheckAllowList(e.Label) Then
            ' Show error message
            MsgBox(DuplicateMessageStart & e.Label.Trim.ToLower & DuplicateMessageEnd, MsgBoxStyle.Exclamation)

            ' Cancel the user's change
            e.CancelEdit = True
        End If
    End Sub

    Private Sub lstAllowFileExtensions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstAllowFileExtensions.KeyDown
        ' The list has focus while the key is pressed, so its GotFocus handler has set the caption
        ' to "Add" and the click handler takes the removal path.
        If e.KeyCode = Keys.Delete AndAlso Me.lstAllowFileExtensions.SelectedItems.Count > 0 Then btnAddFileExtensionToAllow_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Works like btnAddFileExtensionToAllow_Click, but on the ignore text box and list.
    ''' </summary>
    Private Sub btnAddFileExtensionToIgnore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddFileExtensionToIgnore.Click
        Dim listOptionButtonCaption As String = Me.btnAddFileExtensionToIgnore.Text.ToLower

        If listOptionButtonCaption = "save" Then
            ' Save button clicked
            If Me.txtIgnoreFileExtension.Text.Trim = String.Empty Then
                MsgBox("No file extension typed, please enter a valid file extension.", MsgBoxStyle.Information)

                Me.txtIgnoreFileExtension.Focus()
            Else
                ' User has typed a value
                If Me.txtIgnoreFileExtension.Text.Contains(ListDelimiter) Then
                    MsgBox("No file extension delimiters are allowed by user, please enter valid extension without delimiters", MsgBoxStyle.Information)

                    Me.txtIgnoreFileExtension.Focus()

                    Exit Sub
                End If

                Me.txtIgnoreFileExtension.Text = Me.txtIgnoreFileExtension.Text.Replace(Wildcard, String.Empty).Trim

                If Me.txtIgnoreFileExtension.Text.StartsWith(ExtensionPrefix) Then
                    Me.txtIgnoreFileExtension.Text = Me.txtIgnoreFileExtension.Text.Remove(0, 1).Trim
                End If

                If CheckIgnoreList(Me.txtIgnoreFileExtension.Text) Then
                    MsgBox(DuplicateMessageStart & Me.txtIgnoreFileExtension.Text.Trim.ToLower & DuplicateMessageEnd, MsgBoxStyle.Exclamation)

                    Me.txtIgnoreFileExtension.Focus()

                    Exit Sub
                End If

                ' The text was already trimmed above, so only lower-casing is needed here.
                Dim fileExtensionNew As New ListViewItem(Me.txtIgnoreFileExtension.Text.ToLower)

                Me.lstIgnoreFileExtensions.Items.Add(fileExtensionNew)

                Me.lstIgnoreFileExtensions.SelectedItems.Clear()

                fileExtensionNew.Selected = True

                fileExtensionNew.Checked = True

                Me.lstIgnoreFileExtensions.EnsureVisible(fileExtensionNew.Index)

                Me.txtIgnoreFileExtension.Text = String.Empty

                Me.txtIgnoreFileExtension.Focus()
            End If
        ElseIf listOptionButtonCaption = "add" Then
            ' Add button clicked
            If Me.lstIgnoreFileExtensions.SelectedItems.Count = 0 Then
                ' If now items are selectd
                MsgBox("No extensions have been selected for removal.", MsgBoxStyle.Information)

                Me.lstIgnoreFileExtensions.Focus()

                Exit Sub
            Else
                ' Request confirmation unless the shift key is down during method call
                If Not My.Computer.Keyboard.ShiftKeyDown Then
                    If MsgBox("Remove selected extensions?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                        Me.lstIgnoreFileExtensions.Focus()

                        Exit Sub
                    End If
                End If

                ' Remove selected items
                For Each extension As ListViewItem In Me.lstIgnoreFileExtensions.SelectedItems
                    extension.Remove()
                Next
            End If
        End If
    End Sub

    Private Sub btnAddFileExtensionToIgnore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddFileExtensionToIgnore.TextChanged
        Dim listOptionButtonCaption As String = Me.btnAddFileExtensionToIgnore.Text.ToLower

        If listOptionButtonCaption = "save" Then
            Me.btnAddFileExtensionToIgnore.Image = Icons.AddFileExtension
        Else
            If listOptionButtonCaption = "add" Then
                Me.btnAddFileExtensionToIgnore.Image = Icons.RemoveFileExtension
            End If
        End If
    End Sub

    Private Sub txtIgnoreFileExtension_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIgnoreFileExtension.GotFocus
        Me.btnAddFileExtensionToIgnore.Text = "Save"

        ' Set sate of dialog buttons
        Me.AcceptButton = Me.btnAddFileExtensionToIgnore
    End Sub

    Private Sub lstIgnoreFileExtensions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstIgnoreFileExtensions.GotFocus
        Me.btnAddFileExtensionToIgnore.Text = "Add"

        ' Set sate of dialog buttons
        Me.AcceptButton = Me.btnOK
    End Sub

    Private Sub lstIgnoreFileExtensions_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lstIgnoreFileExtensions.AfterLabelEdit
        ' Check if name was not actually changed
        If IsNothing(e.Label) Then
            ' Leave it 
            e.CancelEdit = True

            Exit Sub
        End If

        If CheckIgnoreList(e.Label) Then
            ' Show error message
            MsgBox(DuplicateMessageStart & e.Label.Trim.ToLower & DuplicateMessageEnd, MsgBoxStyle.Exclamation)

            ' Cancel the user's change
            e.CancelEdit = True
        End If
    End Sub

    Private Sub lstIgnoreFileExtensions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstIgnoreFileExtensions.KeyDown
        ' As with the allow list, the focused list has set the caption to "Add", so Delete removes
        ' the selected items.
        If e.KeyCode = Keys.Delete AndAlso Me.lstIgnoreFileExtensions.SelectedItems.Count > 0 Then btnAddFileExtensionToIgnore_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Returns True on the first item whose text equals the trimmed, lower-cased argument, e.g. "
    ''' TXT" matches "txt"; an empty list returns False.
    ''' </summary>
    Private Function CheckIgnoreList(ByVal fileExtension As String) As Boolean
        ' Display error on duplicate file extension
        ' Loop through all items if first character pattern matches
        For index As Integer = 0 To Me.lstIgnoreFileExtensions.Items.Count - 1
            If (fileExtension.Trim.ToLower = Me.lstIgnoreFileExtensions.Items(index).Text) Then
                Return True
            End If
        Next index

        Return False
    End Function

    ''' <summary>
    ''' Same comparison as CheckIgnoreList, over the allow list items.
    ''' </summary>
    Private Function CheckAllowList(ByVal fileExtension As String) As Boolean
        ' Display error on duplicate file extension
        ' Loop through all items if first character pattern matches
        For index As Integer = 0 To Me.lstAllowFileExtensions.Items.Count - 1
            If (fileExtension.Trim.ToLower = Me.lstAllowFileExtensions.Items(index).Text) Then
                Return True
            End If
        Next index

        Return False
    End Function

    ''' <summary>
    ''' The value is treated as bytes. Example: 5242880 gives "5.00 Megabytes" and "5,120.00
    ''' Kilobytes", with "N" using two decimals and the current culture's separators.
    ''' </summary>
    Private Sub numLargeFileSize_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numLargeFileSize.ValueChanged
        ' Compose tooltip string
        Dim tooltipText As String = Format(CDbl(Me.numLargeFileSize.Value) / 1024 ^ 2, "N") & " Megabytes" & vbCrLf

        tooltipText &= Format(CDbl(Me.numLargeFileSize.Value) / 1024, "N") & " Kilobytes"

        ' Add tooltip to control dynamically
        Me.tipInfo.SetToolTip(Me.lblFileSizeUnit, tooltipText)
    End Sub

    Private Sub lblFileSizeUnit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFileSizeUnit.MouseHover
        ' Hovering rebuilds the tooltip from the current value before the tip appears.
        numLargeFileSize_ValueChanged(Me, Nothing)
    End Sub

    Private Sub lblCheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCheckUpdate.Click
        frmUpdater.CheckUpdates(True)
    End Sub

#Region "Set default buttons on tab change"
    ''' <summary>
    ''' Only tab 0 resets AcceptButton to OK; on the list tabs the focus handlers of the text boxes
    ''' and lists choose it.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Set sate of dialog buttons when new tab gets selected
        If Me.TabControl1.SelectedIndex = 0 Then
            Me.AcceptButton = Me.btnOK
        End If
    End Sub
#End Region

End Class
