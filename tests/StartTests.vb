''' <summary>
''' Checks the main window at start: demo mode when registration is declined or refused, the default
''' fade length, the recent playlists in the File menu, and volume and fade length kept from one
''' start to the next.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub OpensInDemoModeWithSettingsShown()
        ' Recent playlists saved before start must appear in the File menu after the separator and
        ' Exit, in the order stored.
        oSettings.MostRecentPlayListCollection.Add("/music/first.lpt")
        oSettings.MostRecentPlayListCollection.Add("/music/second.lpt")
        oSettings.Save()
        StartProgram("No")
        Assert.Contains("not registered", UI.lstMessages(0))
        Assert.EndsWith(" Demo Mode - 3 track limit", frmMain.Text)
        ' With the fade setting empty, the fade length is 3 seconds.
        Assert.Equal(3D, frmMain.updnFadeOutSecs.Value)
        Dim sMenu = frmMain.mnuFileMenu.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray
        Assert.Equal({"", "E&xit", "/music/first.lpt", "/music/second.lpt"}, sMenu)
    End Sub

    <Fact>
    Public Sub RegistrationDialogRefusesTheKeyAndDemoModeStays()
        ' The action runs on the registration window: OK with an empty key, then OK with a key
        ' that is refused, which must leave the window open, then Cancel.
        Dim oRegister As Action(Of Form) =
            Sub(frmDialog)
                UI.Click(frmDialog, "OK")
                CType(frmDialog, RegNagScreen).txtRegKey.Text = "ABCD-1234-EFGH"
                UI.Click(frmDialog, "OK")
                Assert.True(frmDialog.Visible)
                UI.Click(frmDialog, "Cancel")
            End Sub
        ' Yes opens the registration window, and the two OKs close the two messages its checks
        ' show.
        StartProgram("Yes", oRegister, "OK", "OK")
        Assert.Equal("Please enter your registry key.", UI.lstMessages(1))
        Assert.Equal("The registry key you entered is not valid.", UI.lstMessages(2))
        Assert.False(frmMain.bRegistered)
        Assert.EndsWith(" Demo Mode - 3 track limit", frmMain.Text)
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\SOLLATRA"))
    End Sub

    <Fact>
    Public Sub KeyStoredInTheRegistryDoesNotRegister()
        ' A key found in the registry still leaves demo mode, and only the start question is
        ' shown.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\SOLLATRA").SetValue("LPTP", "ABCD-1234-EFGH")
        StartProgram("No")
        Assert.Equal(1, UI.lstMessages.Count)
        Assert.EndsWith(" Demo Mode - 3 track limit", frmMain.Text)
    End Sub

    <Fact>
    Public Sub ExitClosesAndTheNextStartKeepsVolumeAndFadeSeconds()
        StartProgram("No")
        frmMain.ctlPlayer.settings.volume = 40
        frmMain.updnFadeOutSecs.Value = 5
        frmMain.ExitToolStripMenuItem.PerformClick()
        Assert.True(frmMain.IsDisposed)
        StartProgram("No")
        Assert.Equal(40, frmMain.ctlPlayer.settings.volume)
        Assert.Equal(5D, frmMain.updnFadeOutSecs.Value)
    End Sub
End Class
