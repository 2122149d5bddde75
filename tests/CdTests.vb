''' <summary>
''' Tests loading and ripping a CD from the main form's menus, with the player's drive set to a
''' folder of short wave files through WMP_CD_DRIVE and ripped copies sent to WMP_RIP_FOLDER. Each
''' test puts a disc in, starts the program, queues answers to the dialogs with UI before the click
''' that opens them, then swaps in an empty drive to check the no-disc message.
''' </summary>
Public Class CdTests
    Inherits ProgramTest

    ''' <summary>
    ''' Puts a disc of two short tracks in the stand-in's drive, or an empty drive.
    ''' </summary>
    Private Sub InsertDisc(ByVal bWithTracks As Boolean)
        ' Each case gets its own folder, so switching to an empty drive leaves the earlier disc's
        ' files where they are.
        Dim sDrive As String = Path.Combine(sFolder, If(bWithTracks, "disc", "empty"))
        Directory.CreateDirectory(sDrive)
        If bWithTracks Then
            File.Move(WaveFile("Track 1", 2), Path.Combine(sDrive, "01.wav"))
            File.Move(WaveFile("Track 2", 3), Path.Combine(sDrive, "02.wav"))
        End If
        Environment.SetEnvironmentVariable("WMP_CD_DRIVE", sDrive)
        Environment.SetEnvironmentVariable("WMP_RIP_FOLDER", Path.Combine(sFolder, "ripped"))
    End Sub

    <Fact>
    Public Sub LoadSongsFillsTheTrackListFromTheDiscOrSaysThereIsNone()
        InsertDisc(True)
        StartProgram("No")
        frmMain.LoadSongsToAudioTrackListToolStripMenuItem.PerformClick()
        ' Track names are the file names without extension, and the URLs number the tracks in
        ' file-name order.
        Assert.Equal({"01", "02"}, Column(frmMain.gvLstTracks, 0))
        Assert.Equal({"wmpcd://0/1", "wmpcd://0/2"}, Column(frmMain.gvLstTracks, 1))
        frmMain.gvLstTracks.SelectAll()
        frmMain.btnAddToPlayList.PerformClick()
        ' The two tracks, made with lengths 2 and 3, add up to the five seconds shown.
        Assert.Equal("00:00:05", frmMain.lblPerformanceDuration.Text)

        InsertDisc(False)
        UI.Answer("OK")
        frmMain.LoadSongsToAudioTrackListToolStripMenuItem.PerformClick()
        Assert.StartsWith("Audio CD not detected", UI.lstMessages.Last)
    End Sub

    <Fact>
    Public Sub RipStopsThePlayingCdTrackAndCopiesTheDisc()
        InsertDisc(True)
        StartProgram("No")
        frmMain.LoadSongsToAudioTrackListToolStripMenuItem.PerformClick()
        frmMain.gvLstTracks.SelectAll()
        frmMain.btnAddToPlayList.PerformClick()
        frmMain.btnStartPerformance.PerformClick()
        UI.Click(frmMain.ctlPlayer, "Play")
        SelectOnly(frmMain.gvPlayList, 0)
        Dim sStatus As String = ""
        ' Yes answers the question about stopping the playing CD; the action then runs on the rip
        ' dialog and waits for the rip to finish before closing it, so sStatus holds the final
        ' label text and bar value.
        UI.Answer("Yes", New Action(Of Form)(Sub(frmRip)
                                                 Dim dlgRip As CDRipping = frmRip
                                                 UI.WaitUntil(Function() dlgRip.lblStatus.Text = "Ripping complete")
                                                 sStatus = dlgRip.lblStatus.Text & " " & dlgRip.pbRipProgress.Value
                                                 UI.Click(frmRip, "Close")
                                             End Sub))
        frmMain.RipSongsToComputerToolStripMenuItem.PerformClick()
        Assert.StartsWith("Would you like to stop playing the CD", UI.lstMessages(1))
        Assert.Equal("Stopped", frmMain.lblcurrentState.Text)
        Assert.Equal("Ripping complete 100", sStatus)
        Assert.Equal({"01.wav", "02.wav"}, Directory.GetFiles(Path.Combine(sFolder, "ripped")).Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s))

        InsertDisc(False)
        UI.Answer(New Action(Of Form)(Sub(frmRip)
                                      End Sub), "OK")
        frmMain.RipSongsToComputerToolStripMenuItem.PerformClick()
        Assert.StartsWith("Audio CD not detected", UI.lstMessages.Last)
        ' The rip dialog closed itself after the message.
        Assert.Empty(Application.OpenForms.OfType(Of CDRipping))
    End Sub
End Class
