''' <summary>
''' Tests the Help menu's About box, shortcut-key list and user guide, each through its menu item on
''' a freshly started program.
''' </summary>
Public Class HelpTests
    Inherits ProgramTest

    <Fact>
    Public Sub AboutShowsTheEntryAssemblysTitleAndVersion()
        StartProgram("No")
        Dim sShown() As String = Nothing
        UI.Answer(New Action(Of Form)(Sub(frmAbout)
                                          ' The values are read inside the dialog's handler,
                                          ' before the OK click closes it.
                                          sShown = {frmAbout.Text, CType(frmAbout, AboutBox1).lblVersion.Text}
                                          UI.Click(frmAbout, "OK")
                                      End Sub))
        frmMain.AboutToolStripMenuItem.PerformClick()
        Dim oEntry As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly
        Dim sTitle As String = CType(Attribute.GetCustomAttribute(oEntry, GetType(Reflection.AssemblyTitleAttribute)), Reflection.AssemblyTitleAttribute).Title
        Assert.Equal({"About " & sTitle, "Version " & oEntry.GetName.Version.ToString}, sShown)
        Assert.Empty(Application.OpenForms.OfType(Of AboutBox1))
    End Sub

    <Fact>
    Public Sub ShortcutKeysListsTheSpaceBarAndCloses()
        StartProgram("No")
        frmMain.ShortcutKeysToolStripMenuItem.PerformClick()
        Dim frmKeys As ShortCutKeys = Application.OpenForms.OfType(Of ShortCutKeys).Single
        Assert.StartsWith("Space bar: pauses the playing track", frmKeys.lblKeys.Text)
        UI.Click(frmKeys, "Close")
        Assert.Empty(Application.OpenForms.OfType(Of ShortCutKeys))
    End Sub

    <Fact>
    Public Sub UserGuideIsShippedBesideTheProgramAndWithoutAViewerTheFormSaysSo()
        ' The current directory becomes the program's folder, so the guide is found by its bare
        ' file name.
        Environment.CurrentDirectory = Path.GetDirectoryName(GetType(PlayTrackWithPlayerForm).Assembly.Location)
        ' The file must start with the %PDF header, not merely exist.
        Assert.StartsWith("%PDF", File.ReadAllText("Live Performance Track Player.pdf"))
        StartProgram("No")
        UI.Answer("OK")
        frmMain.UserGuideToolStripMenuItem.PerformClick()
        ' With no PDF reader on the test machine, opening the guide shows this message instead.
        Assert.StartsWith("You must have Adobe Reader installed", UI.lstMessages.Last)
    End Sub
End Class
