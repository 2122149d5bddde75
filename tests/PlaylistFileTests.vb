''' <summary>
''' Checks saving and loading playlist files and the playlists kept in settings: the recent list in
''' the File menu, reloading the last playlist at start, saving on close, load errors and a playlist
''' given on the command line. As these tests write and read it, a playlist file starts with the
''' index of the current row and the position in seconds, followed by one line per row with its cell
''' values joined by |. Message boxes and file dialogs are answered in the order the answers are
''' queued with UI.Answer.
''' </summary>
Public Class PlaylistFileTests
    Inherits ProgramTest

    ''' <summary>
    ''' Writes a playlist file of the given lines; a row's track is named by its title and made
    ''' as a wave file of 3 seconds.
    ''' </summary>
    Private Function PlaylistFile(ByVal sName As String, ByVal ParamArray sLines() As String) As String
        Dim sPath As String = Path.Combine(sFolder, sName & ".lpt")
        ' Each row line gains a third field, the path of a new 3-second wave named by its title,
        ' so "A|True" ends with the path to A.wav; the two header lines are written unchanged.
        File.WriteAllLines(sPath, sLines.Select(Function(s) If(s.Contains("|"), s & "|" & WaveFile(s.Split("|")(0), 3), s)))
        Return sPath
    End Function

    <Fact>
    Public Sub SaveWritesTheRowsAndBecomesTheNewestRecentPlaylist()
        StartProgram("No")
        AddToPlaylist(WaveFile("a", 1), WaveFile("b", 1))
        frmMain.gvPlayList.Rows(0).Cells(1).Value = False
        SelectOnly(frmMain.gvPlayList, 1)
        Dim sPath As String = Path.Combine(sFolder, "saved.lpt")
        ' The save dialog gets the path, and OK answers the window that follows it.
        UI.Answer(sPath, "OK")
        frmMain.SaveToolStripMenuItem.PerformClick()
        Dim sRows() As String = frmMain.gvPlayList.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToArray
        ' Row 1 was selected and nothing played, so the header is 1 then 0, followed by each row's
        ' cells joined with |.
        Assert.Equal({"1", "0"}.Concat(sRows), File.ReadAllLines(sPath))
        ' Row 0 was unticked, so its pause field is saved as the text False.
        Assert.StartsWith(Column(frmMain.gvPlayList, 0)(0) & "|False|", sRows(0))
        Assert.Equal(sPath, oSettings.LastPlayList)
        Assert.Equal(sPath, oSettings.MostRecentPlayListCollection(0))
    End Sub

    <Fact>
    Public Sub LoadBringsBackTheRowsAndRestartsAtTheSavedPosition()
        Dim sPath As String = PlaylistFile("show", "1", "1.5", "A|True", "B|False")
        StartProgram("No")
        ' After the file dialog, Yes answers the question that follows the load.
        UI.Answer(sPath, "Yes")
        frmMain.LoadToolStripMenuItem.PerformClick()
        Assert.Equal({"A", "B"}, Column(frmMain.gvPlayList, 0))
        Assert.Equal({"True", "False"}, Column(frmMain.gvPlayList, 1))
        Assert.Equal(Of Object)(True, frmMain.gvPlayList.Rows(0).Cells(1).FormattedValue)
        ' Two 3-second tracks make 6 seconds.
        Assert.Equal("00:00:06", frmMain.lblPerformanceDuration.Text)
        frmMain.btnStartPerformance.PerformClick()
        Assert.Equal("B", frmMain.lblCurrentlyPlaying.Text)
        ' The range allows a little more than the saved 1.5 seconds.
        Assert.InRange(frmMain.ctlPlayer.Ctlcontrols.currentPosition, 1.5, 2)
    End Sub

    <Fact>
    Public Sub RecentListKeepsFiveNewestFirstAndLoadsFromTheFileMenu()
        ' Six empty playlist files, one more than the recent list keeps.
        Dim sPaths() As String = Enumerable.Range(1, 6).Select(Function(i) PlaylistFile("list" & i)).ToArray
        StartProgram("No")
        For Each sPath As String In sPaths
            UI.Answer(sPath)
            frmMain.LoadToolStripMenuItem.PerformClick()
        Next
        frmMain.ExitToolStripMenuItem.PerformClick()
        ' The second No declines reloading the last playlist, which clears it.
        StartProgram("No", "No")
        ' The first two File menu items are the separator and Exit, so the rest are the recent
        ' playlists.
        Dim mnuRecent() As ToolStripItem = frmMain.mnuFileMenu.DropDownItems.Cast(Of ToolStripItem).Skip(2).ToArray
        ' Newest first and only five: list6 down to list2, with list1 dropped.
        Assert.Equal(sPaths.Skip(1).Reverse, mnuRecent.Select(Function(m) m.Text))
        Assert.Equal("", oSettings.LastPlayList)
        ' Entry 2 is list4, that is sPaths(3); loading it leaves the order of the recent list
        ' unchanged.
        mnuRecent(2).PerformClick()
        Assert.Equal(sPaths(3), oSettings.LastPlayList)
        Assert.Equal(sPaths.Skip(1).Reverse, oSettings.MostRecentPlayListCollection.Cast(Of String))
    End Sub

    <Fact>
    Public Sub LastPlaylistIsReloadedAtStartOnYesAndForgottenOnNo()
        oSettings.LastPlayList = PlaylistFile("last", "0", "0", "A|False")
        oSettings.Save()
        ' No to registration, Yes to reloading the last playlist, No to the question that follows
        ' the load.
        StartProgram("No", "Yes", "No")
        Assert.StartsWith("Reload last playing Playlist?", UI.lstMessages(1))
        Assert.Equal({"A"}, Column(frmMain.gvPlayList, 0))
        frmMain.ExitToolStripMenuItem.PerformClick()
        ' No to reloading leaves the grid empty and clears the remembered playlist.
        StartProgram("No", "No")
        Assert.Empty(frmMain.gvPlayList.Rows)
        Assert.Equal("", oSettings.LastPlayList)
    End Sub

    <Fact>
    Public Sub ClosingWhileMediaIsOpenOffersToSaveThePosition()
        StartProgram("No")
        AddToPlaylist(WaveFile("a", 5))
        frmMain.btnStartPerformance.PerformClick()
        UI.Click(frmMain.ctlPlayer, "Play")
        UI.Pump(1200)
        Dim sPath As String = Path.Combine(sFolder, "closing.lpt")
        ' Yes to saving, the path for the save dialog, then OK for the window after it.
        UI.Answer("Yes", sPath, "OK")
        frmMain.ExitToolStripMenuItem.PerformClick()
        Assert.StartsWith("Would you like to save currently playing playlist", UI.lstMessages(1))
        ' The first header line is 0, the row of the track that was playing.
        Assert.Equal("0", File.ReadAllLines(sPath)(0))
        Assert.Equal(sPath, oSettings.LastPlayList)
    End Sub

    <Fact>
    Public Sub MissingFileOrPauseFieldNotBooleanShowsTheErrorMessage()
        oSettings.LastPlayList = Path.Combine(sFolder, "missing.lpt")
        oSettings.Save()
        ' The message at index 2 is the missing-file error, after the registration and reload
        ' questions.
        StartProgram("No", "Yes", "OK")
        Assert.StartsWith("The playlist you are trying to load does not exist", UI.lstMessages(2))
        UI.Answer(PlaylistFile("bad", "0", "0", "A|maybe"), "No", "OK")
        frmMain.LoadToolStripMenuItem.PerformClick()
        ' A pause field of maybe brings up the same message as a missing file.
        Assert.Equal(UI.lstMessages(2), UI.lstMessages.Last)
    End Sub

    <Fact>
    Public Sub PlaylistGivenAtStartIsLoadedAndRemembered()
        Dim sPath As String = PlaylistFile("argument", "0", "0", "A|False")
        ' The program runs as its own process under mono with the playlist path as argument, and
        ' HOME points at the test folder so its settings file is written there.
        Dim oStart As New ProcessStartInfo("mono", """" & GetType(PlayTrackWithPlayerForm).Assembly.Location & """ """ & sPath & """") With {.UseShellExecute = False}
        oStart.EnvironmentVariables("HOME") = sFolder
        Using oProgram As Process = Process.Start(oStart)
            For Each sQuestion As String In {"Not Registered", "Restart Position"}
                ' xdotool waits for the window with exactly this title, focuses it and presses Tab
                ' then space to answer it.
                Process.Start("xdotool", "search --sync --name ""^" & sQuestion & "$"" windowfocus --sync key Tab space").WaitForExit()
            Next
            Dim sConfig As String = ""
            ' The wait ends once a user.config under the folder names the path; the process keeps
            ' running, so it is killed afterwards.
            UI.WaitUntil(Function()
                             Dim sFiles() As String = Directory.GetFiles(sFolder, "user.config", SearchOption.AllDirectories)
                             If sFiles.Length > 0 Then sConfig = File.ReadAllText(sFiles(0))
                             Return sConfig.Contains("<value>" & sPath & "</value>")
                         End Function)
            oProgram.Kill()
            Assert.Contains("<value>" & sPath & "</value>", sConfig)
            ' The path must appear both as a value element and as a string element of the saved
            ' recent list.
            Assert.Contains("<string>" & sPath & "</string>", sConfig)
        End Using
    End Sub
End Class
