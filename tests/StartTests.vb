Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub OpensInDemoModeWithSettingsShown()
        oSettings.MostRecentPlayListCollection.Add("/music/first.lpt")
        oSettings.MostRecentPlayListCollection.Add("/music/second.lpt")
        oSettings.Save()
        StartProgram("No")
        Assert.Contains("not registered", UI.lstMessages(0))
        Assert.EndsWith(" Demo Mode - 3 track limit", frmMain.Text)
        Assert.Equal(3D, frmMain.updnFadeOutSecs.Value)
        Dim sMenu = frmMain.mnuFileMenu.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray
        Assert.Equal({"", "E&xit", "/music/first.lpt", "/music/second.lpt"}, sMenu)
    End Sub
End Class
