' Lets the user choose add-on components to register. The caller sets the public Boolean flags
' before the form is shown, Load turns each True flag into one list entry, and the Register button
' walks the selected entries. For each recognised entry it loads the shared licence object with
' that component's product constants, asks it for a licence status, and writes True under a short
' key in the system-info table. The stud and small stock entries also write False under each
' other's key, so those two are kept exclusive. The form closes after registering or on Cancel.
Imports SBBase
Public Class frmAddComponent
    ''' <summary>
    ''' These flags are read only in Load, so they must be set before the form is shown. A flag set
    ''' after loading adds nothing to the list. Each flag that is True adds one fixed entry to
    ''' lbComponents.
    ''' </summary>
    Public Stud As Boolean
    Public CR As Boolean
    Public CSRU As Boolean
    Public CS As Boolean
    Public CM As Boolean
    Public PPC As Boolean
    Public SS As Boolean

    'Registration variables
    Dim HMSLic As New SBCore.clsSBLic
    Dim SBCrypt As New SB_Crypt.Crypto
    ''' <summary>
    ''' Entries are added in this fixed order, whatever order the flags were set in. The text of
    ''' each entry is also the exact string btnRegister_Click matches on, so the two sets of strings
    ''' must stay identical or a selected entry will do nothing.
    ''' </summary>
    Private Sub frmAddComponent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If CR = True Then
            lbComponents.Items.Add("HerdMASTER Custom Reporter")
        End If
        If CSRU = True Then
            lbComponents.Items.Add("HerdMASTER Crush Side Recorder")
        End If
        If CS = True Then
            lbComponents.Items.Add("HerdMASTER Central Sync")
        End If
        If CM = True Then
            lbComponents.Items.Add("HerdMASTER Mapping Module")
        End If
        If PPC = True Then
            lbComponents.Items.Add("HerdMASTER Pocket Sync Centre")
        End If
        If SS = True Then
            lbComponents.Items.Add("HerdMASTER Small Stock Module")
        End If
        If Stud = True Then
            lbComponents.Items.Add("HerdMASTER Stud Cattle Module")
        End If
        ' btnConvert is hidden on every load, and nothing in this form makes it visible again.
        btnConvert.Visible = False
    End Sub
    ''' <summary>
    ''' Loads the shared licence object with the stud product's name, version, key folder, licence,
    ''' decrypted and verification files, trial length and program key, and only then calls
    ''' CheckLicenceStatus. The check must run last so that it sees this product's settings and not
    ''' those of a previously handled component.
    ''' </summary>
    Private Sub AddStudLic()
        HMSLic.ProductName = HMSLic.GetTABSName(modConstants.TABSCode_HerdMasterStud)
        HMSLic.ProductVersion = modConstants.ProgramVersion_HerdMasterStud
        HMSLic.KeysPath = modConstants.KeyFileLocation
        HMSLic.LicenceFile = modConstants.LicenceFileName_HerdMasterStud
        HMSLic.DecryptedFile = modConstants.DecryptedLicenceFileName_HerdMasterStud
        HMSLic.VerificationFile = modConstants.LicenceVerificationFileNameStud
        HMSLic.TrialPeriod = modConstants.DefaultTrialPeriod_InDays
        ' The product name and the program key are both derived from the same TABS code, which
        ' keeps them matched to one product.
        HMSLic.LicProgKey = HMSLic.GetLicenceProgramKey(modConstants.TABSCode_HerdMasterStud)
        Dim regStatus As SBCore.clsSBLic.RegistrationStatus
        regStatus = HMSLic.CheckLicenceStatus()
    End Sub
    ''' <summary>
    ''' Follows the same steps as AddStudLic, using the small stock constants. The Add*Lic methods
    ''' below repeat this pattern, each with its own component's constants and verification file.
    ''' </summary>
    Private Sub AddSSLic()
        HMSLic.ProductName = HMSLic.GetTABSName(modConstants.TABSCode_HerdMasterSmallStock)
        HMSLic.ProductVersion = modConstants.ProgramVersion_HerdMasterSmallStock
        HMSLic.KeysPath = modConstants.KeyFileLocation
        HMSLic.LicenceFile = modConstants.LicenceFileName_HerdMasterSmallStock
        HMSLic.DecryptedFile = modConstants.DecryptedLicenceFileName_HerdMasterSmallStock
        HMSLic.VerificationFile = modConstants.LicenceVerificationFileNameSS
        HMSLic.TrialPeriod = modConstants.DefaultTrialPeriod_InDays
        HMSLic.LicProgKey = HMSLic.GetLicenceProgramKey(modConstants.TABSCode_HerdMasterSmallStock)
        Dim regStatus As SBCore.clsSBLic.RegistrationStatus
        regStatus = HMSLic.CheckLicenceStatus()

    End Sub
    Private Sub AddCSRULic()
        HMSLic.ProductName = HMSLic.GetTABSName(modConstants.TABSCode_HerdMasterCSRU)
        HMSLic.ProductVersion = modConstants.ProgramVersion_HerdMasterCSRU
        HMSLic.KeysPath = modConstants.KeyFileLocation
        HMSLic.LicenceFile = modConstants.LicenceFileName_HerdMasterCSRU
        HMSLic.DecryptedFile = modConstants.DecryptedLicenceFileName_HerdMasterCSRU
        HMSLic.VerificationFile = modConstants.LicenceVerificationFileNameCSRU
        HMSLic.TrialPeriod = modConstants.DefaultTrialPeriod_InDays
        HMSLic.LicProgKey = HMSLic.GetLicenceProgramKey(modConstants.TABSCode_HerdMasterCSRU)
        Dim regStatus As SBCore.clsSBLic.RegistrationStatus
        regStatus = HMSLic.CheckLicenceStatus()
    End Sub
    Private Sub AddCRLic()
        HMSLic.ProductName = HMSLic.GetTABSName(modConstants.TABSCode_HerdMasterReporting)
        HMSLic.ProductVersion = modConstants.ProgramVersion_HerdMasterReporting
        HMSLic.KeysPath = modConstants.KeyFileLocation
        HMSLic.LicenceFile = modConstants.LicenceFileName_HerdMasterReporting
        HMSLic.DecryptedFile = modConstants.DecryptedLicenceFileName_HerdMasterReporting
        HMSLic.VerificationFile = modConstants.LicenceVerificationFileNameCR
        HMSLic.TrialPeriod = modConstants.DefaultTrialPeriod_InDays
        HMSLic.LicProgKey = HMSLic.GetLicenceProgramKey(modConstants.TABSCode_HerdMasterReporting)
        Dim regStatus As SBCore.clsSBLic.RegistrationStatus
        regStatus = HMSLic.CheckLicenceStatus()
    End Sub
    Private Sub AddCSLic()
        HMSLic.ProductName = HMSLic.GetTABSName(modConstants.TABSCode_HerdMasterCentral)
        HMSLic.ProductVersion = modConstants.ProgramVersion_HerdMasterCentral
        HMSLic.KeysPath = modConstants.KeyFileLocation
        HMSLic.LicenceFile = modConstants.LicenceFileName_HerdMasterCentral
        HMSLic.DecryptedFile = modConstants.DecryptedLicenceFileName_HerdMasterCentral
        HMSLic.VerificationFile = modConstants.LicenceVerificationFileNameCS
        HMSLic.TrialPeriod = modConstants.DefaultTrialPeriod_InDays
        HMSLic.LicProgKey = HMSLic.GetLicenceProgramKey(modConstants.TABSCode_HerdMasterCentral)
        Dim regStatus As SBCore.clsSBLic.RegistrationStatus
        regStatus = HMSLic.CheckLicenceStatus()
    End Sub
    Private Sub AddCMLic()
        HMSLic.ProductName = HMSLic.GetTABSName(modConstants.TABSCode_HerdMasterMapping)
        HMSLic.ProductVersion = modConstants.ProgramVersion_HerdMasterMapping
        HMSLic.KeysPath = modConstants.KeyFileLocation
        HMSLic.LicenceFile = modConstants.LicenceFileName_HerdMasterMapping
        HMSLic.DecryptedFile = modConstants.DecryptedLicenceFileName_HerdMasterMapping
        HMSLic.VerificationFile = modConstants.LicenceVerificationFileNameMap
        HMSLic.TrialPeriod = modConstants.DefaultTrialPeriod_InDays
        HMSLic.LicProgKey = HMSLic.GetLicenceProgramKey(modConstants.TABSCode_HerdMasterMapping)
        Dim regStatus As SBCore.clsSBLic.RegistrationStatus
        regStatus = HMSLic.CheckLicenceStatus()
    End Sub
    Private Sub AddPPCLic()
        HMSLic.ProductName = HMSLic.GetTABSName(modConstants.TABSCode_HerdMasterPocket)
        HMSLic.ProductVersion = modConstants.ProgramVersion_HerdMasterPocket
        HMSLic.KeysPath = modConstants.KeyFileLocation
        HMSLic.LicenceFile = modConstants.LicenceFileName_HerdMasterPocket
        HMSLic.DecryptedFile = modConstants.DecryptedLicenceFileName_HerdMasterPocket
        HMSLic.VerificationFile = modConstants.LicenceVerificationFileNameP
        HMSLic.TrialPeriod = modConstants.DefaultTrialPeriod_InDays
        HMSLic.LicProgKey = HMSLic.GetLicenceProgramKey(modConstants.TABSCode_HerdMasterPocket)
        Dim regStatus As SBCore.clsSBLic.RegistrationStatus
        regStatus = HMSLic.CheckLicenceStatus()
    End Sub
    ''' <summary>
    ''' Processes each selected entry by exact text match. Each matched entry first runs its licence
    ''' step and then records the component as enabled under its system-info key. An entry that
    ''' matches no branch is skipped. With nothing selected, the form simply closes.
    ''' </summary>
    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        For Each item As Object In lbComponents.SelectedItems
            ' item is typed as Object, so this = compares it with the string through late binding.
            If item = "HerdMASTER Custom Reporter" Then
                AddCRLic()
                SBCore.dbInteraction.SystemInfoAddUpdate("HM4R", "True")
            ElseIf item = "HerdMASTER Crush Side Recorder" Then
                AddCSRULic()
                SBCore.dbInteraction.SystemInfoAddUpdate("HM4C", "True")
            ElseIf item = "HerdMASTER Central Sync" Then
                AddCSLic()
                SBCore.dbInteraction.SystemInfoAddUpdate("HM4CS", "True")
            ElseIf item = "HerdMASTER Mapping Module" Then
                AddCMLic()
                SBCore.dbInteraction.SystemInfoAddUpdate("HM4M", "True")
            ElseIf item = "HerdMASTER Pocket Sync Centre" Then
                AddPPCLic()
                SBCore.dbInteraction.SystemInfoAddUpdate("HM4P", "True")
            ElseIf item = "HerdMASTER Stud Cattle Module" Then
                ' The notice is shown before the licence is created, so the user sees it even if
                ' the licence step fails.
                MsgBox("A stud licence will be created. You'll need to setup " & _
                       "your stud options, BGC and if you already have a stud database " & _
                       "it will need to be checked to see if your data needs updating")
                AddStudLic()
                SBCore.dbInteraction.SystemInfoAddUpdate("HM4S", "True")
                SBCore.dbInteraction.SystemInfoAddUpdate("HM4SS", "False")
            ElseIf item = "HerdMASTER Small Stock Module" Then
                MsgBox("A small stock licence will be created. You'll need to setup " & _
                       "your stud options, BGC and if you already have a small stock database " & _
                       "it will need to be checked to see if your data needs updating")
                AddSSLic()
                SBCore.dbInteraction.SystemInfoAddUpdate("HM4SS", "True")
                SBCore.dbInteraction.SystemInfoAddUpdate("HM4S", "False")
            End If
        Next
        ' The form closes after the loop whether or not any selected entry matched a branch.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Closes the form without any licence check and without writing to the system-info table.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

End Class
