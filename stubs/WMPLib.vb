' Stand-in for the WMPLib types of the Windows Media Player COM control, which this machine cannot
' have. Names and durations are read from the files with TagLibSharp; nothing is decoded or heard.
Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsScanForward = 4
        wmppsScanReverse = 5
        wmppsBuffering = 6
        wmppsWaiting = 7
        wmppsMediaEnded = 8
        wmppsTransitioning = 9
        wmppsReady = 10
        wmppsReconnecting = 11
        wmppsLast = 12
    End Enum

    ''' <summary>
    ''' Only two open states exist in this stub; the Windows Media Player WMPOpenState has many
    ''' more, such as those for changing or loading a playlist or media item.
    ''' </summary>
    Public Enum WMPOpenState
        wmposUndefined = 0
        wmposMediaOpen = 13
    End Enum

    Public Enum WMPRipState
        wmprsUnknown = 0
        wmprsRipping = 1
        wmprsStopped = 2
    End Enum

    Public Interface IWMPMedia
        ReadOnly Property sourceURL As String
        ReadOnly Property name As String
        ReadOnly Property duration As Double
    End Interface

    Public Interface IWMPPlaylist
        ReadOnly Property count As Integer
        ReadOnly Property Item(ByVal lIndex As Integer) As IWMPMedia
        Sub appendItem(ByVal pIWMPMedia As IWMPMedia)
        Sub clear()
    End Interface

    Public Interface IWMPCdromRip
        ReadOnly Property ripState As WMPRipState
        ReadOnly Property ripProgress As Integer
        Sub startRip()
        Sub stopRip()
    End Interface

    ''' <summary>
    ''' A media item. Its name is the file's title tag, or else the file name without extension, and
    ''' its duration in seconds is read from the file (0 when it can't be read).
    ''' </summary>
    Friend Class WMPMedia
        Implements IWMPMedia

        Friend ReadOnly sFilePath As String
        Private ReadOnly sURL As String
        Private ReadOnly sName As String
        Private ReadOnly dDuration As Double

        Friend Sub New(ByVal sSourceURL As String)
            sURL = sSourceURL
            sFilePath = WMPCdrom.FilePathOf(sSourceURL)
            sName = Path.GetFileNameWithoutExtension(sFilePath)
            Try
                Using oFile As TagLib.File = TagLib.File.Create(sFilePath)
                    If Not String.IsNullOrEmpty(oFile.Tag.Title) Then sName = oFile.Tag.Title
                    dDuration = oFile.Properties.Duration.TotalSeconds
                End Using
            Catch ex As Exception
                dDuration = 0
            End Try
        End Sub

        Public ReadOnly Property sourceURL As String Implements IWMPMedia.sourceURL
            Get
                Return sURL
            End Get
        End Property

        Public ReadOnly Property name As String Implements IWMPMedia.name
            Get
                Return sName
            End Get
        End Property

        Public ReadOnly Property duration As Double Implements IWMPMedia.duration
            Get
                Return dDuration
            End Get
        End Property
    End Class

    Friend Class WMPPlaylist
        Implements IWMPPlaylist

        Private ReadOnly lstItems As New List(Of IWMPMedia)

        Public ReadOnly Property count As Integer Implements IWMPPlaylist.count
            Get
                Return lstItems.Count
            End Get
        End Property

        Public ReadOnly Property Item(ByVal lIndex As Integer) As IWMPMedia Implements IWMPPlaylist.Item
            Get
                Return lstItems(lIndex)
            End Get
        End Property

        Public Sub appendItem(ByVal pIWMPMedia As IWMPMedia) Implements IWMPPlaylist.appendItem
            lstItems.Add(pIWMPMedia)
        End Sub

        Public Sub clear() Implements IWMPPlaylist.clear
            lstItems.Clear()
        End Sub
    End Class

    Public Class WMPSettings
        Private iVolume As Integer = 50

        Public Property autoStart As Boolean = True

        ''' <summary>
        ''' Kept within 0 to 100, as the real control does.
        ''' </summary>
        Public Property volume As Integer
            Get
                Return iVolume
            End Get
            Set(ByVal value As Integer)
                iVolume = Math.Max(0, Math.Min(100, value))
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The player's errors, newest first.
    ''' </summary>
    Public Class WMPError
        Private ReadOnly lstDescriptions As New List(Of String)

        Default Public ReadOnly Property Item(ByVal dwIndex As Integer) As WMPErrorItem
            Get
                Return New WMPErrorItem(lstDescriptions(dwIndex))
            End Get
        End Property

        Friend Sub Add(ByVal sDescription As String)
            lstDescriptions.Insert(0, sDescription)
        End Sub
    End Class

    Public Class WMPErrorItem
        Public ReadOnly Property errorDescription As String

        Friend Sub New(ByVal sDescription As String)
            errorDescription = sDescription
        End Sub
    End Class

    Public Class WMPCdromCollection
        ''' <summary>
        ''' The collection always holds exactly one drive, whatever the machine has; in Windows
        ''' Media Player it lists each CD or DVD drive present.
        ''' </summary>
        Private ReadOnly aDrives() As WMPCdrom = {New WMPCdrom}

        Public ReadOnly Property count As Integer
            Get
                Return aDrives.Length
            End Get
        End Property

        Public ReadOnly Property Item(ByVal lIndex As Integer) As WMPCdrom
            Get
                Return aDrives(lIndex)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The CD drive: a folder named by the environment variable WMP_CD_DRIVE, whose audio files in
    ''' name order are the disc's tracks (wmpcd://0/1, wmpcd://0/2, ...). No variable, or an empty
    ''' folder, is a drive with no disc. Ripping copies the tracks into the folder named by
    ''' WMP_RIP_FOLDER, or else into the user's Music folder.
    ''' </summary>
    Public Class WMPCdrom
        Implements IWMPCdromRip

        Private Const sCdPrefix As String = "wmpcd://0/"
        Private iRipProgress As Integer
        Private eRipState As WMPRipState = WMPRipState.wmprsUnknown
        Private bStopRip As Boolean

        Public ReadOnly Property Playlist As IWMPPlaylist
            Get
                Dim oPlaylist As New WMPPlaylist
                For iTrack As Integer = 1 To TrackFiles().Count
                    oPlaylist.appendItem(New WMPMedia(sCdPrefix & iTrack))
                Next
                Return oPlaylist
            End Get
        End Property

        Private Shared Function TrackFiles() As List(Of String)
            Dim lstFiles As New List(Of String)
            Dim sFolder As String = Environment.GetEnvironmentVariable("WMP_CD_DRIVE")
            If Not String.IsNullOrEmpty(sFolder) AndAlso Directory.Exists(sFolder) Then
                For Each sFile As String In Directory.GetFiles(sFolder)
                    Select Case Path.GetExtension(sFile).ToLower
                        Case ".wma", ".mp3", ".wav"
                            lstFiles.Add(sFile)
                    End Select
                Next
                lstFiles.Sort(StringComparer.Ordinal)
            End If
            Return lstFiles
        End Function

        ''' <summary>
        ''' The file behind a source URL: a disc track's file for a wmpcd URL, else the URL itself.
        ''' </summary>
        Friend Shared Function FilePathOf(ByVal sURL As String) As String
            If sURL IsNot Nothing AndAlso sURL.StartsWith(sCdPrefix) Then
                Dim lstFiles As List(Of String) = TrackFiles()
                Dim iTrack As Integer
                If Integer.TryParse(sURL.Substring(sCdPrefix.Length), iTrack) AndAlso iTrack >= 1 AndAlso iTrack <= lstFiles.Count Then
                    Return lstFiles(iTrack - 1)
                End If
            End If
            Return sURL
        End Function

        Public ReadOnly Property ripState As WMPRipState Implements IWMPCdromRip.ripState
            Get
                Return eRipState
            End Get
        End Property

        Public ReadOnly Property ripProgress As Integer Implements IWMPCdromRip.ripProgress
            Get
                Return iRipProgress
            End Get
        End Property

        ''' <summary>
        ''' Copies the disc's tracks in the background; ripProgress follows the files copied.
        ''' </summary>
        Public Sub startRip() Implements IWMPCdromRip.startRip
            ' Tracks are copied byte for byte under their own file names, where Windows Media
            ' Player reads the disc and encodes each track in the format its rip settings choose.
            Dim lstFiles As List(Of String) = TrackFiles()
            Dim sRipFolder As String = Environment.GetEnvironmentVariable("WMP_RIP_FOLDER")
            If String.IsNullOrEmpty(sRipFolder) Then sRipFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
            bStopRip = False
            iRipProgress = 0
            eRipState = WMPRipState.wmprsRipping
            Dim oRip As New Threading.Thread(
                Sub()
                    Try
                        Directory.CreateDirectory(sRipFolder)
                        For iCounter As Integer = 0 To lstFiles.Count - 1
                            If bStopRip Then Exit For
                            File.Copy(lstFiles(iCounter), Path.Combine(sRipFolder, Path.GetFileName(lstFiles(iCounter))), True)
                            iRipProgress = (iCounter + 1) * 100 \ lstFiles.Count
                        Next
                    Catch ex As IOException
                    Finally
                        eRipState = WMPRipState.wmprsStopped
                    End Try
                End Sub)
            oRip.IsBackground = True
            oRip.Start()
        End Sub

        Public Sub stopRip() Implements IWMPCdromRip.stopRip
            bStopRip = True
        End Sub
    End Class

End Namespace
