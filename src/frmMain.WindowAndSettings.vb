Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub TrackCenteredState(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosing, Me.ResizeBegin
        'Store the original size of the window, so that we can compare the final size after the resize ends.
        _savedSize = Me.Size

        ' Reset on every call so a stale value is never reused. The window counts as centred
        ' within 50 px either way horizontally, and from 23 px above to 33 px below vertically.
        ' For example, a 1920 px wide working area and an 800 px window give a centre of 560, so a
        ' Left of 510 to 610 qualifies.
        _isCentered = False

        'Check if the window is currently snapping to the middle of the screen (both x and y positions).
        If (Me.Left >= ((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) * 0.5) - 50 And Me.Left <= ((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) * 0.5) + 50) And (Me.Top >= ((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) * 0.5) - 23 And Me.Top <= ((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) * 0.5) + 33) Then
            _isCentered = True
        End If
    End Sub

    Private Sub SaveWindowState(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        'If the window size has changed then center the window on screen again.
        If _savedSize <> Me.Size Then
            ' Reached only when the size changed, so a plain move never re-centres the window.
            If _isCentered Then
                ' A window flush against the left or right edge of the working area stays where it
                ' is instead of being re-centred.
                If Me.Left <> Screen.PrimaryScreen.WorkingArea.Left And Me.Left <> Screen.PrimaryScreen.WorkingArea.Right - Me.Width Then
                    Me.CenterToScreen()
                End If
            End If
        End If

        'Make sure the window lays on the screen.
        KeepWithinWorkingArea()

        'Save the new window size.
        If Me.WindowState = FormWindowState.Normal AndAlso Settings.WindowSize <> Me.Size Then
            ' Only the size in the normal state is stored, so a maximized size never replaces the
            ' restore size.
            Settings.WindowSize = Me.Size
        End If
    End Sub

    ''' <summary>
    ''' Right and bottom are clamped before left and top, so a window larger than the working area
    ''' ends up with its top-left corner visible.
    ''' </summary>
    Private Sub KeepWithinWorkingArea()
        'Make sure that the window is not off screen.
        If Me.Left + Me.Width > Screen.PrimaryScreen.WorkingArea.Right Then Me.Left = Screen.PrimaryScreen.WorkingArea.Right - Me.Width
        If Me.Top + Me.Height > Screen.PrimaryScreen.WorkingArea.Bottom Then Me.Top = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height
        If Me.Left < Screen.PrimaryScreen.WorkingArea.Left Then Me.Left = Screen.PrimaryScreen.WorkingArea.Left
        If Me.Top < Screen.PrimaryScreen.WorkingArea.Top Then Me.Top = Screen.PrimaryScreen.WorkingArea.Top
    End Sub

    ''' <summary>
    ''' Returns False without touching pSettings unless the new settings file is missing and the old
    ''' one exists.
    ''' </summary>
    Private Function ConvertOldSettingsFile(ByRef pSettings As XmlSettings) As Boolean
        'Load the previous version settings. Add new settings to the list of filters and replace pSettings file with new version if needed.
        Dim nFilterList As List(Of String)

        Try
            'Determine the previous settings file.
            Dim oSettingsPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & Path.DirectorySeparatorChar & Application.CompanyName.Trim & Path.DirectorySeparatorChar & "File Find Replace vb.Settings"

            'Only convert when the new settings file is missing and the previous one exists.
            If File.Exists(pSettings.GetFilePath) OrElse Not File.Exists(oSettingsPath) Then Return False

            'Load the ignore filter list.
            nFilterList = XmlSettings.SplitToList(pSettings.IgnoreFilterItems)

            For Each sLine As String In File.ReadAllLines(oSettingsPath)
                Dim nValue As String = String.Empty
                ' Each old-format line starts with one digit and "=", for example "2=text". Digits
                ' other than 2, 3, 4, 5, 8 and 9 are ignored.
                For nFileLine As Integer = 0 To 9
                    'The value of the corresponding line on the old file format.
                    nValue = nFileLine & "="

                    'Check if the line contains the config value we want.
                    If sLine.StartsWith(nValue) Then
                        'Select the correct settings entry to use with this value.
                        Select Case nFileLine
                            Case 2
                                'FindText
                                pSettings.FindText = sLine.Substring(nValue.Length)
                            Case 3
                                'ReplaceText
                                pSettings.ReplaceText = sLine.Substring(nValue.Length)
                            Case 4
                                'AddFolderLocation
                                pSettings.AddFolderLocation = sLine.Substring(nValue.Length)
                            Case 5
                                'AddFolderPattern
                                pSettings.AddFolderFilePattern = sLine.Substring(nValue.Length)
                            Case 8
                                'MatchCase
                                pSettings.MatchCase = CBool(sLine.Substring(nValue.Length))
                            Case 9
                                'IgnoreFilterItems
                                sLine = sLine.Substring(nValue.Length)

                                'Add the new values in our filterlist to prevent duplicates.
                                For Each sFilterItem As String In sLine.Split(New String() {"; "}, StringSplitOptions.RemoveEmptyEntries)
                                    ' Entries are compared and stored in lower case, so "*.TMP"
                                    ' and "*.tmp" collapse into one.
                                    If Not nFilterList.Contains(sFilterItem.ToLower) Then nFilterList.Add(sFilterItem.ToLower)
                                Next

                                'Store the new filter list.
                                Dim nNewFilterList As String = String.Empty
                                For Each sFilterItem As String In nFilterList
                                    ' Each entry gets the list delimiter as suffix, so bak and tmp
                                    ' give "bak:tmp:", and the Trim below drops the last one.
                                    nNewFilterList += sFilterItem & StringTools.strListDelimiter
                                Next
                                ' Clearing the disabled list makes every merged filter start out
                                ' enabled.
                                pSettings.IgnoreFilterItems = nNewFilterList.Trim(CChar(StringTools.strListDelimiter)) : pSettings.IgnoreFilterItemsDisabled = String.Empty
                        End Select
                    End If
                Next
            Next

            'Try to remove the previous settings that aren't currently used anymore.
            Try
                ' This permanently removes the whole folder holding the old file. Any failure here
                ' is ignored, so the converted values are still kept.
                My.Computer.FileSystem.DeleteDirectory(Path.GetDirectoryName(oSettingsPath), Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox("Error while trying to load and convert to older version settings file: " & ex.Message, MsgBoxStyle.Critical)
        End Try

        ' Also reached after a caught error, so values converted before the failure stay in
        ' pSettings.
        Return pSettings.Changed
    End Function

    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.Title
        Me.Icon = Icons.AppIcon

        IconList.Images.Add(Icons.FoundImage)
        IconList.Images.Add(Icons.ErrorImage)

        'Set the picture image from the application icon.
        frmAbout.picBox.Image = Icons.AppIcon.ToBitmap

        'Load the settings.
        Try
            Settings = New XmlSettings()
            ' The current size and location act as defaults before the old file and the saved
            ' settings are applied.
            Settings.WindowSize = Me.Size
            Settings.WindowLocation = Me.Location
            'Replace any old settings file with a new updated format.
            ConvertOldSettingsFile(Settings)
            'Load the configuration file, if possible.
            XmlSettings.Load(Settings)
        Catch ex As Exception
            ' The program cannot run without settings, so it ends right after this message.
            MsgBox("Critical error while loading settings: " & ex.Message, MsgBoxStyle.Critical)
            End
        End Try

        'Build the filter lists.
        IgnoredExtensions = XmlSettings.GetItemsNotIn(Settings.IgnoreFilterItems, Settings.IgnoreFilterItemsDisabled)
        AllowedExtensions = XmlSettings.GetItemsNotIn(Settings.AllowFilterItems, Settings.AllowFilterItemsDisabled)

        'Restore the find and replace text.
        SearchTextBox.Text = Settings.FindText
        ReplaceTextBox.Text = Settings.ReplaceText

        'Add folder textboxes
        frmAddFolder.FolderTextBox.Text = Settings.AddFolderLocation
        frmAddFolder.FilePatternTextBox.Text = Settings.AddFolderFilePattern
        frmAddFolder.IncludeSubfoldersCheckBox.Checked = Settings.AddFolderSubFolders
        MatchCaseCheckBox.Checked = Settings.MatchCase
        SelectionOnlyCheckBox.Checked = Settings.SelectionOnly
        PostFilterCheckBox.Checked = Settings.PostFilterList
        HelpToolTip.Active = Settings.InfoTooltips

        'Update the file extension label.
        UpdateFileExtensionLabel()

        'Restore the previousely set size and location of the window.
        Me.Size = Settings.WindowSize
        ' The size is set first so that centring and the on-screen check use the restored size.
        If Settings.StartPosition = XmlSettings.WindowStartPosition.CenterScreen Then
            Me.CenterToScreen()
        Else
            ' Manual keeps the designer's CenterScreen from moving the window when it is first shown.
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = Settings.WindowLocation
            KeepWithinWorkingArea()
        End If

        'Maximize if the restore was maximized
        If Settings.WindowState = FormWindowState.Maximized Then
            ' Maximizing after the size and location are set keeps them as the bounds used when
            ' the window is restored.
            Me.WindowState = Settings.WindowState
        End If

        'Check passed command-line arguments.
        Try
            'Open the scanning window if we have command-line arguments.
            Dim sFileList As String = String.Empty
            ' Arguments that are neither an existing file nor folder are dropped, and an exception
            ' on one argument does not stop the others.
            For Each File As String In My.Application.CommandLineArgs
                Try
                    'Check if the filepath is a valid file or directory.
                    If Directory.Exists(File) OrElse IO.File.Exists(File) Then
                        sFileList &= File & vbCrLf
                    End If
                Catch
                End Try
            Next
            If sFileList <> String.Empty Then
                ' Paths are joined with CRLF and split back here, and empty entries left by the
                ' line breaks are removed.
                frmScanning.StartScanOfPaths(sFileList.Split(New Char() {ControlChars.Cr, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries))
            End If
        Catch ex As Exception
            MsgBox("Error while checking command-line arguments: " & ex.Message, MsgBoxStyle.Critical)
        End Try

        'Check for updates online.
        If Settings.CheckForUpdates Then
            frmUpdater.CheckUpdates(False)
        End If
    End Sub
End Class
