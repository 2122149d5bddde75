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

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
