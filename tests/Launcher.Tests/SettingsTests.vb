Imports System.Xml.Linq
Imports SBCore

Public Class SettingsTests
    ''' <summary>
    ''' Start with cbAlwaysShow off gives ContinueStartup Yes and ShowLauncher No; Exit with it on
    ''' gives No and Yes.
    ''' </summary>
    <Theory>
    <InlineData("Start", "Yes", False, "No")>
    <InlineData("Exit", "No", True, "Yes")>
    Public Sub StartAndExitWriteTheSettingsFile(ByVal button As String, ByVal continueStartup As String, ByVal alwaysShow As Boolean, ByVal showLauncher As String)
        Dim settingsFile As String = Path.Combine(Path.GetTempPath(), "LauncherSettingsTest.xml")
        ' DatabaseName is seeded to show that writing the two settings keeps existing elements.
        File.WriteAllText(settingsFile, "<Settings><DatabaseName>Herd</DatabaseName></Settings>")
        Dim launcher As frmLauncher = OpenLauncher()
        ' Redirecting the settings path after the form opens makes the click write to the temp
        ' file.
        launcher.ModSettingLocation = settingsFile
        launcher.cbAlwaysShow.Checked = alwaysShow

        If button = "Start" Then launcher.btnStart.PerformClick() Else launcher.btnClose.PerformClick()

        Dim settings As XElement = XDocument.Load(settingsFile).Root
        Assert.Equal({continueStartup, showLauncher, "Herd"}, {settings.Element("ContinueStartup").Value, settings.Element("ShowLauncher").Value, settings.Element("DatabaseName").Value})
        ' Both buttons close the form as well as saving.
        Assert.True(launcher.IsDisposed)
    End Sub

    <Fact>
    Public Sub SystemInfoAddUpdateAddsThenUpdatesARow()
        ' Deleting first makes the first call take the add path.
        QueryDatabase("DELETE FROM SystemInfo WHERE Name = @name", "TestSetting")
        dbInteraction.SystemInfoAddUpdate("TestSetting", "True")
        Assert.Equal("True", QueryDatabase("SELECT Value FROM SystemInfo WHERE Name = @name", "TestSetting"))
        dbInteraction.SystemInfoAddUpdate("TestSetting", "False")
        ' string_agg joins every matching row, so an added row instead of an update would give
        ' "True,False".
        Assert.Equal("False", QueryDatabase("SELECT string_agg(Value, ',') FROM SystemInfo WHERE Name = @name", "TestSetting"))
    End Sub
End Class
