Public Class RegNagScreen

    ''' <summary>
    ''' A valid key is stored where PlayTrackWithPlayerForm_Load looks for it and registers the
    ''' running program. An empty or invalid key keeps the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sKey As String = txtRegKey.Text
        If sKey = "" Then
            MessageBox.Show("Please enter your registry key.", "Not Registered", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf CommonCode.ValidateRegKey(sKey) Then
            Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\SOLLATRA").SetValue("LPTP", sKey)
            PlayTrackWithPlayerForm.bRegistered = True
            Me.Close()
        Else
            MessageBox.Show("The registry key you entered is not valid.", "Not Registered", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Mono leaves the message boxes shown over this dialog undisposed, and finalizing them when the
    ''' program ends fails; they are disposed with the dialog instead.
    ''' </summary>
    Private Sub RegNagScreen_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        For Each frmOwned As Form In Me.OwnedForms
            frmOwned.Dispose()
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
