''' <summary>
''' Rips an audio CD through the control in Player, which the caller must set before the form is
''' shown, since the Shown handler reads its drives. Shown picks a drive and starts the rip, then a
''' timer polls the shared oCdromRip until its state leaves ripping. With no disc found it explains
''' and closes at once; closing during a rip stops it.
''' </summary>
Public Class CDRipping
    Private oCdromRip As WMPLib.IWMPCdromRip

    Public Property Player As AxWMPLib.AxWindowsMediaPlayer

    ''' <summary>
    ''' Rips the first drive whose disc has tracks, as LoadSongsToAudioTrackList picks it.
    ''' </summary>
    Private Sub CDRipping_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Only the first drive with tracks is used; oCdromRip stays Nothing when every drive is
        ' empty.
        For iCounter As Integer = 0 To Player.cdromCollection.count - 1
            If Player.cdromCollection.Item(iCounter).Playlist.count > 0 Then
                oCdromRip = Player.cdromCollection.Item(iCounter)
                Exit For
            End If
        Next
        If oCdromRip Is Nothing Then
            MessageBox.Show("Audio CD not detected in your CD drive. Please insert a CD, wait several seconds for it to spin up to speed, and try again. You may also want to try switching the CD to another player if you have more than one in your PC.", "Instructions", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            lblStatus.Text = "Ripping..."
            oCdromRip.startRip()
            tmrRip.Enabled = True
        End If
    End Sub

    Private Sub tmrRip_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRip.Tick
        ' Progress is copied before the state check, so the tick that sees the rip stopped still
        ' shows its last value, such as 100.
        pbRipProgress.Value = oCdromRip.ripProgress
        If oCdromRip.ripState = WMPLib.WMPRipState.wmprsRipping Then
            lblStatus.Text = "Ripping... " & oCdromRip.ripProgress & "%"
        Else
            tmrRip.Enabled = False
            lblStatus.Text = "Ripping complete"
        End If
    End Sub

    Private Sub CDRipping_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' oCdromRip is Nothing when the form closed because no disc was found.
        If oCdromRip IsNot Nothing AndAlso oCdromRip.ripState = WMPLib.WMPRipState.wmprsRipping Then oCdromRip.stopRip()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
