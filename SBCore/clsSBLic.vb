Imports System.Globalization
Imports System.IO
Imports SBBase
Imports SB_Crypt

''' <summary>
''' One product's licence. Its file in KeysPath records product name, licensed version, CRN,
''' whether it is a demo or a registered licence, and its expiry date, encrypted with the
''' product's program key.
''' </summary>
Public Class clsSBLic

    Public Enum RegistrationStatus
        Registered
        Registered_About_Expiring
        Registered_Expired
        Demo_Active
        Demo_Expired
    End Enum

    ''' <summary>A registered licence is about expiring in this many last days.</summary>
    Private Const RenewalPeriod_InDays As Integer = 30
    Private Const DateFormat As String = "yyyy-MM-dd"

    Public Property ProductName As String
    Public Property ProductVersion As String
    Public Property LicencedProductVersion As String
    Public Property CRN As String
    Public Property ExpiryDate As Date
    Public Property DaysLeft As Integer
    Public Property CurrentLicStatus As RegistrationStatus
    Public Property KeysPath As String
    Public Property LicenceFile As String
    Public Property DecryptedFile As String
    Public Property VerificationFile As String
    Public Property TrialPeriod As Integer
    Public Property LicProgKey As String

    Private ReadOnly crypt As New Crypto

    ''' <summary>
    ''' One entry for each licence file in KeyFileLocation. A file that does not decrypt gives an
    ''' entry without ProductName.
    ''' </summary>
    Public Function LicFiles() As clsSBLic()
        Dim result As New List(Of clsSBLic)
        If Not Directory.Exists(KeyFileLocation) Then Return result.ToArray()

        For Each fileName As String In Directory.GetFiles(KeyFileLocation, "*" & LicenceFileExtension)
            Dim code As String = Path.GetFileNameWithoutExtension(fileName)
            Dim lic As New clsSBLic
            lic.KeysPath = KeyFileLocation
            lic.LicenceFile = Path.GetFileName(fileName)
            lic.DecryptedFile = code & DecryptedLicenceFileExtension
            lic.LicProgKey = GetLicenceProgramKey(code)
            Try
                lic.CheckLicenceStatus()
            Catch ex As Exception
                lic.ProductName = Nothing
            End Try
            result.Add(lic)
        Next
        Return result.ToArray()
    End Function

    Public Function GetTABSName(ByVal code As String) As String
        Select Case code
            Case TABSCode_HerdMasterCore : Return TABSName_HerdMasterCore
            Case TABSCode_HerdMasterStud : Return TABSName_HerdMasterStud
            Case TABSCode_HerdMasterSmallStock : Return TABSName_HerdMasterSmallStock
            Case TABSCode_HerdMasterCSRU : Return TABSName_HerdMasterCSRU
            Case TABSCode_HerdMasterReporting : Return TABSName_HerdMasterReporting
            Case TABSCode_HerdMasterCentral : Return TABSName_HerdMasterCentral
            Case TABSCode_HerdMasterMapping : Return TABSName_HerdMasterMapping
            Case TABSCode_HerdMasterPocket : Return TABSName_HerdMasterPocket
            Case Else : Return Nothing
        End Select
    End Function

    ''' <summary>The key of the product's licence files, bound to this machine.</summary>
    Public Function GetLicenceProgramKey(ByVal code As String) As String
        Return code & "-" & crypt.GetHDSerial("C")
    End Function

    ''' <summary>
    ''' Reads the licence file, first writing a demo licence when there is none, and fills in the
    ''' licence's values and status.
    ''' </summary>
    Public Function CheckLicenceStatus() As RegistrationStatus
        Dim licencePath As String = Path.Combine(KeysPath, LicenceFile)
        Dim decryptedPath As String = Path.Combine(KeysPath, DecryptedFile)
        If Not File.Exists(licencePath) Then WriteDemoLicence(licencePath)

        File.WriteAllText(decryptedPath, crypt.Decrypt(File.ReadAllBytes(licencePath), LicProgKey))
        Dim values As New Dictionary(Of String, String)
        Try
            For Each line As String In File.ReadAllLines(decryptedPath)
                Dim separator As Integer = line.IndexOf("="c)
                If separator > 0 Then values(line.Substring(0, separator)) = line.Substring(separator + 1)
            Next
        Finally
            File.Delete(decryptedPath)
        End Try

        ExpiryDate = Date.ParseExact(values("Expiry"), DateFormat, CultureInfo.InvariantCulture)
        ProductName = values("ProductName")
        LicencedProductVersion = values("Version")
        CRN = values("CRN")
        DaysLeft = (ExpiryDate.Date - Date.Today).Days

        If values("Type") = "Registered" Then
            If DaysLeft < 0 Then
                CurrentLicStatus = RegistrationStatus.Registered_Expired
            ElseIf DaysLeft <= RenewalPeriod_InDays Then
                CurrentLicStatus = RegistrationStatus.Registered_About_Expiring
            Else
                CurrentLicStatus = RegistrationStatus.Registered
            End If
        ElseIf DaysLeft < 0 Then
            CurrentLicStatus = RegistrationStatus.Demo_Expired
        Else
            CurrentLicStatus = RegistrationStatus.Demo_Active
        End If
        Return CurrentLicStatus
    End Function

    ''' <summary>
    ''' A demo licence for ProductName and ProductVersion, expiring TrialPeriod days after the
    ''' trial's start. The start is kept in VerificationFile, so a deleted licence does not
    ''' restart its trial.
    ''' </summary>
    Private Sub WriteDemoLicence(ByVal licencePath As String)
        Directory.CreateDirectory(KeysPath)
        Dim verificationPath As String = Path.Combine(KeysPath, VerificationFile)
        Dim trialStart As Date = Date.Today
        If File.Exists(verificationPath) Then
            trialStart = Date.ParseExact(crypt.Decrypt(File.ReadAllBytes(verificationPath), LicProgKey), DateFormat, CultureInfo.InvariantCulture)
        Else
            File.WriteAllBytes(verificationPath, crypt.Encrypt(trialStart.ToString(DateFormat, CultureInfo.InvariantCulture), LicProgKey))
        End If

        Dim licence As String = String.Join(vbLf,
            "ProductName=" & ProductName,
            "Version=" & ProductVersion,
            "CRN=Trial",
            "Type=Demo",
            "Expiry=" & trialStart.AddDays(TrialPeriod).ToString(DateFormat, CultureInfo.InvariantCulture))
        File.WriteAllBytes(licencePath, crypt.Encrypt(licence, LicProgKey))
    End Sub
End Class
