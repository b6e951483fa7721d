Imports System.Reflection
Imports ICSharpCode.SharpZipLib.Zip
Imports SBBase

Public Class NewsTests
    <Fact>
    Public Sub TheNewsPaneShowsTheServersNews()
        ' CreateDirectory returns the folder even when an earlier run left it behind, so the test
        ' can reuse the same temp path each time.
        Dim newsFolder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "LauncherNewsTest")).FullName
        ' A one-paragraph RTF document whose text the launcher's news pane must later contain.
        File.WriteAllText(Path.Combine(newsFolder, "LatestNews.rtf"), "{\rtf1\ansi Herd news for the test\par}")
        ' The server serves this folder on the default prefix; closing it in Finally frees the
        ' prefix for the next test even when an assertion fails.
        Dim server = HMS4WS.HMS4WSServer.Start(newsFolder, HMS4WS.HMS4WSServer.DefaultPrefix)
        Try
            Dim launcher As frmLauncher = OpenLauncher()
            ' WaitFor pumps messages for up to 20 seconds; if the pane never becomes visible, the
            ' Contains check below fails on whatever text it holds.
            WaitFor(Function() launcher.RichTextBox1.Visible)
            Assert.Contains("Herd news for the test", launcher.RichTextBox1.Text)
            launcher.Close()
        Finally
            server.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheLicenceServerRefusesLicenceRequests()
        Dim server = HMS4WS.HMS4WSServer.Start(Path.GetTempPath(), HMS4WS.HMS4WSServer.DefaultPrefix)
        Try
            Dim service As New au.edu.norritec.saltbush.HMS4WS
            ' A refused request shows up as Nothing from the web-service proxy.
            Assert.Null(service.ReturnLatestLicenceFiles("CRN1", "A Farmer", "4", "FARM-PC", "", "0000"))
        Finally
            server.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ThePromptAsksForEachRequiredFieldInTurn()
        ' LicenceName is shared module state, so it is reset to make the later empty check depend
        ' only on this prompt.
        LicenceName = ""
        Dim prompt As New frmPromptForLicenceInfo
        ' Known messages let each click be matched to the field it complains about.
        prompt.LangStrings.NameRequired = "name required"
        prompt.LangStrings.PCNameRequired = "pc required"
        prompt.LangStrings.CRNRequired = "crn required"
        prompt.Show()

        ' With every box empty, the name is reported first; the order checked is name, then PC
        ' name, then CRN.
        prompt.btnGetLic.PerformClick()
        Assert.Equal("name required", prompt.lblRequired.Text)
        prompt.txtName.Text = "A Farmer"
        prompt.btnGetLic.PerformClick()
        Assert.Equal("pc required", prompt.lblRequired.Text)
        prompt.txtPCName.Text = "FARM-PC"
        prompt.btnGetLic.PerformClick()
        Assert.Equal("crn required", prompt.lblRequired.Text)
        ' Nothing is stored until all three fields are filled.
        Assert.Equal("", LicenceName)

        prompt.txtCRN.Text = "CRN1"
        prompt.btnGetLic.PerformClick()
        Assert.Equal({"A Farmer", "FARM-PC", "CRN1"}, {LicenceName, LicenceComputerName, LicenceCRN})
        ' A successful click stores the values and then disposes the prompt.
        Assert.True(prompt.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExtractArchiveWritesEntriesInsideTheFolderOnly()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "LauncherZipTest", "Keys")
        ' Removing leftovers keeps files from an earlier run from satisfying the assertions.
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(Path.GetDirectoryName(folder))
        Dim zipFile As String = Path.Combine(Path.GetTempPath(), "LauncherZipTest", "licences.zip")
        Using zip As New ZipOutputStream(File.Create(zipFile))
            ' The second entry's name climbs one level up, so it would land beside Keys rather
            ' than inside it.
            For Each name As String In {"HM4R.lic", "../outside.lic"}
                zip.PutNextEntry(New ZipEntry(name))
                zip.Write({1, 2, 3}, 0, 3)
            Next
        End Using

        Dim launcher As New frmLauncher
        ' ExtractArchive is a private instance method, so it is reached by reflection.
        Dim extract As MethodInfo = GetType(frmLauncher).GetMethod("ExtractArchive", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' True is expected even though one entry is not written.
        Assert.True(extract.Invoke(launcher, {zipFile, folder}))
        ' Bytes are widened to Integer because the array literal is an Integer array.
        Assert.Equal({1, 2, 3}, File.ReadAllBytes(Path.Combine(folder, "HM4R.lic")).Select(Function(b) CInt(b)))
        ' This is the path the climbing entry would resolve to.
        Assert.False(File.Exists(Path.Combine(folder, "..", "outside.lic")))
    End Sub
End Class
