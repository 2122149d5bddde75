''' <summary>
''' Checks playback of a prepared playlist through the real main window: timing labels, track
''' advance, pause and resume, restart, pause-after-song, the demo limit, the three fades and a
''' missing track file. Each test makes silent wave tracks of whole seconds, adds them to the
''' playlist and presses the start button through Prepare. It then drives the player by clicking its
''' buttons, typing to it or raising the grid's double-click. Waits run the message loop through
''' UI.WaitUntil or UI.Pump so that the player's events fire, and answers for message boxes are
''' queued before the step that opens them.
''' </summary>
Public Class PlaybackTests
    Inherits ProgramTest

    ''' <summary>
    ''' Starts the program with the tracks in the playlist, ticked as given, and prepared.
    ''' </summary>
    Private Sub Prepare(ByVal bPauseAfterSong As Boolean, ByVal ParamArray iSeconds() As Integer)
        ' No declines the registration question at start, so the program stays in demo mode.
        StartProgram("No")
        ' Track i is named t followed by its index, so durations 2 and 3 give t0 of 2 seconds and
        ' t1 of 3 seconds.
        AddToPlaylist(iSeconds.Select(Function(s, i) WaveFile("t" & i, s)).ToArray)
        For Each row As DataGridViewRow In frmMain.gvPlayList.Rows
            ' Cell 1 holds the pause-after-song tick; it is set before the start button is
            ' pressed, so preparing sees it.
            row.Cells(1).Value = bPauseAfterSong
        Next
        frmMain.btnStartPerformance.PerformClick()
    End Sub

    Private Function Title(ByVal iRow As Integer) As String
        Return frmMain.gvPlayList.Rows(iRow).Cells(0).Value
    End Function

    Private Function State() As String
        Return frmMain.lblcurrentState.Text
    End Function

    <Fact>
    Public Sub PrepareShowsStartAndProjectedEndTimes()
        Prepare(False, 2, 3)
        ' Both tracks reach the player's list, and the projected end lies 2 + 3 = 5 seconds after
        ' the start.
        Assert.Equal(2, frmMain.ctlPlayer.currentPlaylist.count)
        Dim tsSpan As TimeSpan = Date.Parse(frmMain.lblEndTime.Text) - Date.Parse(frmMain.lblStartTime.Text)
        Assert.Equal(5, tsSpan.TotalSeconds)
        Assert.Equal("00:00:05", frmMain.lblRemainingSongsDuration.Text)
    End Sub

    <Fact>
    Public Sub PlayFollowsTheCurrentTrackToTheEnd()
        Prepare(False, 3, 1)
        UI.Click(frmMain.ctlPlayer, "Play")
        Assert.Equal("Playing", State)
        Assert.Equal(Title(0), frmMain.lblCurrentlyPlaying.Text)
        Assert.True(frmMain.gvPlayList.Rows(0).Selected)
        Assert.Equal("00:00:04", frmMain.lblRemainingSongsDuration.Text)
        ' Labels are compared as text, which orders like time because hh:mm:ss is zero-padded;
        ' dropping below 4 seconds shows the remaining time counting down.
        Assert.True(UI.WaitUntil(Function() frmMain.lblRemainingSongsDuration.Text < "00:00:04"), "upcoming")
        Assert.True(UI.WaitUntil(Function() frmMain.lblCurrentlyPlaying.Text = Title(1)), "second")
        Assert.True(frmMain.gvPlayList.Rows(1).Selected)
        ' Passing State as the message reports the last state if the wait times out.
        Assert.True(UI.WaitUntil(Function() State() = "Stopped"), State)
        Assert.True(frmMain.btnAddToPlayList.Enabled)
        Assert.Equal(50, frmMain.ctlPlayer.settings.volume)
    End Sub

    <Fact>
    Public Sub SpaceBarPausesAndResumes()
        Prepare(False, 5)
        UI.Click(frmMain.ctlPlayer, "Play")
        ' Space is typed first to the start button and then to the player, so the toggle must
        ' answer from either control.
        UI.Type(frmMain.btnStartPerformance, " "c)
        Assert.Equal("Paused", State)
        UI.Type(frmMain.ctlPlayer, " "c)
        Assert.Equal("Playing", State)
        UI.Type(frmMain.ctlPlayer, " "c)
        Assert.Equal("Paused", State)
    End Sub

    <Fact>
    Public Sub DoubleClickPlaysTheRowOnceThePlaylistIsPrepared()
        StartProgram("No")
        AddToPlaylist(WaveFile("a", 5), WaveFile("b", 5))
        SelectOnly(frmMain.gvPlayList, 1)
        UI.Answer("OK")
        ' OK is queued before the double-click to close the message it opens while the playlist is
        ' not yet prepared.
        UI.Raise(frmMain.gvPlayList, "OnDoubleClick", EventArgs.Empty)
        Assert.StartsWith("You must press the Start Playing button", UI.lstMessages.Last)
        frmMain.btnStartPerformance.PerformClick()
        ' Row 1 is selected again after preparing, so the double-click is on row 1 whatever
        ' preparing left selected.
        SelectOnly(frmMain.gvPlayList, 1)
        UI.Raise(frmMain.gvPlayList, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("Playing", State)
        Assert.Equal(Title(1), frmMain.lblCurrentlyPlaying.Text)
    End Sub

    <Fact>
    Public Sub RestartSongGoesBackToTheStart()
        Prepare(False, 5)
        UI.Click(frmMain.ctlPlayer, "Play")
        ' About 1.2 seconds of play moves the position far enough from 0 that the range 0 to 0.5
        ' shows the restart.
        UI.Pump(1200)
        frmMain.btnRestartTrack.PerformClick()
        Assert.InRange(frmMain.ctlPlayer.Ctlcontrols.currentPosition, 0, 0.5)
        Assert.Equal("Playing", State)
    End Sub

    <Fact>
    Public Sub PauseAfterSongHoldsTheNextTrackAtItsStart()
        ' Both rows are ticked, so when the 1-second first track ends, track 1 is loaded and the
        ' player waits paused at position 0.
        Prepare(True, 1, 3)
        UI.Click(frmMain.ctlPlayer, "Play")
        Assert.True(UI.WaitUntil(Function() State() = "Paused"))
        Assert.Equal(Title(1), frmMain.lblCurrentlyPlaying.Text)
        Assert.Equal(0, frmMain.ctlPlayer.Ctlcontrols.currentPosition)
        Assert.Equal(50, frmMain.ctlPlayer.settings.volume)
    End Sub

    <Fact>
    Public Sub DemoModeStopsAnyRowAfterTheThird()
        ' Rows 0 to 3 are four tracks; row 2 is the third and may play, while row 3 lies past the
        ' demo limit of 3 tracks.
        Prepare(False, 5, 5, 5, 5)
        SelectOnly(frmMain.gvPlayList, 2)
        UI.Raise(frmMain.gvPlayList, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("Playing", State)
        SelectOnly(frmMain.gvPlayList, 3)
        UI.Raise(frmMain.gvPlayList, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("Stopped", State)
    End Sub

    ''' <summary>
    ''' Plays the first of two tracks, clicks a fade button and returns the play states reported
    ''' during the fade with the player's volume at each, as "state:volume".
    ''' </summary>
    Private Function Fade(ByVal sButton As String) As List(Of String)
        Prepare(False, 5, 5)
        frmMain.updnFadeOutSecs.Value = 1
        UI.Click(frmMain.ctlPlayer, "Play")
        Dim lstStates As New List(Of String)
        ' The handler is attached only after Play, so the list holds just the state changes the
        ' fade causes, each with the volume at that moment.
        AddHandler frmMain.ctlPlayer.PlayStateChange, Sub(s, e) lstStates.Add(e.newState & ":" & frmMain.ctlPlayer.settings.volume)
        UI.Click(frmMain, sButton)
        UI.Pump()
        ' Whatever the fade did, the volume must be back at 50 once it has finished.
        Assert.Equal(50, frmMain.ctlPlayer.settings.volume)
        Return lstStates
    End Function

    <Fact>
    Public Sub FadeOutAndPauseMutesThenRestoresTheVolume()
        ' A single state change, reported at volume 0, and the window then stays paused on the
        ' first track.
        Assert.Equal({"2:0"}, Fade("Fade Out and Pause over"))
        Assert.Equal("Paused", State)
        Assert.Equal(Title(0), frmMain.lblCurrentlyPlaying.Text)
    End Sub

    <Fact>
    Public Sub FadeOutPauseNextTrackWaitsAtTheNextTrack()
        Assert.Equal({"2:0"}, Fade("Fade Out/Pause/Next Track"))
        Assert.Equal("Paused", State)
        Assert.Equal(Title(1), frmMain.lblCurrentlyPlaying.Text)
    End Sub

    <Fact>
    Public Sub FadeOutNextTrackPlaysTheNextTrack()
        ' Two state changes, both at volume 0, before the second track plays on.
        Assert.Equal({"9:0", "3:0"}, Fade("Fade Out/Next Track"))
        Assert.Equal("Playing", State)
        Assert.Equal(Title(1), frmMain.lblCurrentlyPlaying.Text)
    End Sub

    <Fact>
    Public Sub MissingTrackFileShowsThePlayersError()
        Prepare(False, 5)
        ' Cell 2 holds the track's path; deleting the file after preparing makes Play fail, and OK
        ' closes the error message, which must name that path.
        File.Delete(frmMain.gvPlayList.Rows(0).Cells(2).Value)
        UI.Answer("OK")
        UI.Click(frmMain.ctlPlayer, "Play")
        Assert.Contains(frmMain.gvPlayList.Rows(0).Cells(2).Value, UI.lstMessages.Last)
        Assert.Equal("Stopped", State)
    End Sub
End Class
