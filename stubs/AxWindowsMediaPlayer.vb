' Stand-in for the Windows Media Player ActiveX control (AxWMPLib), which this machine cannot have.
' It makes no sound: while a track "plays", a timer moves its position on in real time, and the
' control raises the real one's events in the same order. On screen it shows the current item's
' name and position, and Play, Pause and Stop buttons.
Namespace AxWMPLib

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(ByVal newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class _WMPOCXEvents_CurrentItemChangeEvent
    End Class

    Public Class _WMPOCXEvents_KeyPressEvent
        Public nKeyAscii As Short

        Public Sub New(ByVal nKeyAscii As Short)
            Me.nKeyAscii = nKeyAscii
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event PlayStateChange(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)
        Public Event CurrentItemChange(ByVal sender As Object, ByVal e As _WMPOCXEvents_CurrentItemChangeEvent)
        Public Event ErrorEvent(ByVal sender As Object, ByVal e As EventArgs)
        Public Event KeyPressEvent(ByVal sender As Object, ByVal e As _WMPOCXEvents_KeyPressEvent)

        Public Property OcxState As AxHost.State
        Public ReadOnly Property settings As New WMPSettings
        Public ReadOnly Property [Error] As New WMPError
        Public ReadOnly Property cdromCollection As New WMPCdromCollection
        Public ReadOnly Property Ctlcontrols As WMPControls

        Private oPlaylist As IWMPPlaylist = New WMPPlaylist
        Private iCurrent As Integer
        Private oCurrentMedia As IWMPMedia
        Private dPosition As Double
        Private ePlayState As WMPPlayState = WMPPlayState.wmppsUndefined
        Private ReadOnly swClock As New Stopwatch
        Private WithEvents tmrClock As New Timer With {.Interval = 200}
        Private ReadOnly lblStatus As New Label With {.Dock = DockStyle.Fill, .TextAlign = Drawing.ContentAlignment.MiddleLeft}

        Public Sub New()
            Ctlcontrols = New WMPControls(Me)
            Dim pnlTransport As New Panel With {.Dock = DockStyle.Bottom, .Height = 32}
            pnlTransport.Controls.Add(lblStatus)
            pnlTransport.Controls.Add(New TransportButton("Stop", Sub() StopPlayback()))
            pnlTransport.Controls.Add(New TransportButton("Pause", Sub() Pause()))
            pnlTransport.Controls.Add(New TransportButton("Play", Sub() Play()))
            Controls.Add(pnlTransport)
        End Sub

        Public ReadOnly Property playState As WMPPlayState
            Get
                Return ePlayState
            End Get
        End Property

        Public ReadOnly Property openState As WMPOpenState
            Get
                Return If(oCurrentMedia Is Nothing, WMPOpenState.wmposUndefined, WMPOpenState.wmposMediaOpen)
            End Get
        End Property

        Public ReadOnly Property currentMedia As IWMPMedia
            Get
                Return oCurrentMedia
            End Get
        End Property

        ''' <summary>
        ''' Setting a playlist stops playback and makes its first item current; it starts playing only
        ''' when settings.autoStart is on.
        ''' </summary>
        Public Property currentPlaylist As IWMPPlaylist
            Get
                Return oPlaylist
            End Get
            Set(ByVal value As IWMPPlaylist)
                StopPlayback()
                oPlaylist = value
                iCurrent = 0
                If settings.autoStart AndAlso oPlaylist.count > 0 Then StartItem(0, True)
            End Set
        End Property

        Public Function newPlaylist(ByVal bstrName As String, ByVal bstrURL As String) As IWMPPlaylist
            Return New WMPPlaylist
        End Function

        Public Function newMedia(ByVal bstrURL As String) As IWMPMedia
            Return New WMPMedia(bstrURL)
        End Function

        Public Sub close()
            StopPlayback()
            oCurrentMedia = Nothing
            ShowStatus()
        End Sub

        Friend Property Position As Double
            Get
                If ePlayState = WMPPlayState.wmppsPlaying Then Return Math.Min(dPosition + swClock.Elapsed.TotalSeconds, oCurrentMedia.duration)
                Return dPosition
            End Get
            Set(ByVal value As Double)
                dPosition = value
                swClock.Restart()
                ShowStatus()
            End Set
        End Property

        Friend Sub Play()
            If ePlayState = WMPPlayState.wmppsPaused Then
                SetState(WMPPlayState.wmppsPlaying)
            ElseIf ePlayState <> WMPPlayState.wmppsPlaying AndAlso iCurrent < oPlaylist.count Then
                StartItem(iCurrent, True)
            End If
        End Sub

        Friend Sub Pause()
            If ePlayState = WMPPlayState.wmppsPlaying Then SetState(WMPPlayState.wmppsPaused)
        End Sub

        Friend Sub StopPlayback()
            If oCurrentMedia Is Nothing Then Return
            SetState(WMPPlayState.wmppsStopped)
            Position = 0
        End Sub

        ''' <summary>
        ''' While playing, the next item plays; otherwise it becomes current and waits.
        ''' </summary>
        Friend Sub NextItem()
            If iCurrent + 1 < oPlaylist.count Then StartItem(iCurrent + 1, ePlayState = WMPPlayState.wmppsPlaying)
        End Sub

        Friend Sub PlayItem(ByVal oMedia As IWMPMedia)
            For iCounter As Integer = 0 To oPlaylist.count - 1
                If oPlaylist.Item(iCounter) Is oMedia Then
                    StartItem(iCounter, True)
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>
        ''' Makes item iIndex current at position 0: Transitioning, CurrentItemChange, then Playing
        ''' when bPlay. A file that is missing or unreadable raises ErrorEvent and stops instead.
        ''' </summary>
        Private Sub StartItem(ByVal iIndex As Integer, ByVal bPlay As Boolean)
            If bPlay Then SetState(WMPPlayState.wmppsTransitioning)
            iCurrent = iIndex
            oCurrentMedia = oPlaylist.Item(iIndex)
            Position = 0
            RaiseEvent CurrentItemChange(Me, New _WMPOCXEvents_CurrentItemChangeEvent)
            Dim sFilePath As String = CType(oCurrentMedia, WMPMedia).sFilePath
            Try
                File.OpenRead(sFilePath).Dispose()
            Catch ex As Exception
                [Error].Add("Cannot play the file " & sFilePath & ": " & ex.Message)
                oCurrentMedia = Nothing
                RaiseEvent ErrorEvent(Me, EventArgs.Empty)
                SetState(WMPPlayState.wmppsStopped)
                Return
            End Try
            If bPlay Then SetState(WMPPlayState.wmppsPlaying)
        End Sub

        Private Sub SetState(ByVal eState As WMPPlayState)
            If eState = ePlayState Then Return
            dPosition = Position
            swClock.Restart()
            ePlayState = eState
            tmrClock.Enabled = (eState = WMPPlayState.wmppsPlaying)
            ShowStatus()
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(eState))
        End Sub

        ''' <summary>
        ''' At the end of an item: Media Ended, then the next item starts, or after the last one the
        ''' player stops.
        ''' </summary>
        Private Sub tmrClock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrClock.Tick
            ShowStatus()
            If Position < oCurrentMedia.duration Then Return
            SetState(WMPPlayState.wmppsMediaEnded)
            If ePlayState <> WMPPlayState.wmppsMediaEnded Then Return
            If iCurrent + 1 < oPlaylist.count Then
                StartItem(iCurrent + 1, True)
            Else
                iCurrent = 0
                SetState(WMPPlayState.wmppsStopped)
                Position = 0
            End If
        End Sub

        Private Sub ShowStatus()
            If oCurrentMedia Is Nothing Then
                lblStatus.Text = ""
            Else
                lblStatus.Text = String.Format("{0}   {1:m\:ss} / {2:m\:ss}   {3}", oCurrentMedia.name, TimeSpan.FromSeconds(Math.Floor(Position)),
                                               TimeSpan.FromSeconds(Math.Floor(oCurrentMedia.duration)), ePlayState.ToString.Substring(5))
            End If
        End Sub

        ''' <summary>
        ''' While the control has the focus, a key press raises KeyPressEvent and, as with the real
        ''' control's own window, does not reach the form's KeyPreview.
        ''' </summary>
        Protected Overrides Function ProcessKeyMessage(ByRef m As Message) As Boolean
            Const WM_CHAR As Integer = &H102
            If m.Msg = WM_CHAR Then RaiseEvent KeyPressEvent(Me, New _WMPOCXEvents_KeyPressEvent(CShort(m.WParam.ToInt32())))
            Return True
        End Function

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' A transport button that takes no focus, so the player keeps it.
        ''' </summary>
        Private Class TransportButton
            Inherits Button

            Public Sub New(ByVal sText As String, ByVal oClick As Action)
                Text = sText
                Width = 70
                Dock = DockStyle.Left
                SetStyle(ControlStyles.Selectable, False)
                AddHandler Click, Sub() oClick()
            End Sub
        End Class
    End Class

    Public Class WMPControls
        Private ReadOnly oPlayer As AxWindowsMediaPlayer

        Friend Sub New(ByVal oOwner As AxWindowsMediaPlayer)
            oPlayer = oOwner
        End Sub

        Public Sub play()
            oPlayer.Play()
        End Sub

        Public Sub pause()
            oPlayer.Pause()
        End Sub

        Public Sub [stop]()
            oPlayer.StopPlayback()
        End Sub

        Public Sub [next]()
            oPlayer.NextItem()
        End Sub

        Public Property currentPosition As Double
            Get
                Return oPlayer.Position
            End Get
            Set(ByVal value As Double)
                oPlayer.Position = value
            End Set
        End Property

        ''' <summary>
        ''' Setting it switches to that item of the current playlist and plays it.
        ''' </summary>
        Public WriteOnly Property currentItem As IWMPMedia
            Set(ByVal value As IWMPMedia)
                oPlayer.PlayItem(value)
            End Set
        End Property
    End Class

End Namespace
