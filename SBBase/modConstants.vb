Imports System.IO

''' <summary>
''' Product names, codes, versions and file names, and the language file's keys.
''' </summary>
Public Module modConstants
    ' Product codes; each is also the name of the product's licence files.
    Public Const TABSCode_HerdMasterCore As String = "HM4"
    ''' <summary>
    ''' Codes are compared whole, and HM4 is the start of every other code. So LicFiles takes the
    ''' code from the full file name without its extension, and GetTABSName matches it with Select
    ''' Case: HM4S.lic gives HM4S, never HM4.
    ''' </summary>
    Public Const TABSCode_HerdMasterStud As String = "HM4S"
    Public Const TABSCode_HerdMasterSmallStock As String = "HM4SS"
    Public Const TABSCode_HerdMasterCSRU As String = "HM4C"
    Public Const TABSCode_HerdMasterReporting As String = "HM4R"
    Public Const TABSCode_HerdMasterCentral As String = "HM4CS"
    Public Const TABSCode_HerdMasterMapping As String = "HM4M"
    Public Const TABSCode_HerdMasterPocket As String = "HM4P"

    ''' <summary>
    ''' GetTABSName maps each code above to the name on the same row, and any other code to Nothing.
    ''' The tests find components in frmAddComponent's list, and lines in the launcher, by these
    ''' exact names.
    ''' </summary>
    Public Const TABSName_HerdMasterCore As String = "HerdMASTER 4"
    Public Const TABSName_HerdMasterStud As String = "HerdMASTER Stud Cattle Module"
    Public Const TABSName_HerdMasterSmallStock As String = "HerdMASTER Small Stock Module"
    Public Const TABSName_HerdMasterCSRU As String = "HerdMASTER Crush Side Recorder"
    Public Const TABSName_HerdMasterReporting As String = "HerdMASTER Custom Reporter"
    Public Const TABSName_HerdMasterCentral As String = "HerdMASTER Central Sync"
    Public Const TABSName_HerdMasterMapping As String = "HerdMASTER Mapping Module"
    Public Const TABSName_HerdMasterPocket As String = "HerdMASTER Pocket Sync Centre"

    ''' <summary>
    ''' A demo licence records the version from here as its Version entry, and the tests expect v4.4
    ''' in the launcher's line for a demo.
    ''' </summary>
    Public Const ProgramVersion_HerdMasterCore As String = "4.4"
    Public Const ProgramVersion_HerdMasterStud As String = "4.4"
    Public Const ProgramVersion_HerdMasterSmallStock As String = "4.4"
    Public Const ProgramVersion_HerdMasterCSRU As String = "4.4"
    Public Const ProgramVersion_HerdMasterReporting As String = "4.4"
    Public Const ProgramVersion_HerdMasterCentral As String = "4.4"
    Public Const ProgramVersion_HerdMasterMapping As String = "4.4"
    Public Const ProgramVersion_HerdMasterPocket As String = "4.4"

    ''' <summary>
    ''' Each licence file is its code plus this extension, as in HM4R.lic. LicFiles lists every
    ''' *.lic file in KeyFileLocation and gets the code back by dropping the extension.
    ''' </summary>
    Public Const LicenceFileExtension As String = ".lic"
    Public Const LicenceFileName_HerdMasterCore As String = TABSCode_HerdMasterCore & LicenceFileExtension
    Public Const LicenceFileName_HerdMasterStud As String = TABSCode_HerdMasterStud & LicenceFileExtension
    Public Const LicenceFileName_HerdMasterSmallStock As String = TABSCode_HerdMasterSmallStock & LicenceFileExtension
    Public Const LicenceFileName_HerdMasterCSRU As String = TABSCode_HerdMasterCSRU & LicenceFileExtension
    Public Const LicenceFileName_HerdMasterReporting As String = TABSCode_HerdMasterReporting & LicenceFileExtension
    Public Const LicenceFileName_HerdMasterCentral As String = TABSCode_HerdMasterCentral & LicenceFileExtension
    Public Const LicenceFileName_HerdMasterMapping As String = TABSCode_HerdMasterMapping & LicenceFileExtension
    Public Const LicenceFileName_HerdMasterPocket As String = TABSCode_HerdMasterPocket & LicenceFileExtension

    ''' <summary>
    ''' CheckLicenceStatus writes the decrypted text to this name in KeysPath, reads its Name=Value
    ''' lines, and deletes it in a Finally block, so the file exists only while a check runs.
    ''' </summary>
    Public Const DecryptedLicenceFileExtension As String = ".dec"
    Public Const DecryptedLicenceFileName_HerdMasterCore As String = TABSCode_HerdMasterCore & DecryptedLicenceFileExtension
    Public Const DecryptedLicenceFileName_HerdMasterStud As String = TABSCode_HerdMasterStud & DecryptedLicenceFileExtension
    Public Const DecryptedLicenceFileName_HerdMasterSmallStock As String = TABSCode_HerdMasterSmallStock & DecryptedLicenceFileExtension
    Public Const DecryptedLicenceFileName_HerdMasterCSRU As String = TABSCode_HerdMasterCSRU & DecryptedLicenceFileExtension
    Public Const DecryptedLicenceFileName_HerdMasterReporting As String = TABSCode_HerdMasterReporting & DecryptedLicenceFileExtension
    Public Const DecryptedLicenceFileName_HerdMasterCentral As String = TABSCode_HerdMasterCentral & DecryptedLicenceFileExtension
    Public Const DecryptedLicenceFileName_HerdMasterMapping As String = TABSCode_HerdMasterMapping & DecryptedLicenceFileExtension
    Public Const DecryptedLicenceFileName_HerdMasterPocket As String = TABSCode_HerdMasterPocket & DecryptedLicenceFileExtension

    ' Each holds the start of that product's trial.
    Public Const LicenceVerificationFileName As String = TABSCode_HerdMasterCore & ".ver"
    ''' <summary>
    ''' These names follow the same code-plus-extension rule. Each start date is kept as yyyy-MM-dd,
    ''' encrypted under that product's program key.
    ''' </summary>
    Public Const LicenceVerificationFileNameStud As String = TABSCode_HerdMasterStud & ".ver"
    Public Const LicenceVerificationFileNameSS As String = TABSCode_HerdMasterSmallStock & ".ver"
    Public Const LicenceVerificationFileNameCSRU As String = TABSCode_HerdMasterCSRU & ".ver"
    Public Const LicenceVerificationFileNameCR As String = TABSCode_HerdMasterReporting & ".ver"
    Public Const LicenceVerificationFileNameCS As String = TABSCode_HerdMasterCentral & ".ver"
    Public Const LicenceVerificationFileNameMap As String = TABSCode_HerdMasterMapping & ".ver"
    Public Const LicenceVerificationFileNameP As String = TABSCode_HerdMasterPocket & ".ver"

    ''' <summary>
    ''' This is computed at start-up, so it is ReadOnly rather than Const. LicFiles returns no
    ''' entries while the folder is missing, and writing a demo licence creates it.
    ''' </summary>
    Public ReadOnly KeyFileLocation As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Keys")
    ''' <summary>
    ''' A trial starting today expires 30 days later, giving DaysLeft 30. One that started 31 days
    ''' ago expired yesterday, giving DaysLeft -1 and Demo_Expired.
    ''' </summary>
    Public Const DefaultTrialPeriod_InDays As Integer = 30
    Public Const Patch01name As String = "Patch01.zip"

    ' Keys of the language file.
    Public Const Static_Cancel As String = "Static_Cancel"
    ''' <summary>
    ''' Each key's value is its own name, which clsLangXML.GetXMLSettingsValue looks up as an
    ''' element under the root. A key the language file lacks yields "", so a misspelt key shows
    ''' blank text rather than failing.
    ''' </summary>
    Public Const Static_CRN As String = "Static_CRN"
    Public Const DESC_CRN As String = "DESC_CRN"
    Public Const MSG_RegisterCRNisRequired As String = "MSG_RegisterCRNisRequired"
    Public Const DESC_RegDetailInstructions As String = "DESC_RegDetailInstructions"
    Public Const Static_RegisterHerdMASTERComponent As String = "Static_RegisterHerdMASTERComponent"
    Public Const Static_GetLicense As String = "Static_GetLicense"
    Public Const MSG_RegisterNameisRequired As String = "MSG_RegisterNameisRequired"
    Public Const Static_PCName As String = "Static_PCName"
    Public Const DESC_PCName As String = "DESC_PCName"
    Public Const MSG_RegisterPCNameisRequired As String = "MSG_RegisterPCNameisRequired"
    Public Const Static_YourName As String = "Static_YourName"
    Public Const DESC_Name As String = "DESC_Name"
End Module
