Imports SBBase
Imports SBCore
Imports SB_Crypt

Public Class LicenceTests
    ''' <summary>
    ''' This is a trial started today: version 4.4, and DaysLeft 30 from DefaultTrialPeriod_InDays.
    ''' </summary>
    Private Const ActiveDemo As String = " - v4.4 (Demo: 30 days remaining)"

    <Fact>
    Public Sub FirstRunListsTheCoreProductsTrial()
        ClearKeys()
        Dim launcher As frmLauncher = OpenLauncher()

        ' After ClearKeys, only the core product's trial is expected in the list.
        Assert.Equal({TABSName_HerdMasterCore & ActiveDemo}, ListedLines(launcher))
        Assert.Equal(1, launcher.ListView1.Items(0).ImageIndex)
        Assert.True(launcher.Button1.Visible)
        launcher.Close()
    End Sub

    <Fact>
    Public Sub RegisterTrialsCustomReporterAndMappingModule()
        ClearKeys()
        ' Both rows are removed first, so the later asserts see values this registration wrote,
        ' not ones left by an earlier run.
        QueryDatabase("DELETE FROM SystemInfo WHERE Name = @name", "HM4R")
        QueryDatabase("DELETE FROM SystemInfo WHERE Name = @name", "HM4M")
        Dim picker As New frmAddComponent With {.CR = True, .CM = True}
        picker.Show()
        picker.lbComponents.SetSelected(picker.lbComponents.Items.IndexOf(TABSName_HerdMasterReporting), True)
        picker.lbComponents.SetSelected(picker.lbComponents.Items.IndexOf(TABSName_HerdMasterMapping), True)
        picker.btnRegister.PerformClick()

        Dim launcher As frmLauncher = OpenLauncher()
        ' The lines are sorted so the check does not depend on the order the two are listed in.
        Assert.Equal({TABSName_HerdMasterReporting & ActiveDemo, TABSName_HerdMasterMapping & ActiveDemo}, ListedLines(launcher).OrderBy(Function(line) line))
        Assert.Equal("True", QueryDatabase("SELECT Value FROM SystemInfo WHERE Name = @name", "HM4R"))
        Assert.Equal("True", QueryDatabase("SELECT Value FROM SystemInfo WHERE Name = @name", "HM4M"))
        launcher.Close()
    End Sub

    ''' <summary>The Custom Reporter's licence, set up as frmAddComponent sets it up.</summary>
    Private Function ReporterLicence() As clsSBLic
        Dim lic As New clsSBLic
        lic.ProductName = lic.GetTABSName(TABSCode_HerdMasterReporting)
        lic.ProductVersion = ProgramVersion_HerdMasterReporting
        lic.KeysPath = KeyFileLocation
        lic.LicenceFile = LicenceFileName_HerdMasterReporting
        lic.DecryptedFile = DecryptedLicenceFileName_HerdMasterReporting
        lic.VerificationFile = LicenceVerificationFileNameCR
        lic.TrialPeriod = DefaultTrialPeriod_InDays
        lic.LicProgKey = lic.GetLicenceProgramKey(TABSCode_HerdMasterReporting)
        Return lic
    End Function

    <Fact>
    Public Sub DemoExpiresAfterItsTrialPeriodEvenWhenItsLicenceIsDeleted()
        ClearKeys()
        Directory.CreateDirectory(KeyFileLocation)
        Dim lic As clsSBLic = ReporterLicence()
        ' The start is 31 days ago, so expiry is start plus 30, which is yesterday: DaysLeft is -1
        ' and the demo is expired.
        Dim trialStart As String = Date.Today.AddDays(-DefaultTrialPeriod_InDays - 1).ToString("yyyy-MM-dd")
        ' This is written as WriteDemoLicence writes it, under the same program key, so
        ' CheckLicenceStatus takes this start instead of today.
        File.WriteAllBytes(Path.Combine(KeyFileLocation, LicenceVerificationFileNameCR), New Crypto().Encrypt(trialStart, lic.LicProgKey))

        Assert.Equal(clsSBLic.RegistrationStatus.Demo_Expired, lic.CheckLicenceStatus())
        Assert.Equal(-1, lic.DaysLeft)

        File.Delete(Path.Combine(KeyFileLocation, LicenceFileName_HerdMasterReporting))
        ' A fresh licence object rebuilds the demo from the verification file's start, so deleting
        ' the licence does not restart the trial.
        Assert.Equal(clsSBLic.RegistrationStatus.Demo_Expired, ReporterLicence().CheckLicenceStatus())
        ' CheckLicenceStatus deletes its decrypted copy in a Finally block.
        Assert.False(File.Exists(Path.Combine(KeyFileLocation, DecryptedLicenceFileName_HerdMasterReporting)))
    End Sub

    <Fact>
    Public Sub LicenceFilesThatDoNotDecryptAreListedWithoutAProduct()
        ClearKeys()
        ' This writes the Reporter's demo licence, the one file here that decrypts.
        ReporterLicence().CheckLicenceStatus()
        Dim otherMachines As New Crypto
        ' This key's serial part has four characters where GetHDSerial gives eight, so Decrypt
        ' throws and LicFiles leaves ProductName Nothing.
        File.WriteAllBytes(Path.Combine(KeyFileLocation, LicenceFileName_HerdMasterMapping),
                           otherMachines.Encrypt("ProductName=" & TABSName_HerdMasterMapping, TABSCode_HerdMasterMapping & "-0000"))
        ' This is plain text rather than IV-prefixed cipher data, so decryption fails too and is
        ' caught the same way.
        File.WriteAllText(Path.Combine(KeyFileLocation, LicenceFileName_HerdMasterCentral), "damaged")

        Dim names = New clsSBLic().LicFiles().Select(Function(lic) lic.ProductName).OrderBy(Function(name) name)
        ' The default string order puts Nothing first, so the two failed entries lead.
        Assert.Equal({Nothing, Nothing, TABSName_HerdMasterReporting}, names)
    End Sub
End Class
