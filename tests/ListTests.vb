Public Class ListTests
    Inherits ProgramTest

    <Fact>
    Public Sub LoadAndAddMoveTracksIntoThePlaylistOnce()
        StartProgram("No")
        Dim sA As String = WaveFile("a", 2), sB As String = WaveFile("b", 3)
        LoadTracks(sA, sB)
        Assert.Equal({sA, sB}, Column(frmMain.gvLstTracks, 1))
        frmMain.gvLstTracks.SelectAll()
        frmMain.btnAddToPlayList.PerformClick()
        Assert.Empty(frmMain.gvLstTracks.Rows)
        Assert.Equal({sA, sB}, Column(frmMain.gvPlayList, 2).OrderBy(Function(s) s))
        Assert.Equal({"True", "True"}, Column(frmMain.gvPlayList, 1))
        Assert.Equal("00:00:05", frmMain.lblPerformanceDuration.Text)

        LoadTracks(sA)
        frmMain.gvLstTracks.SelectAll()
        frmMain.btnAddToPlayList.PerformClick()
        Assert.Empty(frmMain.gvLstTracks.Rows)
        Assert.Equal(2, frmMain.gvPlayList.Rows.Count)
    End Sub
End Class
