' Plays an ordered performance playlist through a Windows Media Player control. Candidate tracks
' come into gvLstTracks from a file dialog or an audio CD. They are moved into gvPlayList with a
' pause-at-end flag, and QuePlaylist copies gvPlayList's paths into the player's current playlist
' in row order, so a grid row index and a player playlist index refer to the same track.
' PlayStateChange and CurrentItemChange keep nCurrentlyPlayingPos, the selected row, the editing
' buttons and the remaining-time label in step with the player; a per-row pause works by muting at
' MediaEnded and pausing when the next track reaches Playing. Playlists are saved as .lpt text
' files, and the five most recently used paths are kept in My.Settings.
Imports System.Collections.Specialized
Imports System.IO
Imports Microsoft.Win32
Imports WMPLib
Public Class PlayTrackWithPlayerForm
    ''' <summary>
    ''' Column indexes of gvPlayList. The same order is used for the pipe-separated fields of each
    ''' track line in a .lpt file, so changing these values also changes how saved files are read
    ''' back.
    ''' </summary>
    Enum Cols As Integer
        Title = 0
        PauseAtEnd = 1
        TrackPath = 2
    End Enum

    ''' <summary>
    ''' Column indexes of gvLstTracks, which has no pause flag, so its path sits at index 1 rather
    ''' than 2.
    ''' </summary>
    Enum TracksCols As Integer
        Title = 0
        TrackPath = 1
    End Enum

    ''' <summary>
    ''' Set at MediaEnded and cleared at the next Playing state; together with
    ''' bPauseAfterCurrentSong it tells the Playing case that the player advanced on its own after a
    ''' flagged row.
    ''' </summary>
    Private bEndOfTrack As Boolean = False
    ''' <summary>
    ''' Sum of all playlist track durations, set by GetPerformanceDurationFromPlaylistFormated and
    ''' added to the time of day in QuePlaylist to show the expected end time.
    ''' </summary>
    Private tsDuration As TimeSpan
    ''' <summary>
    ''' Track duration in seconds keyed by source URL, refilled on every CalcDuration and read by
    ''' UpdateTimeRemaining through each row's TrackPath cell.
    ''' </summary>
    Private hsTrackDurations As New Collections.Hashtable
    ''' <summary>
    ''' The first two lines of a loaded .lpt file, kept as text: a row index and a playback position
    ''' in seconds. QuePlaylist converts them only when bRestartPlaylist is set.
    ''' </summary>
    Private sPlayListRestartTrack As String
    Private sPlayListRestartPosition As String
    ''' <summary>
    ''' Set by the restart question in LoadPlayListFromFile, consumed and cleared by QuePlaylist,
    ''' and cleared by a double-click so a manual track choice takes precedence.
    ''' </summary>
    Private bRestartPlaylist As Boolean = False
    ''' <summary>
    ''' Recently used playlist paths, newest first, capped at five by
    ''' UpdatePlayListSettingsCollection and written back to My.Settings.
    ''' </summary>
    Private sCurrentPlaylistStrings As New StringCollection
    ''' <summary>
    ''' A .lpt path taken from the command line in New, before the form exists, and loaded in
    ''' Form_Load in place of the last playlist.
    ''' </summary>
    Private sPlayListFileAsStartupParm As String = String.Empty
    ''' <summary>
    ''' Set in Form_Load when the stored key validates; while False, playback is stopped at any row
    ''' past index 2.
    ''' </summary>
    Public bRegistered As Boolean = False
    ''' <summary>
    ''' Index of the gvPlayList row whose path matches the player's current media, set in
    ''' CurrentItemChange. It reads the ended row's pause flag at MediaEnded and is the lower bound
    ''' for UpdateTimeRemaining.
    ''' </summary>
    Private nCurrentlyPlayingPos As Integer = 0
    ''' <summary>
    ''' Volume saved before muting or fading, so the Playing case and the fade buttons can restore
    ''' it.
    ''' </summary>
    Private nCurrentVolume As Integer = 0
    ''' <summary>
    ''' Copied from the pause flag of the row that just ended; tells the next Playing state to pause
    ''' instead of letting the track run.
    ''' </summary>
    Private bPauseAfterCurrentSong As Boolean = False
    Private oCdromRip As IWMPCdromRip

    ''' <summary>
    ''' Space toggles only between Playing and Paused; in any other state it does nothing, so it
    ''' cannot start a stopped playlist. ctlPlayer_KeyPress does the same when the player control
    ''' has focus.
    ''' </summary>
    Private Sub PlayTrackWithPlayerForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = " "c Then
            If ctlPlayer.playState = WMPPlayState.wmppsPlaying Then
                ctlPlayer.Ctlcontrols.pause()
            ElseIf ctlPlayer.playState = WMPPlayState.wmppsPaused Then
                ctlPlayer.Ctlcontrols.play()
            End If
        End If
    End Sub

    Private Sub PlayTrackWithPlayerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oRegKey As RegistryKey
        ' With autoStart off, assigning media or a playlist does not start playback by itself.
        ctlPlayer.settings.autoStart = False
        lblPerformanceDuration.Text = "0:0"
        lblStartTime.Text = ""
        lblEndTime.Text = ""
        updnFadeOutSecs.Value = 3
        tmrRip.Enabled = False
        ' Both settings are stored as strings; an empty string means nothing was saved yet, so the
        ' control's default volume and the fade value of 3 seconds stay.
        If My.Settings.LastVolume <> "" Then ctlPlayer.settings.volume = Convert.ToInt16(My.Settings.LastVolume)
        If My.Settings.FadeOutSecs <> "" Then updnFadeOutSecs.Value = My.Settings.FadeOutSecs

        ' The stored registration value under the current user hive is passed to
        ' CommonCode.ValidateRegKey; a missing key or value leaves bRegistered False.
        oRegKey = Registry.CurrentUser
        oRegKey = oRegKey.OpenSubKey("SOFTWARE\\SOLLATRA")
        If oRegKey IsNot Nothing Then
            Dim sKey As String = oRegKey.GetValue("LPTP")
            If CommonCode.ValidateRegKey(sKey) = True Then
                Me.bRegistered = True
            End If
        End If

        If Not bRegistered Then
            RequestRegistry()
        End If

        ' Tested again after RequestRegistry, so the demo suffix is added only if bRegistered is
        ' still False once that dialog closes.
        If Not bRegistered Then
            Me.Text &= " Demo Mode - 3 track limit"
        End If

        AddMostRecentMenu()
        Me.Activate()

        ' A command-line playlist wins and becomes the new LastPlayList. Otherwise the user is
        ' asked about the last one, and answering No clears LastPlayList so the question is not
        ' repeated on the next start.
        If sPlayListFileAsStartupParm <> "" Then
            LoadPlayListFromFile(sPlayListFileAsStartupParm)
            My.Settings.LastPlayList = sPlayListFileAsStartupParm
            My.Settings.Save()
        ElseIf My.Settings.LastPlayList <> "" Then
            If MessageBox.Show("Reload last playing Playlist?", "Restart", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = MsgBoxResult.Yes Then
                LoadPlayListFromFile(My.Settings.LastPlayList)
            Else
                My.Settings.LastPlayList = ""
                My.Settings.Save()
            End If
        End If
        ' Applies the width-based layout once at startup, before any Resize event has run.
        SetControlSizes()
    End Sub

    Private Sub RequestRegistry()
        ' Brings the form forward so the following message box is not hidden behind other windows.
        Me.Activate()
        If MessageBox.Show("The application is not registered and is limited to 3 tracks. Would you like to enter your registry key?", "Not Registered", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = MsgBoxResult.Yes Then
            RegNagScreen.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Appends one File menu item per stored path. The item text is the full path, which
    ''' PlayListMenuItemClick passes unchanged to LoadPlayListFromFile.
    ''' </summary>
    Public Sub AddMostRecentMenu()
        Dim iCounter As Integer = 0
        Dim MRU As ToolStripMenuItem
        sCurrentPlaylistStrings = My.Settings.MostRecentPlayListCollection
        For Each sTrack As String In sCurrentPlaylistStrings
            MRU = New ToolStripMenuItem(sTrack, Nothing, AddressOf PlayListMenuItemClick)
            MRU.Name = "PlayList" & iCounter.ToString()
            Me.mnuFileMenu.DropDownItems.Add(MRU)
            iCounter = iCounter + 1
        Next
    End Sub

    Private Sub PlayListMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mnu As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        LoadPlayListFromFile(mnu.Text)
    End Sub

    ''' <summary>
    ''' Each picked file becomes a gvLstTracks row with the file name as title and the full path as
    ''' TrackPath; duplicates are not checked here.
    ''' </summary>
    Private Sub btnLoadTracks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadTracks.Click
        Dim dlg As DialogResult
        Dim FileSelectDialog As OpenFileDialog = New OpenFileDialog
        FileSelectDialog.Filter = " Audio File(*.WMA;*.MP3;*.WAV)|*.WMA;*.MP3;*.WAV|All (*.*)|*.*"
        FileSelectDialog.Multiselect = True
        FileSelectDialog.Title = "Select folder and tracks to load"
        dlg = FileSelectDialog.ShowDialog
        If dlg = Windows.Forms.DialogResult.OK Then
            Dim iCounter As Integer
            Dim row As String()
            For Each sFilePath As String In FileSelectDialog.FileNames
                ' For "C:\Music\a.mp3" the last backslash is at index 8, so Substring(9) gives the
                ' title "a.mp3".
                iCounter = sFilePath.LastIndexOf("\")
                row = New String() {sFilePath.Substring(iCounter + 1), sFilePath}
                Me.gvLstTracks.Rows.Add(row)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only Stopped and Paused re-enable the list-editing buttons, and Playing disables them again.
    ''' </summary>
    Public Sub ctlPlayer_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles ctlPlayer.PlayStateChange
        ' Stays 0 when no row matches the current media, so the demo limit below does not stop an
        ' unmatched track.
        Dim nPlayingPos As Integer
        Select Case e.newState
            Case WMPPlayState.wmppsUndefined
                Me.lblcurrentState.Text = "Undefined"
            Case WMPPlayState.wmppsStopped
                Me.lblcurrentState.Text = "Stopped"
                ' The update timer stops here, so the remaining-time label stays frozen until
                ' playback resumes.
                tmrCurrentTrackUpdates.Enabled = False
                EnableDisableButtons(True)
                btnStartPerformance.Enabled = True
            Case WMPPlayState.wmppsPaused
                Me.lblcurrentState.Text = "Paused"
                tmrCurrentTrackUpdates.Enabled = False
                EnableDisableButtons(True)
                btnStartPerformance.Enabled = True
            Case WMPPlayState.wmppsPlaying
                Me.lblcurrentState.Text = "Playing"
                ' Reached when the player moved on by itself after a flagged row. That new track
                ' was muted at MediaEnded, so pausing, restoring the volume and rewinding to 0
                ' leaves it cued at its start at full volume; the update timer stays off.
                If bPauseAfterCurrentSong And bEndOfTrack Then
                    ctlPlayer.Ctlcontrols.pause()
                    ctlPlayer.settings.volume = nCurrentVolume
                    ctlPlayer.Ctlcontrols.currentPosition = 0
                    Me.ctlPlayer.Select()
                Else
                    tmrCurrentTrackUpdates.Enabled = True
                End If
                ' Cleared on every Playing state so that resuming the paused track later does not
                ' trigger another pause.
                bEndOfTrack = False
                ' Demo limit: the row of the current media is looked up by path and playback stops
                ' at index 3 or above. Rows 0, 1 and 2 play; row 3 is stopped as soon as it
                ' starts.
                If Not bRegistered Then
                    For iCounter As Integer = 0 To Me.gvPlayList.Rows.Count - 1
                        If Me.gvPlayList.Rows.Item(iCounter).Cells(Cols.TrackPath).Value = Me.ctlPlayer.currentMedia.sourceURL Then
                            Me.gvPlayList.Rows.Item(iCounter).Selected = True
                            nPlayingPos = iCounter
                            Exit For
                        End If
                    Next
                    If nPlayingPos > 2 Then
                        ctlPlayer.Ctlcontrols.stop()
                        tmrCurrentTrackUpdates.Enabled = False
                    End If
                End If
                EnableDisableButtons(False)
            Case WMPPlayState.wmppsScanForward
                Me.lblcurrentState.Text = "ScanForward"
            Case WMPPlayState.wmppsScanReverse
                Me.lblcurrentState.Text = "ScanReverse"
            Case WMPPlayState.wmppsBuffering
                Me.lblcurrentState.Text = "Buffering"
                tmrCurrentTrackUpdates.Enabled = False
            Case WMPPlayState.wmppsWaiting
                Me.lblcurrentState.Text = "Waiting"
            Case WMPPlayState.wmppsMediaEnded
                Me.lblcurrentState.Text = "Media Ended"
                tmrCurrentTrackUpdates.Enabled = False
                ' Marks that the next Playing state follows an automatic advance rather than a
                ' user action.
                bEndOfTrack = True
                ' nCurrentlyPlayingPos still points at the row that just ended. If that row asks
                ' for a pause, the volume is muted now so that the next track starts silently. It
                ' is then paused in the Playing case above.
                If Convert.ToBoolean(gvPlayList.Rows.Item(nCurrentlyPlayingPos).Cells(Cols.PauseAtEnd).Value) Then
                    bPauseAfterCurrentSong = True
                    nCurrentVolume = ctlPlayer.settings.volume
                    ctlPlayer.settings.volume = 0
                Else
                    bPauseAfterCurrentSong = False
                End If

                ' After the last row the player raises no Playing state for a next track, so the
                ' form sets its stopped look here and restores the volume muted just above, since
                ' the Playing case will not.
                If nCurrentlyPlayingPos = gvPlayList.Rows.Count - 1 Then
                    Me.lblcurrentState.Text = "Stopped"
                    tmrCurrentTrackUpdates.Enabled = False
                    EnableDisableButtons(True)
                    btnStartPerformance.Enabled = True
                    If bPauseAfterCurrentSong Then ctlPlayer.settings.volume = nCurrentVolume
                End If
            Case WMPPlayState.wmppsTransitioning
                Me.lblcurrentState.Text = "Transitioning"
                tmrCurrentTrackUpdates.Enabled = False
                ' Gives the player focus during the track change so a Space press reaches
                ' ctlPlayer_KeyPress.
                Me.ctlPlayer.Select()
            Case WMPPlayState.wmppsReady
                Me.lblcurrentState.Text = "Ready"
            Case WMPPlayState.wmppsReconnecting
                Me.lblcurrentState.Text = "Reconnecting"
            Case WMPPlayState.wmppsLast
                Me.lblcurrentState.Text = "Last"
            Case Else
                Me.lblcurrentState.Text = "Unknown State: " & e.newState.ToString
        End Select
    End Sub

    ''' <summary>
    ''' Matches the new media to a grid row by source URL, and the first match wins. If no row
    ''' matches, the label keeps the media name and nCurrentlyPlayingPos keeps its previous value.
    ''' </summary>
    Public Sub ctlPlayer_CurrentItemChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_CurrentItemChangeEvent) Handles ctlPlayer.CurrentItemChange
        lblCurrentlyPlaying.Text = ctlPlayer.currentMedia.name
        Me.gvPlayList.ClearSelection()
        For Each MediaItem As DataGridViewRow In Me.gvPlayList.Rows
            If MediaItem.Cells(Cols.TrackPath).Value = ctlPlayer.currentMedia.sourceURL Then
                MediaItem.Selected = True
                nCurrentlyPlayingPos = MediaItem.Index
                lblCurrentlyPlaying.Text = MediaItem.Cells(Cols.Title).Value
                Exit For
            End If
        Next
        UpdateTimeRemaining()
    End Sub

    ''' <summary>
    ''' Sums the stored durations of the rows after the current one plus the unplayed part of the
    ''' current track. Example: at row 1 of 4, with rows 2 and 3 at 200 s and 100 s and the current
    ''' track at 60.4 s of 180 s, Floor(119.6) gives 119 and the total 419 s shows "00:06:59".
    ''' </summary>
    Private Sub UpdateTimeRemaining()
        Dim tsTotalTimeLeft As New TimeSpan
        ' Counts down from the last row to the row after the current one; when the current row is
        ' the last one the range is empty and only the current track's remainder counts.
        For iCounter As Integer = gvPlayList.Rows.Count - 1 To nCurrentlyPlayingPos + 1 Step -1
            tsTotalTimeLeft = tsTotalTimeLeft.Add(TimeSpan.FromSeconds(hsTrackDurations.Item(gvPlayList.Rows.Item(iCounter).Cells(Cols.TrackPath).Value)))
        Next
        tsTotalTimeLeft = tsTotalTimeLeft.Add(TimeSpan.FromSeconds(Math.Floor(ctlPlayer.currentMedia.duration - ctlPlayer.Ctlcontrols.currentPosition)))
        lblRemainingSongsDuration.Text = String.Format("{0:00}:{1:00}:{2:00}", tsTotalTimeLeft.Hours, tsTotalTimeLeft.Minutes, tsTotalTimeLeft.Seconds)
    End Sub

    Public Sub ctlPlayer_ErrorEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlPlayer.ErrorEvent
        ' Shows only the first entry of the player's error queue.
        Dim sError As String = ctlPlayer.Error(0).errorDescription
        MessageBox.Show(sError)
    End Sub

    Private Sub btnStartPerformance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartPerformance.Click
        ' While playing, the button only offers to stop; the Stopped state that follows re-enables
        ' editing so a new list can be prepared.
        If ctlPlayer.playState = WMPPlayState.wmppsPlaying Then
            If MessageBox.Show("Would you like to stop playing the current playlist in order to prepare a new one?", "Stop current playlist?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = MsgBoxResult.Yes Then
                ctlPlayer.Ctlcontrols.stop()
            End If
        Else
            QuePlaylist()
            ctlPlayer.Select()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the player's playlist from gvPlayList, jumps to the saved row and position when a
    ''' restart was requested, and shows start and end times. Example: queued at 14:00:00 with a
    ''' total of 1:05:30, the end time shows 15:05:30.
    ''' </summary>
    Private Sub QuePlaylist()
        BuildPlayListFromGrid(gvPlayList)
        If ctlPlayer.currentPlaylist.count > 0 Then
            EnableDisableButtons(False)
            If bRestartPlaylist = True Then
                ' The saved row index is also the player playlist index because
                ' BuildPlayListFromGrid keeps grid order.
                Dim mediaToStart As IWMPMedia = ctlPlayer.currentPlaylist.Item(CInt(sPlayListRestartTrack))
                ctlPlayer.Ctlcontrols.currentItem = mediaToStart
                ctlPlayer.Ctlcontrols.currentPosition = Convert.ToDouble(sPlayListRestartPosition)
                bRestartPlaylist = False
            End If
        End If
        lblStartTime.Text = TimeOfDay
        lblEndTime.Text = TimeOfDay.Add(tsDuration)
        ' The remaining time starts at the full performance length; the update timer refines it
        ' once playback runs.
        lblRemainingSongsDuration.Text = lblPerformanceDuration.Text
    End Sub

    ''' <summary>
    ''' Appends every row's path in grid order so player index i matches grid row i. The new
    ''' playlist replaces the current one only when it holds items; otherwise the current playlist
    ''' is left cleared.
    ''' </summary>
    Private Sub BuildPlayListFromGrid(ByVal gvList As DataGridView)
        Dim newPlaylst As IWMPPlaylist
        newPlaylst = ctlPlayer.newPlaylist("Live Performance PlayList", "")
        ctlPlayer.currentPlaylist.clear()
        For Each Item As DataGridViewRow In gvList.Rows
            Dim mediaItem As IWMPMedia = ctlPlayer.newMedia(Item.Cells(Cols.TrackPath).Value)
            newPlaylst.appendItem(mediaItem)
        Next
        If newPlaylst.count > 0 Then
            ctlPlayer.currentPlaylist = newPlaylst
        End If
    End Sub

    ''' <summary>
    ''' Builds a scratch playlist only to read each track's duration, refills hsTrackDurations, and
    ''' formats the total as hours, minutes and seconds. Example: 3930.7 s gives "01:05:30".
    ''' </summary>
    Private Function GetPerformanceDurationFromPlaylistFormated() As String
        Dim dDuration As Double = 0
        Dim sDurationFormated As String
        Dim calcPlaylist As IWMPPlaylist = ctlPlayer.newPlaylist("Calc Duration PlayList", "")
        For i As Integer = 0 To gvPlayList.Rows.Count - 1
            Dim mediaItem As IWMPMedia = ctlPlayer.newMedia(gvPlayList.Rows.Item(i).Cells(Cols.TrackPath).Value)
            calcPlaylist.appendItem(mediaItem)
        Next
        ' Emptied before refilling so tracks removed from the grid drop out of the remaining-time
        ' sum.
        hsTrackDurations.Clear()
        For i As Integer = 0 To calcPlaylist.count - 1
            dDuration += calcPlaylist.Item(i).duration
            hsTrackDurations.Add(calcPlaylist.Item(i).sourceURL, calcPlaylist.Item(i).duration)
        Next
        tsDuration = TimeSpan.FromSeconds(dDuration)
        sDurationFormated = String.Format("{0:00}:{1:00}:{2:00}", tsDuration.Hours, tsDuration.Minutes, tsDuration.Seconds)
        Return sDurationFormated
    End Function

    ''' <summary>
    ''' Moves the selected candidate tracks into the playlist, skipping any path already there, then
    ''' removes every selected candidate, including the skipped ones, and recalculates the total
    ''' duration.
    ''' </summary>
    Private Sub btnAddToPlayList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToPlayList.Click
        Dim bFoundPlay As Boolean
        If Me.gvLstTracks.SelectedRows.Count > 0 Then
            Dim row As Object()
            For Each selectedItem As DataGridViewRow In gvLstTracks.SelectedRows
                bFoundPlay = False
                For Each PlayedItem As DataGridViewRow In gvPlayList.Rows
                    If PlayedItem.Cells(Cols.TrackPath).Value = selectedItem.Cells(TracksCols.TrackPath).Value Then
                        bFoundPlay = True
                        Exit For
                    End If
                Next
                If bFoundPlay = False Then
                    ' New playlist rows start with the pause-at-end flag set to True.
                    row = New Object() {selectedItem.Cells(TracksCols.Title).Value, True, selectedItem.Cells(TracksCols.TrackPath).Value}
                    Me.gvPlayList.Rows.Add(row)
                End If
            Next
            ' Removes a copy of the selection, because removing a row can change SelectedRows.
            For Each selectedRow As DataGridViewRow In New Collections.ArrayList(gvLstTracks.SelectedRows)
                Me.gvLstTracks.Rows.Remove(selectedRow)
            Next
            CalcDuration()
        End If
    End Sub

    ''' <summary>
    ''' The reverse of btnAddToPlayList_Click: selected playlist rows return to the candidate list
    ''' unless their path is already there, and their pause flag is dropped.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim bFoundPlay As Boolean
        If Me.gvPlayList.SelectedRows.Count > 0 Then
            Dim row As String()
            For Each selectedItem As DataGridViewRow In gvPlayList.SelectedRows
                bFoundPlay = False
                For Each PlayedItem As DataGridViewRow In gvLstTracks.Rows
                    If selectedItem.Cells(Cols.TrackPath).Value = PlayedItem.Cells(TracksCols.TrackPath).Value Then
                        bFoundPlay = True
                        Exit For
                    End If
                Next
                If bFoundPlay = False Then
                    row = New String() {selectedItem.Cells(Cols.Title).Value, selectedItem.Cells(Cols.TrackPath).Value}
                    Me.gvLstTracks.Rows.Add(row)
                End If
            Next
            ' Iterates over a copy for the same reason as in btnAddToPlayList_Click.
            For Each selectedRow As DataGridViewRow In New Collections.ArrayList(gvPlayList.SelectedRows)
                Me.gvPlayList.Rows.Remove(selectedRow)
            Next
            CalcDuration()
        End If
    End Sub

    ''' <summary>
    ''' With no selected row nothing moves. The scroll adjustment keeps the moved row in view.
    ''' </summary>
    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        If Me.gvPlayList.SelectedRows.Count = 0 Then Exit Sub
        ' Only the first selected row moves, even when several rows are selected.
        Dim iSelectedPos As Integer = Me.gvPlayList.SelectedRows(0).Index
        Dim item As DataGridViewRow = Me.gvPlayList.SelectedRows(0)
        ' Row 0 cannot move up. Removing and reinserting the same row object keeps its cell
        ' values.
        If Not item Is Nothing And iSelectedPos - 1 > -1 Then
            Me.gvPlayList.Rows.RemoveAt(iSelectedPos)
            Me.gvPlayList.Rows.Insert(iSelectedPos - 1, item)
            Me.gvPlayList.ClearSelection()
            Me.gvPlayList.Rows.Item(iSelectedPos).Selected = False
            Me.gvPlayList.Rows.Item(iSelectedPos - 1).Selected = True
            ' Example: with the first displayed row at 5 and the moved row now at 5, the view
            ' scrolls to 4 so the row stays visible.
            If Me.gvPlayList.FirstDisplayedScrollingRowIndex > 0 And iSelectedPos - 1 <= Me.gvPlayList.FirstDisplayedScrollingRowIndex Then
                Me.gvPlayList.FirstDisplayedScrollingRowIndex = Me.gvPlayList.FirstDisplayedScrollingRowIndex - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' With no selected row nothing moves. The scroll adjustment keeps the moved row in view when it
    ''' passes the last visible row.
    ''' </summary>
    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        If Me.gvPlayList.SelectedRows.Count = 0 Then Exit Sub
        Dim iSelectedPos As Integer = Me.gvPlayList.SelectedRows(0).Index
        Dim item As DataGridViewRow = Me.gvPlayList.SelectedRows(0)
        ' The last row cannot move down.
        If Not item Is Nothing And iSelectedPos + 1 < Me.gvPlayList.Rows.Count Then
            Me.gvPlayList.Rows.RemoveAt(iSelectedPos)
            Me.gvPlayList.Rows.Insert(iSelectedPos + 1, item)
            Me.gvPlayList.ClearSelection()
            Me.gvPlayList.Rows.Item(iSelectedPos).Selected = False
            Me.gvPlayList.Rows.Item(iSelectedPos + 1).Selected = True
            ' Example: with the first displayed row at 2 and 10 fully displayed rows, rows 2 to 11
            ' are visible; moving a row to 12 scrolls the view to start at 3.
            If Me.gvPlayList.FirstDisplayedScrollingRowIndex < Me.gvPlayList.Rows.Count - 1 And iSelectedPos + 1 >= Me.gvPlayList.FirstDisplayedScrollingRowIndex + Me.gvPlayList.DisplayedRowCount(False) Then
                Me.gvPlayList.FirstDisplayedScrollingRowIndex = Me.gvPlayList.FirstDisplayedScrollingRowIndex + 1
            End If
        End If
    End Sub

    Private Sub CalcDuration()
        ' "0:0" marks an empty playlist; the formatted total is only computed when rows exist.
        lblPerformanceDuration.Text = "0:0"
        If gvPlayList.Rows.Count > 0 Then
            lblPerformanceDuration.Text = GetPerformanceDurationFromPlaylistFormated()
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ctlPlayer.Ctlcontrols.stop()
        ' Lets queued messages, such as the player's stop notifications, be handled before the
        ' form starts closing.
        Application.DoEvents()
        Me.Close()
    End Sub


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the command line before the form is built. An argument "/u=&lt;path&gt;" runs msiexec
    ''' with "/i" and that path and then ends the process; any argument ending in ".lpt" becomes the
    ''' startup playlist, and the last such argument wins.
    ''' </summary>
    Public Sub New()
        Dim sArg As String
        Dim args = System.Environment.GetCommandLineArgs()
        For Each sArg In args
            ' Only the part before the first "=" is lowercased and compared, so "/U=..." matches
            ' too, and an argument without "=" is compared whole.
            Select Case sArg.Split("=")(0).ToLower
                Case "/u"
                    Dim sInstalledLocation = sArg.Split("=")(1)
                    Dim sSystem = System.Environment.GetFolderPath(Environment.SpecialFolder.System)
                    Dim startInfo As ProcessStartInfo = New ProcessStartInfo(sSystem & "\msiexec.exe", "/i " & sInstalledLocation)
                    System.Diagnostics.Process.Start(startInfo)
                    Me.Close()
                    Application.Exit()
                    End
            End Select
            If sArg.EndsWith(".lpt") Then
                sPlayListFileAsStartupParm = sArg
            End If
        Next
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SavePlayListToFile()
    End Sub

    ''' <summary>
    ''' Writes the .lpt format that LoadPlayListFromFile reads: the first selected row index (or 0),
    ''' the current position in seconds, then one "Title|PauseAtEnd|TrackPath" line per row. Fields
    ''' are joined with "|" and nothing is escaped.
    ''' </summary>
    Private Sub SavePlayListToFile()
        Try
            If gvPlayList.Rows.Count > 0 Then
                Dim dlg As DialogResult
                Dim sw As StreamWriter
                Dim fileSave As SaveFileDialog = New SaveFileDialog
                fileSave.Filter = "Live Performance Track Player List (lpt)|*.lpt"
                fileSave.OverwritePrompt = True
                fileSave.CreatePrompt = True
                fileSave.RestoreDirectory = True
                fileSave.Title = "Enter filename to save playlist"
                If My.Settings.LastPlayList IsNot Nothing Then
                    fileSave.FileName = My.Settings.LastPlayList
                End If
                dlg = fileSave.ShowDialog
                If dlg = Windows.Forms.DialogResult.OK Then
                    sw = File.CreateText(fileSave.FileName)
                    ' During playback CurrentItemChange selects the playing row, so its index is
                    ' saved as the restart row.
                    If Me.gvPlayList.SelectedRows.Count > 0 Then
                        sw.WriteLine(Me.gvPlayList.SelectedRows(0).Index)
                    Else
                        sw.WriteLine(0)
                    End If
                    sw.WriteLine(ctlPlayer.Ctlcontrols.currentPosition)
                    For Each row As DataGridViewRow In gvPlayList.Rows
                        ' The flag is written as "True" or "False", which Convert.ToBoolean reads
                        ' back on load.
                        sw.WriteLine(row.Cells(Cols.Title).Value & "|" & row.Cells(Cols.PauseAtEnd).Value & "|" & row.Cells(Cols.TrackPath).Value)
                    Next
                    sw.Flush()
                    sw.Close()
                    sw.Dispose()
                    ' The saved file becomes the last playlist offered at startup and is added to
                    ' the recent list.
                    My.Settings.LastPlayList = fileSave.FileName
                    My.Settings.Save()
                    UpdatePlayListSettingsCollection(fileSave.FileName)
                    fileSave.Dispose()
                End If
            End If
        Catch ex As Exception
            ' Any exception in the dialog or while writing ends in this one generic message.
            MessageBox.Show("Unable to save the playlist", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Picks a single .lpt file and hands it to LoadPlayListFromFile.
    ''' </summary>
    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        Dim dlg As DialogResult
        Dim sFileName As String
        Dim fileOpen As OpenFileDialog = New OpenFileDialog
        fileOpen.Filter = "Live Performance Track Player List (lpt)|*.lpt"
        fileOpen.Multiselect = False
        fileOpen.Title = "Select a playlist to load"
        dlg = fileOpen.ShowDialog

        If dlg = Windows.Forms.DialogResult.OK Then
            sFileName = fileOpen.FileName
            LoadPlayListFromFile(sFileName)
            fileOpen.FileName = ""
        End If
        fileOpen.Dispose()
    End Sub

    ''' <summary>
    ''' Stops the player, reads the two header lines, asks whether to restart at the saved position,
    ''' and replaces all playlist rows with the file's track lines. Afterwards the duration is
    ''' recalculated and the file is recorded as recent and last.
    ''' </summary>
    Private Sub LoadPlayListFromFile(ByVal sFileName As String)
        Try
            Dim sr As StreamReader
            Dim sLine As String
            Dim row() As Object
            Dim rowFields() As String
            Try
                sr = File.OpenText(sFileName)
                ctlPlayer.Ctlcontrols.stop()
                ' An empty file leaves the grid and restart values unchanged but is still recorded
                ' as recent and last.
                If sr.EndOfStream = False Then
                    sPlayListRestartTrack = sr.ReadLine
                    sPlayListRestartPosition = sr.ReadLine
                    If MessageBox.Show("Prepare playlist to restart at last playing position?", "Restart Position", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = MsgBoxResult.Yes Then
                        bRestartPlaylist = True
                    Else
                        bRestartPlaylist = False
                    End If
                    gvPlayList.Rows.Clear()
                    ' Clearing the player's playlist as well forces QuePlaylist to rebuild it
                    ' before double-clicking works.
                    ctlPlayer.currentPlaylist.clear()
                    While sr.EndOfStream = False
                        sLine = sr.ReadLine
                        rowFields = sLine.Split("|")
                        ' Each line needs at least three "|" fields with "True" or "False" in the
                        ' second; otherwise the exception jumps to the error message, and rows
                        ' added before that line stay in the grid.
                        row = New Object() {rowFields(Cols.Title), Convert.ToBoolean(rowFields(Cols.PauseAtEnd)), rowFields(Cols.TrackPath)}
                        Me.gvPlayList.Rows.Add(row)
                    End While
                End If
                sr.Close()
                sr.Dispose()
                CalcDuration()

                UpdatePlayListSettingsCollection(sFileName)
                My.Settings.LastPlayList = sFileName
                My.Settings.Save()
            Catch ex As Exception
                ' sr is still Nothing when File.OpenText itself failed.
                If sr IsNot Nothing Then sr.Close()
                MessageBox.Show("The playlist you are trying to load does not exist, has been moved or may be from an old version of the program.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new path at the front and, when five are stored, drops the oldest at index 4
    ''' first. Example: [a,b,c,d,e] plus f gives [f,a,b,c,d]. A path already in the list keeps its
    ''' position.
    ''' </summary>
    Private Sub UpdatePlayListSettingsCollection(ByVal sFileName As String)
        Dim iCount As Integer = Me.sCurrentPlaylistStrings.Count
        If Not sCurrentPlaylistStrings.Contains(sFileName) Then
            If iCount = 5 Then
                sCurrentPlaylistStrings.RemoveAt(4)
                sCurrentPlaylistStrings.Insert(0, sFileName)
            Else
                sCurrentPlaylistStrings.Insert(0, sFileName)
            End If
            My.Settings.MostRecentPlayListCollection = sCurrentPlaylistStrings
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Offers a save only while media is open; answering No clears LastPlayList so the next start
    ''' does not offer a reload. Volume and fade seconds are saved on every close.
    ''' </summary>
    Private Sub PlayTrackWithPlayerForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If ctlPlayer.openState = WMPOpenState.wmposMediaOpen Then
            If MessageBox.Show("Would you like to save currently playing playlist and position for restart later?", "Save currently playing", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = MsgBoxResult.Yes Then
                SavePlayListToFile()
            Else
                My.Settings.LastPlayList = ""
                My.Settings.Save()
            End If
        End If
        My.Settings.LastVolume = ctlPlayer.settings.volume
        My.Settings.FadeOutSecs = updnFadeOutSecs.Value
        My.Settings.Save()
        ctlPlayer.close()
        ctlPlayer.Dispose()
    End Sub

    ''' <summary>
    ''' Plays the selected row by taking the player playlist item at the same index, which relies on
    ''' QuePlaylist having built the playlist in grid order.
    ''' </summary>
    Private Sub gvPlayList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvPlayList.DoubleClick
        bRestartPlaylist = False
        If ctlPlayer.currentPlaylist.count > 0 Then
            Dim mediaItem As IWMPMedia = ctlPlayer.currentPlaylist.Item(gvPlayList.SelectedRows(0).Index)
            ctlPlayer.Ctlcontrols.stop()
            ctlPlayer.Ctlcontrols.currentItem = mediaItem
            ctlPlayer.Select()
        Else
            MessageBox.Show("You must press the Start Playing button before double-clicking is allowed in the playlist", "Instructions", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Locks or unlocks every button that edits the two lists, so the lists cannot change while the
    ''' player is playing.
    ''' </summary>
    Private Sub EnableDisableButtons(ByVal bValue As Boolean)
        btnAddToPlayList.Enabled = bValue
        btnMoveDown.Enabled = bValue
        btnMoveUp.Enabled = bValue
        btnRemove.Enabled = bValue
        btnRemoveFromList.Enabled = bValue
        btnClearList.Enabled = bValue
    End Sub

    Private Sub ShortcutKeysToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShortcutKeysToolStripMenuItem.Click
        ShortCutKeys.Show()
    End Sub

    Private Sub btnFader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFader.Click
        ' Fades the volume down, pauses, and restores the volume for a later resume.
        FadeTrackOut(True)
    End Sub

    Private Sub btnFadeAndNextTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFadeAndNextTrack.Click
        ' The fade pauses and restores the volume first, so the next track is selected at full
        ' volume.
        FadeTrackOut(True)
        ctlPlayer.Ctlcontrols.next()
    End Sub

    ''' <summary>
    ''' Fades without pausing, then switches to the next track and plays it at the restored volume,
    ''' giving a quiet switch between tracks.
    ''' </summary>
    Private Sub btnFadeSwitchTracks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFadeSwitchTracks.Click
        FadeTrackOut(False)
        ctlPlayer.Ctlcontrols.next()
        System.Windows.Forms.Application.DoEvents()
        ctlPlayer.settings.volume = nCurrentVolume
        ctlPlayer.Ctlcontrols.play()
    End Sub

    ''' <summary>
    ''' Lowers the volume every 125 ms, eight steps per second, by volume / seconds / 8. Example:
    ''' volume 60 over 3 seconds gives 2.5 per step, about 24 steps. Sleep blocks the form for the
    ''' whole fade, and the loop ends at volume 0 or after 1000 steps.
    ''' </summary>
    Private Sub FadeTrackOut(ByVal bPauseit As Boolean)
        Dim iSeconds As Integer
        Dim dVolumeChangeIncrement As Double
        iSeconds = Convert.ToInt32(updnFadeOutSecs.Value)
        nCurrentVolume = ctlPlayer.settings.volume
        dVolumeChangeIncrement = nCurrentVolume / iSeconds / 8.0
        ' The volume is an integer, so each step is rounded when assigned. A floor of 0.51 makes
        ' every step move at least one unit: 10 - 0.51 = 9.49 rounds to 9, while 10 - 0.3 = 9.7
        ' would round back to 10.
        If dVolumeChangeIncrement < 0.51 Then dVolumeChangeIncrement = 0.51
        Dim iCounter As Integer = 0
        Do
            ctlPlayer.settings.volume -= dVolumeChangeIncrement
            System.Threading.Thread.Sleep(125)
            iCounter += 1
        Loop Until ctlPlayer.settings.volume = 0 Or iCounter = 1000
        If bPauseit Then
            ctlPlayer.Ctlcontrols.pause()
            System.Windows.Forms.Application.DoEvents()
            ctlPlayer.settings.volume = nCurrentVolume
            Me.ctlPlayer.Select()
        End If
    End Sub


    Private Sub btnRestartTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestartTrack.Click
        ' Jumps to the start of the current track and returns focus to the player so Space keeps
        ' working.
        ctlPlayer.Ctlcontrols.currentPosition = 0
        Me.ctlPlayer.Select()
    End Sub

    ''' <summary>
    ''' The timer is enabled only in the Playing case, so the remaining time is refreshed only
    ''' during playback.
    ''' </summary>
    Private Sub tmrCurrentTrackUpdates_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCurrentTrackUpdates.Tick
        UpdateTimeRemaining()
    End Sub

    Private Sub UserGuideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserGuideToolStripMenuItem.Click
        Try
            ' Opens the guide through the shell's file association, using a path relative to the
            ' current directory; any failure shows the message below.
            System.Diagnostics.Process.Start("Live Performance Track Player.pdf")
        Catch ex As Exception
            MessageBox.Show("You must have Adobe Reader installed on your PC to open the user's guide or you do not have .pdf files associated with Adobe Reader. You can find it at www.adobe.com ", "Instructions", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub ctlPlayer_KeyPress(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_KeyPressEvent) Handles ctlPlayer.KeyPressEvent
        ' Same toggle as the form's KeyPress handler, for when the player has focus; the ASCII
        ' code is compared with Keys.Space, which is 32.
        If e.nKeyAscii = Keys.Space Then
            If ctlPlayer.playState = WMPPlayState.wmppsPlaying Then
                ctlPlayer.Ctlcontrols.pause()
            ElseIf ctlPlayer.playState = WMPPlayState.wmppsPaused Then
                ctlPlayer.Ctlcontrols.play()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected candidate tracks without adding them anywhere, iterating over a copy of
    ''' the selection.
    ''' </summary>
    Private Sub btnRemoveFromList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFromList.Click
        If Me.gvLstTracks.SelectedRows.Count > 0 Then
            For Each selectedRow As DataGridViewRow In New Collections.ArrayList(gvLstTracks.SelectedRows)
                Me.gvLstTracks.Rows.Remove(selectedRow)
            Next
        Else
            MessageBox.Show("Please select one or more tracks from the list and then click remove from list.", "Instructions", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub gvPlayList_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gvPlayList.ColumnHeaderMouseClick
        ' Clicking the PauseAtEnd header inverts each row's flag separately rather than setting
        ' them all alike. Example: [True, False] becomes [False, True].
        If e.ColumnIndex = Cols.PauseAtEnd And e.RowIndex = -1 Then
            If e.RowIndex = -1 Then
                For Each row As DataGridViewRow In gvPlayList.Rows
                    row.Cells.Item(Cols.PauseAtEnd).Value = Not Convert.ToBoolean(row.Cells.Item(Cols.PauseAtEnd).Value)
                Next
            Else
                gvPlayList.Rows(e.RowIndex).Cells.Item(Cols.PauseAtEnd).Value = Not Convert.ToBoolean(gvPlayList.Rows.Item(e.RowIndex).Cells.Item(Cols.PauseAtEnd).Value)
            End If
        End If
    End Sub

    Private Sub PlayTrackWithPlayerForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        SetControlSizes()
    End Sub

    ''' <summary>
    ''' Splits the form width between the two grids. Example: at width 1000, gvPlayList is 470 wide,
    ''' and gvLstTracks starts at 488 and is 465 wide.
    ''' </summary>
    Private Sub SetControlSizes()
        Me.gvPlayList.Width = Me.Width / 2 - 30
        Me.gvLstTracks.Left = Me.Width / 2 - 12
        Me.gvLstTracks.Width = Me.Width - Me.gvLstTracks.Left - 47
    End Sub

    ''' <summary>
    ''' Stops playback and empties both the player's playlist and the grid, so Start Playing must be
    ''' pressed again before double-clicking works.
    ''' </summary>
    Private Sub btnClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearList.Click
        ctlPlayer.Ctlcontrols.stop()
        ctlPlayer.currentPlaylist.clear()
        gvPlayList.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Uses the first CD drive whose playlist has tracks, falling back to drive 0's playlist, and
    ''' adds each track's name and source URL as candidate rows.
    ''' </summary>
    Private Sub LoadSongsToAudioTrackListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadSongsToAudioTrackListToolStripMenuItem.Click
        Dim iCounter As Integer
        Dim playlist As WMPLib.IWMPPlaylist
        playlist = ctlPlayer.cdromCollection.Item(0).Playlist
        For iCounter = 0 To ctlPlayer.cdromCollection.count - 1
            If ctlPlayer.cdromCollection.Item(iCounter).Playlist.count > 0 Then
                playlist = ctlPlayer.cdromCollection.Item(iCounter).Playlist
                Exit For
            End If
        Next
        If playlist.count > 0 Then
            Dim row As String()
            For iCounter = 0 To playlist.count - 1
                row = New String() {playlist.Item(iCounter).name, playlist.Item(iCounter).sourceURL}
                Me.gvLstTracks.Rows.Add(row)
            Next
        Else
            MessageBox.Show("Audio CD not detected in your CD drive. Please insert a CD, wait several seconds for it to spin up to speed, and try again. You may also want to try switching the CD to another player if you have more than one in your PC.", "Instructions", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub RipSongsToComputerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RipSongsToComputerToolStripMenuItem.Click
        Dim bContinue As Boolean = True
        ' A path starting with "wmpcd" marks a CD track; the first selected playlist row is taken
        ' as the playing track, and the user is asked to stop playback before ripping.
        If ctlPlayer.playState = WMPPlayState.wmppsPlaying AndAlso gvPlayList.SelectedRows(0).Cells(Cols.TrackPath).Value.StartsWith("wmpcd") Then
            If MessageBox.Show("Would you like to stop playing the CD in order to rip the CD?", "Can not rip audio while playing CD", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = MsgBoxResult.Yes Then
                ctlPlayer.Ctlcontrols.stop()
                Application.DoEvents()
            Else
                bContinue = False
            End If
        End If
        If bContinue Then
            Dim RipDialog As New CDRipping
            ' The rip dialog gets the same player control, so it works with the drives this form
            ' uses.
            RipDialog.Player = ctlPlayer
            RipDialog.ShowDialog()
        End If
    End Sub

End Class
