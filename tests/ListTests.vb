''' <summary>
''' Tests the main form's track list and playlist: loading tracks, moving them between the lists
''' without duplicates, removing, clearing, reordering, the header click on the pause column, and
''' layout on resize. Each test starts the program, makes short wave files with WaveFile and reads
''' cells back with Column.
''' </summary>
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
        ' The test does not rely on the playlist's row order, so the paths are sorted before
        ' comparing.
        Assert.Equal({sA, sB}, Column(frmMain.gvPlayList, 2).OrderBy(Function(s) s))
        Assert.Equal({"True", "True"}, Column(frmMain.gvPlayList, 1))
        ' Column returns text, so this checks that the checkbox cell's formatted value is the
        ' Boolean True itself.
        Assert.Equal(Of Object)(True, frmMain.gvPlayList.Rows(0).Cells(1).FormattedValue)
        Assert.Equal("00:00:05", frmMain.lblPerformanceDuration.Text)

        ' Adding a track the playlist already holds leaves it with two rows and the track list
        ' still empty.
        AddToPlaylist(sA)
        Assert.Empty(frmMain.gvLstTracks.Rows)
        Assert.Equal(2, frmMain.gvPlayList.Rows.Count)
    End Sub

    <Fact>
    Public Sub RemoveMovesRowsBackOnce()
        StartProgram("No")
        Dim sA As String = WaveFile("a", 2), sB As String = WaveFile("b", 3)
        AddToPlaylist(sA, sB)
        LoadTracks(sA)
        frmMain.gvPlayList.SelectAll()
        frmMain.btnRemove.PerformClick()
        Assert.Empty(frmMain.gvPlayList.Rows)
        Assert.Equal({sA, sB}, Column(frmMain.gvLstTracks, 1).OrderBy(Function(s) s))
        ' An empty playlist shows 0:0, not 00:00:00.
        Assert.Equal("0:0", frmMain.lblPerformanceDuration.Text)
    End Sub

    <Fact>
    Public Sub RemoveFromListDropsTheSelectedTracksOrExplains()
        StartProgram("No")
        Dim sA As String = WaveFile("a", 1), sB As String = WaveFile("b", 1)
        LoadTracks(sA, sB)
        SelectOnly(frmMain.gvLstTracks, 0)
        frmMain.btnRemoveFromList.PerformClick()
        Assert.Equal({sB}, Column(frmMain.gvLstTracks, 1))
        frmMain.gvLstTracks.ClearSelection()
        UI.Answer("OK")
        frmMain.btnRemoveFromList.PerformClick()
        Assert.StartsWith("Please select one or more tracks", UI.lstMessages.Last)
        Assert.Equal({sB}, Column(frmMain.gvLstTracks, 1))
    End Sub

    <Fact>
    Public Sub ClearPlaylistEmptiesIt()
        StartProgram("No")
        AddToPlaylist(WaveFile("a", 1), WaveFile("b", 1))
        frmMain.btnClearList.PerformClick()
        Assert.Empty(frmMain.gvPlayList.Rows)
    End Sub

    <Fact>
    Public Sub MoveUpAndDownMoveTheSelectedRowWithinTheList()
        StartProgram("No")
        AddToPlaylist(WaveFile("a", 1), WaveFile("b", 1), WaveFile("c", 1))
        Dim sOrder() As String = Column(frmMain.gvPlayList, 2)
        SelectOnly(frmMain.gvPlayList, 2)
        frmMain.btnMoveUp.PerformClick()
        Assert.Equal({sOrder(0), sOrder(2), sOrder(1)}, Column(frmMain.gvPlayList, 2))
        ' The moved row stays selected at its new index.
        Assert.Equal(1, frmMain.gvPlayList.SelectedRows(0).Index)
        frmMain.btnMoveDown.PerformClick()
        ' The first Move Down returns the row to index 2; the second, on the last row, changes
        ' nothing.
        frmMain.btnMoveDown.PerformClick()
        Assert.Equal(sOrder, Column(frmMain.gvPlayList, 2))
        SelectOnly(frmMain.gvPlayList, 0)
        frmMain.btnMoveUp.PerformClick()
        Assert.Equal(sOrder, Column(frmMain.gvPlayList, 2))
        ' With no row selected, both buttons leave the order unchanged.
        frmMain.gvPlayList.ClearSelection()
        frmMain.btnMoveUp.PerformClick()
        frmMain.btnMoveDown.PerformClick()
        Assert.Equal(sOrder, Column(frmMain.gvPlayList, 2))
    End Sub

    <Fact>
    Public Sub PauseAfterSongHeaderClickFlipsEveryRow()
        StartProgram("No")
        AddToPlaylist(WaveFile("a", 1), WaveFile("b", 1))
        ' Unchecking row 1 first makes the rows differ, so a header click that flips each row
        ' gives False, True instead of one value for all.
        frmMain.gvPlayList.Rows(1).Cells(1).Value = False
        Dim rHeader As Drawing.Rectangle = frmMain.gvPlayList.GetCellDisplayRectangle(1, -1, False)
        Dim eClick As New MouseEventArgs(MouseButtons.Left, 1, rHeader.X + rHeader.Width \ 2, rHeader.Y + rHeader.Height \ 2, 0)
        ' The header cell's centre is clicked by raising the mouse events in the order a real
        ' click gives them.
        UI.Raise(frmMain.gvPlayList, "OnMouseDown", eClick)
        UI.Raise(frmMain.gvPlayList, "OnMouseUp", eClick)
        UI.Raise(frmMain.gvPlayList, "OnMouseClick", eClick)
        Assert.Equal({"False", "True"}, Column(frmMain.gvPlayList, 1))
    End Sub

    <Fact>
    Public Sub ResizingTheWindowResizesBothLists()
        StartProgram("No")
        ' Setting the width runs the form's resize handling, after which both lists have new sizes
        ' and positions.
        frmMain.Width = 1262
        Assert.Equal(601, frmMain.gvPlayList.Width)
        Assert.Equal(619, frmMain.gvLstTracks.Left)
        Assert.Equal(596, frmMain.gvLstTracks.Width)
    End Sub
End Class
