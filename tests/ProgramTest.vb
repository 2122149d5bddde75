''' <summary>
''' Each test starts the program as at a first start: settings at their defaults, no registry key,
''' and a folder of its own for the files it makes.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected frmMain As PlayTrackWithPlayerForm
    Protected ReadOnly sFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Friend ReadOnly oSettings As Global.LivePerformanceTrackPlayer.My.MySettings = Global.LivePerformanceTrackPlayer.My.MySettings.Default

    Public Sub New()
        Directory.CreateDirectory(sFolder)
        UI.Reset()
        oSettings.LastVolume = ""
        oSettings.FadeOutSecs = ""
        oSettings.LastPlayList = ""
        oSettings.MostRecentPlayListCollection = New Specialized.StringCollection
        oSettings.Save()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\\SOLLATRA", False)
    End Sub

    ''' <summary>
    ''' Opens the main window as My.Application does, answering the questions asked at start.
    ''' </summary>
    Protected Sub StartProgram(ByVal ParamArray oAnswers() As Object)
        UI.Answer(oAnswers)
        frmMain = Global.LivePerformanceTrackPlayer.My.MyProject.Forms.PlayTrackWithPlayerForm
        frmMain.Show()
        UI.Pump()
    End Sub

    ''' <summary>
    ''' Writes a silent wave file of the given length and returns its path.
    ''' </summary>
    Protected Function WaveFile(ByVal sName As String, ByVal iSeconds As Integer) As String
        Dim sPath As String = Path.Combine(sFolder, sName & ".wav")
        Dim iBytes As Integer = 8000 * iSeconds
        Using bw As New BinaryWriter(File.Create(sPath))
            bw.Write("RIFF".ToCharArray) : bw.Write(36 + iBytes) : bw.Write("WAVEfmt ".ToCharArray)
            bw.Write(16) : bw.Write(CShort(1)) : bw.Write(CShort(1)) : bw.Write(8000) : bw.Write(8000) : bw.Write(CShort(1)) : bw.Write(CShort(8))
            bw.Write("data".ToCharArray) : bw.Write(iBytes) : bw.Write(Enumerable.Repeat(CByte(128), iBytes).ToArray)
        End Using
        Return sPath
    End Function

    ''' <summary>
    ''' Clicks "Click here to load track files" and picks the files in its file dialog.
    ''' </summary>
    Protected Sub LoadTracks(ByVal ParamArray sPaths() As String)
        UI.Answer(String.Join(" ", sPaths.Select(Function(s) """" & s & """")))
        frmMain.btnLoadTracks.PerformClick()
    End Sub

    ''' <summary>
    ''' Loads the files and adds them all to the playlist, ticked "Pause after song?" as <- Add does.
    ''' </summary>
    Protected Sub AddToPlaylist(ByVal ParamArray sPaths() As String)
        LoadTracks(sPaths)
        frmMain.gvLstTracks.SelectAll()
        frmMain.btnAddToPlayList.PerformClick()
    End Sub

    Protected Sub SelectOnly(ByVal gvGrid As DataGridView, ByVal ParamArray iRows() As Integer)
        gvGrid.ClearSelection()
        For Each iRow As Integer In iRows
            gvGrid.Rows(iRow).Selected = True
        Next
    End Sub

    Protected Function Column(ByVal gvGrid As DataGridView, ByVal iColumn As Integer) As String()
        Return gvGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(iColumn).Value)).ToArray
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Answer("No")
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).Reverse.ToList
            frmOpen.Close()
            frmOpen.Dispose()
        Next
        UI.Pump(100)
        Directory.Delete(sFolder, True)
    End Sub
End Class
