<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlayTrackWithPlayerForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PlayTrackWithPlayerForm))
        Me.btnStartPerformance = New System.Windows.Forms.Button
        Me.lblcurrentState = New System.Windows.Forms.Label
        Me.lblCurrentlyPlaying = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAddToPlayList = New System.Windows.Forms.Button
        Me.btnClearList = New System.Windows.Forms.Button
        Me.btnRemoveFromList = New System.Windows.Forms.Button
        Me.btnLoadTracks = New System.Windows.Forms.Button
        Me.btnMoveUp = New System.Windows.Forms.Button
        Me.btnMoveDown = New System.Windows.Forms.Button
        Me.gvPlayList = New System.Windows.Forms.DataGridView
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPauseAtEnd = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colTrack = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvLstTracks = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblRemainingSongsDuration = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblEndTime = New System.Windows.Forms.Label
        Me.lblStartTime = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblPerformanceDuration = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnFadeSwitchTracks = New System.Windows.Forms.Button
        Me.btnFadeAndNextTrack = New System.Windows.Forms.Button
        Me.btnRestartTrack = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.updnFadeOutSecs = New System.Windows.Forms.NumericUpDown
        Me.btnFader = New System.Windows.Forms.Button
        Me.ctlPlayer = New AxWMPLib.AxWindowsMediaPlayer
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuFileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CDToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadSongsToAudioTrackListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RipSongsToComputerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShortcutKeysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrCurrentTrackUpdates = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRip = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.gvPlayList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLstTracks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.updnFadeOutSecs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctlPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnStartPerformance
        '
        Me.btnStartPerformance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStartPerformance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartPerformance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStartPerformance.Location = New System.Drawing.Point(7, 78)
        Me.btnStartPerformance.Margin = New System.Windows.Forms.Padding(4)
        Me.btnStartPerformance.Name = "btnStartPerformance"
        Me.btnStartPerformance.Size = New System.Drawing.Size(253, 36)
        Me.btnStartPerformance.TabIndex = 13
        Me.btnStartPerformance.Text = "Prepare playlist for playback"
        Me.btnStartPerformance.UseVisualStyleBackColor = True
        '
        'lblcurrentState
        '
        Me.lblcurrentState.AutoSize = True
        Me.lblcurrentState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcurrentState.ForeColor = System.Drawing.Color.Red
        Me.lblcurrentState.Location = New System.Drawing.Point(135, 37)
        Me.lblcurrentState.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblcurrentState.Name = "lblcurrentState"
        Me.lblcurrentState.Size = New System.Drawing.Size(70, 20)
        Me.lblcurrentState.TabIndex = 12
        Me.lblcurrentState.Text = "Stopped"
        '
        'lblCurrentlyPlaying
        '
        Me.lblCurrentlyPlaying.AutoSize = True
        Me.lblCurrentlyPlaying.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentlyPlaying.ForeColor = System.Drawing.Color.Red
        Me.lblCurrentlyPlaying.Location = New System.Drawing.Point(135, 12)
        Me.lblCurrentlyPlaying.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurrentlyPlaying.Name = "lblCurrentlyPlaying"
        Me.lblCurrentlyPlaying.Size = New System.Drawing.Size(136, 20)
        Me.lblCurrentlyPlaying.TabIndex = 20
        Me.lblCurrentlyPlaying.Text = "No Track Playing"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 12)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 20)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Current Track: "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 37)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 20)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Player Status: "
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnRemove)
        Me.Panel1.Controls.Add(Me.btnAddToPlayList)
        Me.Panel1.Controls.Add(Me.btnClearList)
        Me.Panel1.Controls.Add(Me.btnRemoveFromList)
        Me.Panel1.Controls.Add(Me.btnLoadTracks)
        Me.Panel1.Controls.Add(Me.btnMoveUp)
        Me.Panel1.Controls.Add(Me.btnMoveDown)
        Me.Panel1.Controls.Add(Me.gvPlayList)
        Me.Panel1.Controls.Add(Me.gvLstTracks)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(8, 33)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1237, 295)
        Me.Panel1.TabIndex = 23
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRemove.Location = New System.Drawing.Point(502, 251)
        Me.btnRemove.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(113, 28)
        Me.btnRemove.TabIndex = 42
        Me.btnRemove.Text = "Remove ->"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnAddToPlayList
        '
        Me.btnAddToPlayList.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnAddToPlayList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddToPlayList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddToPlayList.Location = New System.Drawing.Point(638, 251)
        Me.btnAddToPlayList.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAddToPlayList.Name = "btnAddToPlayList"
        Me.btnAddToPlayList.Size = New System.Drawing.Size(113, 28)
        Me.btnAddToPlayList.TabIndex = 41
        Me.btnAddToPlayList.Text = "<- Add"
        Me.btnAddToPlayList.UseVisualStyleBackColor = True
        '
        'btnClearList
        '
        Me.btnClearList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClearList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClearList.Location = New System.Drawing.Point(314, 250)
        Me.btnClearList.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClearList.Name = "btnClearList"
        Me.btnClearList.Size = New System.Drawing.Size(136, 28)
        Me.btnClearList.TabIndex = 40
        Me.btnClearList.Text = "Clear Playlist"
        Me.btnClearList.UseVisualStyleBackColor = True
        '
        'btnRemoveFromList
        '
        Me.btnRemoveFromList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemoveFromList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.btnRemoveFromList.Location = New System.Drawing.Point(772, 251)
        Me.btnRemoveFromList.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRemoveFromList.Name = "btnRemoveFromList"
        Me.btnRemoveFromList.Size = New System.Drawing.Size(155, 28)
        Me.btnRemoveFromList.TabIndex = 39
        Me.btnRemoveFromList.Text = "Remove from list"
        Me.btnRemoveFromList.UseVisualStyleBackColor = True
        '
        'btnLoadTracks
        '
        Me.btnLoadTracks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadTracks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadTracks.ForeColor = System.Drawing.Color.Blue
        Me.btnLoadTracks.Location = New System.Drawing.Point(935, 251)
        Me.btnLoadTracks.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLoadTracks.Name = "btnLoadTracks"
        Me.btnLoadTracks.Size = New System.Drawing.Size(287, 28)
        Me.btnLoadTracks.TabIndex = 36
        Me.btnLoadTracks.Text = "Click here to load track files"
        Me.btnLoadTracks.UseVisualStyleBackColor = True
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMoveUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveUp.Location = New System.Drawing.Point(7, 249)
        Me.btnMoveUp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(123, 28)
        Me.btnMoveUp.TabIndex = 37
        Me.btnMoveUp.Text = "Move Up"
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMoveDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveDown.Location = New System.Drawing.Point(138, 249)
        Me.btnMoveDown.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(123, 28)
        Me.btnMoveDown.TabIndex = 38
        Me.btnMoveDown.Text = "Move Down"
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'gvPlayList
        '
        Me.gvPlayList.AllowUserToAddRows = False
        Me.gvPlayList.AllowUserToDeleteRows = False
        Me.gvPlayList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gvPlayList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.gvPlayList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvPlayList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTitle, Me.colPauseAtEnd, Me.colTrack})
        Me.gvPlayList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.gvPlayList.Location = New System.Drawing.Point(7, 41)
        Me.gvPlayList.Margin = New System.Windows.Forms.Padding(4)
        Me.gvPlayList.Name = "gvPlayList"
        Me.gvPlayList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvPlayList.Size = New System.Drawing.Size(608, 185)
        Me.gvPlayList.TabIndex = 32
        '
        'colTitle
        '
        Me.colTitle.HeaderText = "Title"
        Me.colTitle.Name = "colTitle"
        Me.colTitle.ReadOnly = True
        Me.colTitle.Width = 250
        '
        'colPauseAtEnd
        '
        Me.colPauseAtEnd.HeaderText = "Pause after song?"
        Me.colPauseAtEnd.Name = "colPauseAtEnd"
        '
        'colTrack
        '
        Me.colTrack.HeaderText = "Track"
        Me.colTrack.Name = "colTrack"
        Me.colTrack.ReadOnly = True
        Me.colTrack.Width = 800
        '
        'gvLstTracks
        '
        Me.gvLstTracks.AllowUserToAddRows = False
        Me.gvLstTracks.AllowUserToDeleteRows = False
        Me.gvLstTracks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvLstTracks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvLstTracks.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.gvLstTracks.Location = New System.Drawing.Point(638, 41)
        Me.gvLstTracks.Margin = New System.Windows.Forms.Padding(4)
        Me.gvLstTracks.Name = "gvLstTracks"
        Me.gvLstTracks.ReadOnly = True
        Me.gvLstTracks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvLstTracks.Size = New System.Drawing.Size(584, 185)
        Me.gvLstTracks.TabIndex = 31
        '
        'Column1
        '
        Me.Column1.HeaderText = "Title"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 250
        '
        'Column2
        '
        Me.Column2.HeaderText = "Track"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 800
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(758, 12)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(324, 25)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Audio tracks loaded in to select from"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(201, 12)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(211, 25)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Your Playlist selections"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblRemainingSongsDuration)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.lblEndTime)
        Me.Panel2.Controls.Add(Me.lblStartTime)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.lblPerformanceDuration)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lblcurrentState)
        Me.Panel2.Controls.Add(Me.lblCurrentlyPlaying)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(447, 17)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(775, 97)
        Me.Panel2.TabIndex = 24
        '
        'lblRemainingSongsDuration
        '
        Me.lblRemainingSongsDuration.AutoSize = True
        Me.lblRemainingSongsDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemainingSongsDuration.ForeColor = System.Drawing.Color.Red
        Me.lblRemainingSongsDuration.Location = New System.Drawing.Point(249, 63)
        Me.lblRemainingSongsDuration.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRemainingSongsDuration.Name = "lblRemainingSongsDuration"
        Me.lblRemainingSongsDuration.Size = New System.Drawing.Size(31, 20)
        Me.lblRemainingSongsDuration.TabIndex = 32
        Me.lblRemainingSongsDuration.Text = "0.0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 64)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(220, 20)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Duration of upcoming tracks"
        '
        'lblEndTime
        '
        Me.lblEndTime.AutoSize = True
        Me.lblEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndTime.ForeColor = System.Drawing.Color.Red
        Me.lblEndTime.Location = New System.Drawing.Point(629, 36)
        Me.lblEndTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEndTime.Name = "lblEndTime"
        Me.lblEndTime.Size = New System.Drawing.Size(80, 20)
        Me.lblEndTime.TabIndex = 30
        Me.lblEndTime.Text = "End Time"
        '
        'lblStartTime
        '
        Me.lblStartTime.AutoSize = True
        Me.lblStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTime.ForeColor = System.Drawing.Color.Red
        Me.lblStartTime.Location = New System.Drawing.Point(629, 12)
        Me.lblStartTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(87, 20)
        Me.lblStartTime.TabIndex = 29
        Me.lblStartTime.Text = "Start Time"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(433, 37)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(161, 20)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Projected End Time:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(433, 12)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 20)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Start Time:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(433, 64)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 20)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Performance Duration: "
        '
        'lblPerformanceDuration
        '
        Me.lblPerformanceDuration.AutoSize = True
        Me.lblPerformanceDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerformanceDuration.ForeColor = System.Drawing.Color.Red
        Me.lblPerformanceDuration.Location = New System.Drawing.Point(629, 63)
        Me.lblPerformanceDuration.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPerformanceDuration.Name = "lblPerformanceDuration"
        Me.lblPerformanceDuration.Size = New System.Drawing.Size(31, 20)
        Me.lblPerformanceDuration.TabIndex = 25
        Me.lblPerformanceDuration.Text = "0.0"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnFadeSwitchTracks)
        Me.Panel3.Controls.Add(Me.btnFadeAndNextTrack)
        Me.Panel3.Controls.Add(Me.btnRestartTrack)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.updnFadeOutSecs)
        Me.Panel3.Controls.Add(Me.btnFader)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.btnStartPerformance)
        Me.Panel3.Controls.Add(Me.ctlPlayer)
        Me.Panel3.Location = New System.Drawing.Point(8, 331)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1237, 201)
        Me.Panel3.TabIndex = 25
        '
        'btnFadeSwitchTracks
        '
        Me.btnFadeSwitchTracks.Location = New System.Drawing.Point(1064, 167)
        Me.btnFadeSwitchTracks.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFadeSwitchTracks.Name = "btnFadeSwitchTracks"
        Me.btnFadeSwitchTracks.Size = New System.Drawing.Size(164, 28)
        Me.btnFadeSwitchTracks.TabIndex = 30
        Me.btnFadeSwitchTracks.Text = "Fade Out/Next Track"
        Me.btnFadeSwitchTracks.UseVisualStyleBackColor = True
        '
        'btnFadeAndNextTrack
        '
        Me.btnFadeAndNextTrack.Location = New System.Drawing.Point(824, 167)
        Me.btnFadeAndNextTrack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFadeAndNextTrack.Name = "btnFadeAndNextTrack"
        Me.btnFadeAndNextTrack.Size = New System.Drawing.Size(232, 28)
        Me.btnFadeAndNextTrack.TabIndex = 29
        Me.btnFadeAndNextTrack.Text = "Fade Out/Pause/Next Track"
        Me.btnFadeAndNextTrack.UseVisualStyleBackColor = True
        '
        'btnRestartTrack
        '
        Me.btnRestartTrack.Location = New System.Drawing.Point(328, 167)
        Me.btnRestartTrack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRestartTrack.Name = "btnRestartTrack"
        Me.btnRestartTrack.Size = New System.Drawing.Size(100, 28)
        Me.btnRestartTrack.TabIndex = 28
        Me.btnRestartTrack.Text = "<- Restart Song"
        Me.btnRestartTrack.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(736, 171)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 20)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "seconds"
        '
        'updnFadeOutSecs
        '
        Me.updnFadeOutSecs.Location = New System.Drawing.Point(656, 167)
        Me.updnFadeOutSecs.Margin = New System.Windows.Forms.Padding(4)
        Me.updnFadeOutSecs.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.updnFadeOutSecs.Name = "updnFadeOutSecs"
        Me.updnFadeOutSecs.Size = New System.Drawing.Size(72, 22)
        Me.updnFadeOutSecs.TabIndex = 26
        Me.updnFadeOutSecs.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnFader
        '
        Me.btnFader.Location = New System.Drawing.Point(451, 167)
        Me.btnFader.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFader.Name = "btnFader"
        Me.btnFader.Size = New System.Drawing.Size(197, 28)
        Me.btnFader.TabIndex = 25
        Me.btnFader.Text = "Fade Out and Pause over"
        Me.btnFader.UseVisualStyleBackColor = True
        '
        'ctlPlayer
        '
        Me.ctlPlayer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctlPlayer.Enabled = True
        Me.ctlPlayer.Location = New System.Drawing.Point(-1, 4)
        Me.ctlPlayer.Margin = New System.Windows.Forms.Padding(4)
        Me.ctlPlayer.Name = "ctlPlayer"
        Me.ctlPlayer.OcxState = CType(resources.GetObject("ctlPlayer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ctlPlayer.Size = New System.Drawing.Size(1236, 159)
        Me.ctlPlayer.TabIndex = 9
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.MenuBar
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileMenu, Me.CDToolStripMenuItem1, Me.PlaylistToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(215, 28)
        Me.MenuStrip1.TabIndex = 26
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFileMenu
        '
        Me.mnuFileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.mnuFileMenu.Name = "mnuFileMenu"
        Me.mnuFileMenu.Size = New System.Drawing.Size(44, 24)
        Me.mnuFileMenu.Text = "&File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(99, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(102, 24)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'CDToolStripMenuItem1
        '
        Me.CDToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadSongsToAudioTrackListToolStripMenuItem, Me.RipSongsToComputerToolStripMenuItem})
        Me.CDToolStripMenuItem1.Name = "CDToolStripMenuItem1"
        Me.CDToolStripMenuItem1.Size = New System.Drawing.Size(41, 24)
        Me.CDToolStripMenuItem1.Text = "&CD"
        '
        'LoadSongsToAudioTrackListToolStripMenuItem
        '
        Me.LoadSongsToAudioTrackListToolStripMenuItem.Name = "LoadSongsToAudioTrackListToolStripMenuItem"
        Me.LoadSongsToAudioTrackListToolStripMenuItem.Size = New System.Drawing.Size(274, 24)
        Me.LoadSongsToAudioTrackListToolStripMenuItem.Text = "Load songs to Audio track list"
        '
        'RipSongsToComputerToolStripMenuItem
        '
        Me.RipSongsToComputerToolStripMenuItem.Name = "RipSongsToComputerToolStripMenuItem"
        Me.RipSongsToComputerToolStripMenuItem.Size = New System.Drawing.Size(274, 24)
        Me.RipSongsToComputerToolStripMenuItem.Text = "Rip songs to computer"
        '
        'PlaylistToolStripMenuItem
        '
        Me.PlaylistToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.PlaylistToolStripMenuItem.Name = "PlaylistToolStripMenuItem"
        Me.PlaylistToolStripMenuItem.Size = New System.Drawing.Size(67, 24)
        Me.PlaylistToolStripMenuItem.Text = "&Playlist"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(111, 24)
        Me.LoadToolStripMenuItem.Text = "&Load"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(111, 24)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.ShortcutKeysToolStripMenuItem, Me.UserGuideToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(167, 24)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'ShortcutKeysToolStripMenuItem
        '
        Me.ShortcutKeysToolStripMenuItem.Name = "ShortcutKeysToolStripMenuItem"
        Me.ShortcutKeysToolStripMenuItem.Size = New System.Drawing.Size(167, 24)
        Me.ShortcutKeysToolStripMenuItem.Text = "Shortcut Keys"
        '
        'UserGuideToolStripMenuItem
        '
        Me.UserGuideToolStripMenuItem.Name = "UserGuideToolStripMenuItem"
        Me.UserGuideToolStripMenuItem.Size = New System.Drawing.Size(167, 24)
        Me.UserGuideToolStripMenuItem.Text = "User Guide"
        '
        'tmrCurrentTrackUpdates
        '
        Me.tmrCurrentTrackUpdates.Interval = 1000
        '
        'tmrRip
        '
        Me.tmrRip.Interval = 500
        '
        'PlayTrackWithPlayerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1262, 547)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "PlayTrackWithPlayerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Live Performance Track Player"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gvPlayList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLstTracks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.updnFadeOutSecs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnStartPerformance As System.Windows.Forms.Button
    Friend WithEvents ctlPlayer As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents lblcurrentState As System.Windows.Forms.Label
    Friend WithEvents lblCurrentlyPlaying As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPerformanceDuration As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents lblEndTime As System.Windows.Forms.Label
    Friend WithEvents lblRemainingSongsDuration As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShortcutKeysToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFader As System.Windows.Forms.Button
    Friend WithEvents updnFadeOutSecs As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnRestartTrack As System.Windows.Forms.Button
    Friend WithEvents tmrCurrentTrackUpdates As System.Windows.Forms.Timer
    Friend WithEvents UserGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFadeAndNextTrack As System.Windows.Forms.Button
    Friend WithEvents btnFadeSwitchTracks As System.Windows.Forms.Button
    Friend WithEvents tmrRip As System.Windows.Forms.Timer
    Friend WithEvents CDToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadSongsToAudioTrackListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RipSongsToComputerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gvPlayList As System.Windows.Forms.DataGridView
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPauseAtEnd As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colTrack As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvLstTracks As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAddToPlayList As System.Windows.Forms.Button
    Friend WithEvents btnClearList As System.Windows.Forms.Button
    Friend WithEvents btnRemoveFromList As System.Windows.Forms.Button
    Friend WithEvents btnLoadTracks As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button

End Class
