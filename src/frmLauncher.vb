Imports System
Imports SBCore
Imports SBCore.clsSBLic
Imports SBBase
Imports SBBase.modbasetemp
Imports SBBase.modSettings
Imports System.IO
Imports System.IO.Compression
Imports SBBase.modConstants
Imports SB_Crypt
Imports SB_Crypt.Crypto
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core

Public Class frmLauncher

    Dim Server_Version As Version
    Dim Local_Version As Version
    Dim www As New System.Net.WebClient
    Dim downloaddone As Boolean = False
    Dim HMSCoreNotExpired As Boolean
    Dim UpdateLink As String
    ''' <summary>
    ''' Starts at 1 and is raised before each CreateLicenceFile call in ReadLicenceFiles, which only
    ''' calls it while the value is below 2. CreateLicenceFile calls ReadLicenceFiles again, so this
    ''' counter allows a single creation attempt and stops the two methods from calling each other
    ''' endlessly when the list stays empty.
    ''' </summary>
    Dim CreateLicEscape As Integer = 1
    ''' <summary>
    ''' Stays "Trial" unless ReadLicenceFiles finds the core product's licence and copies its CRN
    ''' here.
    ''' </summary>
    Dim CRN As String = "Trial"
    Dim ServerVer As String = "Unknown"


    ''' <summary>
    ''' Backing field that the Close and Start handlers, and CheckforPatch, copy into
    ''' modSettings._ModSettingLocation, so the settings location stays shared with the module.
    ''' </summary>
    Private _ModSettingLocation As String
    Public Property ModSettingLocation() As String
        Get
            Return _ModSettingLocation
        End Get
        Set(ByVal Value As String)
            _ModSettingLocation = Value
        End Set
    End Property

    ''' <summary>
    ''' CancelAsync only requests cancellation and returns at once. A worker that is still running
    ''' keeps running after the form closes.
    ''' </summary>
    Private Sub frmLauncher_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BackgroundWorker1.IsBusy = True Then BackgroundWorker1.CancelAsync()
        If BackgroundWorker2.IsBusy = True Then BackgroundWorker2.CancelAsync()
    End Sub

    ''' <summary>
    ''' Order matters here. The form is shown and messages are pumped first so the status text
    ''' paints before the blocking licence reads. The licence list is filled before
    ''' EnableAddComponent inspects it. The news download is started last, and only when a network
    ''' is reported.
    ''' </summary>
    Private Sub frmLauncher_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.AcceptButton = btnStart
        btnUpdate.Enabled = False                       '' Disabled until Background Worker starts
        lblUpdate.Text = ""
        statustext.Text = "Checking for Internet Connectivity"
        Me.Show()
        Application.DoEvents()
     
        ReadLicenceFiles()
        EnableAddComponent()


        If My.Computer.Network.IsAvailable Then
            statustext.Text = "Checking for News and Updates"
            RichTextBox1.Visible = False : pbNewsWaiting.Visible = True
            Application.DoEvents()
            ' RunWorkerAsync returns immediately. The news is fetched on a worker thread, and
            ' BackgroundWorker1_RunWorkerCompleted later swaps the waiting picture for the text
            ' box.
            BackgroundWorker1.RunWorkerAsync()
            btnUpdate.Enabled = True
        Else
            statustext.Text = "Internet Connection not Available"
            RichTextBox1.Visible = True : pbNewsWaiting.Visible = False
            RichTextBox1.Text = "Unable to access News Server"
            lblUpdate.Text = "Unable to access Update Server"
            btnUpdate.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the licence objects returned by clsSBLic.LicFiles, skipping empty
    ''' entries and entries with no product name. Each item gets its text from ReturnLicFileStr and
    ''' its image index from ReturnLicFileIcon. The core product's licence also supplies the CRN and
    ''' the HMSCoreNotExpired flag.
    ''' </summary>
    Private Sub ReadLicenceFiles()
        Dim lic As clsSBLic

        ListView1.Items.Clear()

        Dim l As New clsSBLic
        Dim licFiles() As clsSBLic
        licFiles = l.LicFiles
        For Each lic In licFiles
            If (Not (lic) Is Nothing AndAlso Not IsNothing(lic.ProductName)) Then

                If lic.ProductName = TABSName_HerdMasterCore Then
                    ' A failure reading the CRN is ignored, so CRN and modSettings.CRN keep their
                    ' earlier values.
                    Try
                        CRN = lic.CRN
                        modSettings.CRN = lic.CRN
                    Catch ex As Exception
                    End Try
                    ' HMSCoreNotExpired is False only for an expired demo. Every other status of
                    ' the core licence, including Registered_Expired, sets it True.
                    If lic.CurrentLicStatus = clsSBLic.RegistrationStatus.Demo_Expired Then HMSCoreNotExpired = False Else HMSCoreNotExpired = True
                End If

                ListView1.Items.Add(ReturnLicFileStr(lic), ReturnLicFileIcon(lic))
            End If
        Next

        ' An empty list means no readable licence files. One attempt is made to create the core
        ' licence, and CreateLicenceFile then rereads the list.
        If ListView1.Items.Count = 0 AndAlso CreateLicEscape < 2 Then
            CreateLicEscape = CreateLicEscape + 1
            CreateLicenceFile()
        End If
    End Sub

    ''' <summary>
    ''' Shows Button1 while any of five keywords is missing from the listed items. Because of the
    ''' ElseIf chain, each item sets at most one flag, and the first keyword it matches wins. For
    ''' example, a list whose only item contains "Report" leaves four flags False, so the button
    ''' shows. It is hidden only when all five keywords appear across the items.
    ''' </summary>
    Private Sub EnableAddComponent()
        'enable Add Additional components buttons
        Dim flg_cr, flg_cc, flg_csru, flg_s, flg_cm As Boolean
        flg_cr = False : flg_cc = False : flg_s = False : flg_cm = False : flg_csru = False

        For Each itm In ListView1.Items
            If itm.ToString.Contains("Stud") Then
                flg_s = True
            ElseIf itm.ToString.Contains("Report") Then
                flg_cr = True
            ElseIf itm.ToString.Contains("Crush") Then
                flg_csru = True
            ElseIf itm.ToString.Contains("Central") Then
                flg_cc = True
            ElseIf itm.ToString.Contains("Map") Then
                flg_cm = True
            End If
        Next
        If flg_s = False Or flg_cr = False Or flg_csru = False Or flg_cc = False Or flg_cm = False Then
            Button1.Visible = True
        Else
            Button1.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Builds the list text from the product name, the version and a status suffix. For example,
    ''' product "X", version "4.4", Demo_Active with 12 days left gives "X - v4.4 (Demo: 12 days
    ''' remaining)". Any status not tested here gets no suffix. The expiry date uses the current
    ''' culture's short date format.
    ''' </summary>
    Private Function ReturnLicFileStr(ByRef l As clsSBLic) As String
        Dim GenStr As String = l.ProductName
        GenStr = GenStr & " - v" & l.LicencedProductVersion

        If l.CurrentLicStatus = clsSBLic.RegistrationStatus.Registered Then
            Dim ed As Date = l.ExpiryDate
            GenStr = GenStr & " (Licenced To: " & ed.Date.ToShortDateString & ")"
        ElseIf l.CurrentLicStatus = clsSBLic.RegistrationStatus.Registered_About_Expiring Then
            GenStr = GenStr & " (Renewing: " & l.DaysLeft.ToString & " days remaining)"
        ElseIf l.CurrentLicStatus = clsSBLic.RegistrationStatus.Registered_Expired Then
            GenStr = GenStr & " (Licence: has expired)"
        ElseIf l.CurrentLicStatus = clsSBLic.RegistrationStatus.Demo_Active Then
            GenStr = GenStr & " (Demo: " & l.DaysLeft.ToString & " days remaining)"
        ElseIf l.CurrentLicStatus = clsSBLic.RegistrationStatus.Demo_Expired Then
            GenStr = GenStr & " (Demo: has expired)"
        End If
        Return GenStr
    End Function

    ''' <summary>
    ''' Maps the product name, compared case-insensitively, to an image index for the ListView's
    ''' image list. Products other than the four named ones get index 0.
    ''' </summary>
    Private Function ReturnLicFileIcon(ByRef l As clsSBLic) As Integer
        Select Case l.ProductName.ToUpper
            Case TABSName_HerdMasterCore.ToUpper
                Return 1
            Case TABSName_HerdMasterReporting.ToUpper
                Return 2
            Case TABSName_HerdMasterCentral.ToUpper
                Return 3
            Case TABSName_HerdMasterMapping.ToUpper
                Return 4
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Differs from btnStart_Click only in storing ContinueStartup as "No" and passing True as the
    ''' first WriteSettingsFile argument. It also does not cancel the workers itself, leaving that
    ''' to FormClosing.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        modSettings._ModSettingLocation = ModSettingLocation
        ContinueStartup = "No"
        If cbAlwaysShow.Checked Then ShowLauncher = "Yes" Else ShowLauncher = "No"
        WriteSettingsFile(True, False)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The workers are cancelled here as well as in FormClosing. ContinueStartup "Yes" and False as
    ''' the first WriteSettingsFile argument are what set this path apart from Close.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If BackgroundWorker1.IsBusy = True Then BackgroundWorker1.CancelAsync()
        If BackgroundWorker2.IsBusy = True Then BackgroundWorker2.CancelAsync()

        modSettings._ModSettingLocation = ModSettingLocation
        ContinueStartup = "Yes"
        If cbAlwaysShow.Checked Then ShowLauncher = "Yes" Else ShowLauncher = "No"
        WriteSettingsFile(False, False)
        Me.Close()

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        AutomaticUpdater1.ForceCheckForUpdate()
    End Sub


    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Prompts for name, computer name and CRN, then asks the licence web service for every licence
    ''' matching them. The reply is a zip of licence files, which is extracted into KeyFileLocation,
    ''' after which the list and Button1 are refreshed. The selected item's text is read into
    ''' selectedLic.
    ''' </summary>
    Private Sub btnLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLic.Click
        Dim selectedLic As String = ""
        For Each selItem As ListViewItem In ListView1.SelectedItems
            selectedLic = selItem.Text
        Next


        ' These shared values are cleared so the check after the dialog only passes when the
        ' dialog filled all three during this call. A value left from an earlier run cannot slip
        ' through.
        LicenceName = ""
        LicenceComputerName = ""
        LicenceCRN = ""

        Dim cl As clsLangXML
        Dim verLS As frmPromptForLicenceInfo.FormLangStrings
        ' Every prompt string comes from the language file named by LanguageFileName, so the
        ' dialog appears in the configured language.
        cl = New clsLangXML(LanguageFileName)

        '' Code to load XML values into verLS structure for passing to vversion form
        verLS = Nothing
        verLS.CancelBtn = cl.GetXMLSettingsValue(Static_Cancel)
        verLS.CRN = cl.GetXMLSettingsValue(Static_CRN)
        verLS.CRNDesc = cl.GetXMLSettingsValue(DESC_CRN)
        verLS.CRNRequired = cl.GetXMLSettingsValue(MSG_RegisterCRNisRequired)
        verLS.FormInstr = cl.GetXMLSettingsValue(DESC_RegDetailInstructions)
        verLS.FormText = cl.GetXMLSettingsValue(Static_RegisterHerdMASTERComponent)
        verLS.GetLicBtn = cl.GetXMLSettingsValue(Static_GetLicense)
        verLS.NameRequired = cl.GetXMLSettingsValue(MSG_RegisterNameisRequired)
        verLS.PCName = cl.GetXMLSettingsValue(Static_PCName)
        verLS.PCNameDesc = cl.GetXMLSettingsValue(DESC_PCName)
        verLS.PCNameRequired = cl.GetXMLSettingsValue(MSG_RegisterPCNameisRequired)
        verLS.YourName = cl.GetXMLSettingsValue(Static_YourName)
        verLS.YourNameDesc = cl.GetXMLSettingsValue(DESC_Name)

        '' Code to show licence form
        Dim frmPI As New frmPromptForLicenceInfo
        frmPI.LangStrings = verLS
        frmPI.ShowDialog()

        ' All three values must be non-empty. Otherwise nothing is sent, and cancelling the dialog
        ' ends up here too.
        If Not LicenceName.Length > 0 OrElse Not LicenceComputerName.Length > 0 OrElse Not LicenceCRN.Length > 0 Then
            ' User cancelled or had blank entries
        Else
            '' If we've passed the previous validation, we call the webservice
            Dim wait As New frmWaitScreen
            Try
                wait.FormText = "Contacting Licence Server"
                wait.FormTitle = "Checking for New Licences"
                wait.Show()

                Dim crypt As New Crypto
                Dim HDSerial As String
                Dim trialPeriod As String
                Dim crnValue As String
                modSettings.CRN = LicenceCRN     ' Set the CRN because it is always used for the comms
                ' The drive C serial from Crypto is sent with the request alongside the user's
                ' details.
                HDSerial = crypt.GetHDSerial("C")
                trialPeriod = "4"               ' Used to acknowlege user is utilising freshapp webservice. Depreciated.
                crnValue = modSettings.CRN

                Dim zipdest As String = TempFilesLocation & "autoLics.zip"
                ' Any earlier download is removed before the new reply is written to the same
                ' temporary path.
                If My.Computer.FileSystem.FileExists(zipdest) Then My.Computer.FileSystem.DeleteFile(zipdest)

                Dim wb As New au.edu.norritec.saltbush.HMS4WS

                wait.Hide()
                wait.FormText = "Downloading new licences"
                wait.Show()
                Dim bLic() As Byte
                ' A Nothing reply is treated as "no licences for this CRN". A non-empty reply is
                ' the zip written to zipdest.
                bLic = wb.ReturnLatestLicenceFiles(crnValue, LicenceName, trialPeriod, LicenceComputerName, "", HDSerial)

                If Not bLic Is Nothing Then
                    My.Computer.FileSystem.WriteAllBytes(zipdest, bLic, False)
                    ' The zip is extracted into the key folder before ReadLicenceFiles runs, so
                    ' the new licences appear in the rebuilt list.
                    Me.ExtractArchive(zipdest, KeyFileLocation)
                    ReadLicenceFiles()
                    EnableAddComponent()
                    wait.Close()
                Else
                    MsgBox("HerdMASTER was unable to find any licences for the specified CRN.")
                End If

            Catch ex As Exception
            Finally
                ' Errors from the web call, the write or the extraction are swallowed. This
                ' Finally still closes the wait screen on every path, including the ones that
                ' already closed it.
                wait.Close()
            End Try

        End If


    End Sub


    '--------------------------------------------------------------------------------
    'Purpose: Extracts an archive from a specified zip to a certain direcotry.
    '
    'Example: ExtractArchive("C:\test.zip","C:\")
    '         The above example extracts the zip file test.zip into the root of C:\
    '
    'Inputs: zipFilename - the name of the zip file to extract 
    '        ExtractDir  - the directory to extract into
    'Outputs: True - if successfully extracted
    '         False - if there was a problem.
    '--------------------------------------------------------------------------------
    Private Function ExtractArchive(ByVal zipFilename As String, ByVal ExtractDir As String) As Boolean
        ' The result stays False unless the entry loop finishes. Any exception shows its message
        ' and returns False.
        ExtractArchive = False
        Dim fs As FileStream = Nothing
        Dim s As ZipInputStream = Nothing
        Try

            ' ZipInputStream reads entries in order. GetNextEntry positions the stream at that
            ' entry's data, and Read then returns only that entry's bytes, ending with 0.
            s = New ZipInputStream(New FileStream(zipFilename, FileMode.Open, FileAccess.Read))
            Dim theEntry As ZipEntry = s.GetNextEntry()
            Directory.CreateDirectory(ExtractDir)

            'loop through all entries in zip file
            Do While Not (theEntry Is Nothing)
                'if entry is directory then create it on disk
                If Not IsInsideFolder(ExtractDir, ExtractDir & "\" & theEntry.Name) Then
                    'entries that resolve outside the extraction directory are not written
                ElseIf theEntry.IsDirectory Then
                    ' Directory entries are recreated under ExtractDir, using the entry name as a
                    ' relative path.
                    Directory.CreateDirectory(ExtractDir & "\" & theEntry.Name)
                Else
                    'make sure directory for file exists on disk
                    If Directory.Exists(ExtractDir & "\" & Path.GetDirectoryName(theEntry.Name)) = False Then
                        ' Path.GetDirectoryName("a/b.lic") gives "a", so subfolder "a" is created.
                        ' A root-level entry gives "", which leaves just ExtractDir plus a
                        ' separator, and that folder already exists.
                        Directory.CreateDirectory(ExtractDir & "\" & Path.GetDirectoryName(theEntry.Name))
                    End If

                    'extract current file from zip
                    fs = New FileStream(ExtractDir & "\" & theEntry.Name, FileMode.Create, FileAccess.Write)
                    ' A VB upper bound of 4096 allocates 4097 bytes. Each Read asks for at most
                    ' 4096 and writes exactly the count it returned.
                    Dim b(4096) As Byte
                    Dim size As Int32 = s.Read(b, 0, 4096)
                    Do While size > 0
                        fs.Write(b, 0, size)
                        size = s.Read(b, 0, 4096)
                    Loop
                    fs.Close()
                End If

                'get next entry from zip
                Try
                    ' A failure moving to the next entry ends the loop instead of failing the
                    ' whole extraction. Files already written stay in place, and the function
                    ' still returns True.
                    theEntry = s.GetNextEntry()
                Catch ex As Exception
                    theEntry = Nothing
                End Try
            Loop

            ExtractArchive = True
        Catch ex As Exception
            MsgBox("Extraction Failed: " & ex.Message)
            Return False
        Finally
            ' Streams are closed here on both success and failure.
            If Not s Is Nothing Then s.Close()
            If Not fs Is Nothing Then fs.Close()
        End Try

    End Function

    ''' <summary>
    ''' Resolves both paths to absolute form, ends each with a separator and checks the prefix
    ''' without regard to case. With base C:\Keys, "C:\Keys\..\Other\a.lic" resolves to
    ''' "C:\Other\a.lic\" and returns False. "C:\Keys2\a" becomes "C:\Keys2\a\", which does not
    ''' start with "C:\Keys\", so it also returns False.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal target As String) As Boolean
        Dim fullBase As String = Path.GetFullPath(baseDir & "\")
        If Not fullBase.EndsWith(Path.DirectorySeparatorChar) Then fullBase = fullBase & Path.DirectorySeparatorChar
        Dim fullTarget As String = Path.GetFullPath(target)
        ' Adding the separator to the target makes the base folder itself count as inside. It also
        ' keeps a sibling folder whose name merely begins with the base name from matching.
        If Not fullTarget.EndsWith(Path.DirectorySeparatorChar) Then fullTarget = fullTarget & Path.DirectorySeparatorChar
        Return fullTarget.StartsWith(fullBase, StringComparison.OrdinalIgnoreCase)
    End Function


    ''' <summary>
    ''' Fills a clsSBLic for the core product with its name, version, key folder, file names,
    ''' default trial period and program key, then calls CheckLicenceStatus. It rereads the list
    ''' afterwards, and CreateLicEscape keeps this round trip to one attempt.
    ''' </summary>
    Private Sub CreateLicenceFile()
        Dim l As New clsSBLic
        Dim crypt As New Crypto

        Dim licStatus As clsSBLic.RegistrationStatus

        l.ProductName = l.GetTABSName(TABSCode_HerdMasterCore)
        l.ProductVersion = ProgramVersion_HerdMasterCore
        l.KeysPath = KeyFileLocation

        l.LicenceFile = LicenceFileName_HerdMasterCore
        l.DecryptedFile = DecryptedLicenceFileName_HerdMasterCore
        l.VerificationFile = LicenceVerificationFileName
        l.TrialPeriod = DefaultTrialPeriod_InDays

        l.LicProgKey = l.GetLicenceProgramKey(TABSCode_HerdMasterCore)
        licStatus = l.CheckLicenceStatus

        ReadLicenceFiles()

    End Sub

    ''' <summary>
    ''' The flags are the inverse of EnableAddComponent's: True means no listed item mentions that
    ''' component. They tell the add-component dialog which choices to offer, and the list and
    ''' button are refreshed once it closes. This handler looks for "Mapping" where
    ''' EnableAddComponent looks for "Map".
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim flg_s, flg_cr, flg_cc, flg_cm, flg_csru As Boolean
        flg_s = True : flg_cr = True : flg_cc = True : flg_cm = True : flg_csru = True
        For Each itm In ListView1.Items
            If itm.ToString.Contains("Stud") Then
                flg_s = False
            ElseIf itm.ToString.Contains("Report") Then
                flg_cr = False
            ElseIf itm.ToString.Contains("Crush") Then
                flg_csru = False
            ElseIf itm.ToString.Contains("Central") Then
                flg_cc = False
            ElseIf itm.ToString.Contains("Mapping") Then
                flg_cm = False
            End If
        Next

        Dim frmAddComponent As New frmAddComponent
        frmAddComponent.Stud = flg_s
        frmAddComponent.CR = flg_cr
        frmAddComponent.CSRU = flg_csru
        frmAddComponent.CS = flg_cc
        frmAddComponent.CM = flg_cm
        frmAddComponent.ShowDialog()

        ReadLicenceFiles()
        EnableAddComponent()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. It finds a proxy, fetches the news bytes from the web service and
    ''' saves them as LatestNews.rtf under the News folder, creating that folder first if needed.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            If Not My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\News\") Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\News\")
            End If

            Dim Fname As String = My.Application.Info.DirectoryPath & "\News\" & "LatestNews.rtf"
            Dim wb As New au.edu.norritec.saltbush.HMS4WS
            Dim b() As Byte
            b = Nothing

            ' Added support for proxy
            Dim tu As New Uri("http://www.microsoft.com")

            Try
                ' With no stored proxy, the system default proxy for a fixed probe address is
                ' recorded. Errors are ignored, leaving ProxyServer as Nothing.
                If IsNothing(modbasetemp.ProxyServer) Then
                    modbasetemp.ProxyServer = System.Net.WebRequest.DefaultWebProxy.GetProxy(tu).ToString
                End If
            Catch ex As Exception
                ' default proxy does not exist - seems to cause a crash under windows XP
            End Try

            If Not IsNothing(ProxyServer) AndAlso ProxyServer.Length > 0 Then
                Dim p As New System.Net.WebProxy()
                Dim useDefault As Boolean = False

                ' The first try uses a WebProxy with the default credentials. A Nothing reply or
                ' an exception opens frmGetProxyDetails, and useDefault stays False so the request
                ' is retried below.
                If ProxyServer.Length > 0 Then
                    p.Credentials = System.Net.WebRequest.DefaultWebProxy.Credentials
                    Try
                        wb.Proxy = p
                        b = wb.ReturnLatestNews
                        If Not IsNothing(b) Then
                            useDefault = True
                        Else
                            Dim frmProxyDetails As New frmGetProxyDetails
                            ' Forms must be shown on the UI thread, so Invoke runs the dialog
                            ' there and blocks this worker until it closes. The retry below then
                            ' reads ProxyUserName, ProxyPassword and ProxyServer.
                            Me.Invoke(Sub() frmProxyDetails.ShowDialog())
                        End If
                    Catch ex As Exception
                        Dim frmProxyDetails As New frmGetProxyDetails
                        Me.Invoke(Sub() frmProxyDetails.ShowDialog())
                    End Try
                End If

                If Not useDefault Then

                    p.Credentials = New Net.NetworkCredential(ProxyUserName, ProxyPassword)
                    p.Address = New Uri(ProxyServer)
                    wb.Proxy = p
                    b = wb.ReturnLatestNews
                End If
            Else
                b = wb.ReturnLatestNews
            End If

            ' Only a non-empty reply overwrites the file. Otherwise the previous news file, if
            ' any, is what RunWorkerCompleted loads.
            If Not IsNothing(b) AndAlso b.Length > 0 Then
                My.Computer.FileSystem.WriteAllBytes(Fname, b, False)
            End If
            System.Threading.Thread.Sleep(500)

        Catch ex As Exception
            '' Fail Silently so as not to alarm inexperienced user.
        End Try
    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
    End Sub

    ''' <summary>
    ''' When PatchAvailable names a patch, it gets the download link from the web service and
    ''' downloads through frmProgress. DownloadSucceeded is reset before the dialog and read after
    ''' it. Settings are then written with ContinueStartup "No". On success the zip is copied under
    ''' an .exe name, for example "p.zip" to "p.exe" in the Patches folder, that copy is started,
    ''' and the launcher closes.
    ''' </summary>
    Private Function CheckforPatch() As Boolean
        Dim patchName As String = PatchAvailable(Local_Version, Server_Version)
        If patchName.Length > 0 Then
            Dim wb As New au.edu.norritec.saltbush.HMS4WS
            Try
                ' Creating an existing folder does nothing, and any other failure here is ignored.
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\Patches\")
            Catch ex As Exception
            End Try
            Dim FN As String = wb.ReturnLatestPatchLink(patchName)
            DownloadSucceeded = False
            Dim progress As New frmProgress
            progress.FN = FN
            progress.LFN = My.Application.Info.DirectoryPath & "\Patches\" & patchName
            progress.ShowDialog()
            WriteSettingsFile(True, False)
            modSettings._ModSettingLocation = ModSettingLocation
            ContinueStartup = "No"
            If DownloadSucceeded Then
                MsgBox("After you click OK to this message the self-extractor to install the patch will be displayed. Click Un-Zip to install the patched files and then click Close to close the patch. Then start HerdMASTER, your patch will be applied and you can now update to the latest version. Note, HerdMASTER must be closed to run the patch, if there are errors running the patch, ensure HerdMASTER is closed.", MsgBoxStyle.OkOnly, "Instructions")
                Dim spath As String = My.Application.Info.DirectoryPath & "\Patches\" & patchName
                Dim exename As String = patchName.Replace(".zip", ".exe")
                My.Computer.FileSystem.CopyFile(spath, My.Application.Info.DirectoryPath & "\Patches\" & exename)
                Dim arg As String = My.Application.Info.DirectoryPath & "\Patches\" & exename
                System.Diagnostics.Process.Start(arg, "")
                Me.Close()
                Return True
            Else
                Return False
            End If
        End If
        Return False
    End Function

#Region "Patches"

    Private Function PatchAvailable(ByVal localVer As Version, ByRef ServerVer As Version) As String
        If ServerVer > New Version(4, 3, 0, 0) Then
            If localVer < New Version(4, 4, 0, 0) Then
                'You are using a version of the program that requires a patch before update
                If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Patches\" & Patch01name) = False Then
                    MsgBox("There is a patch available for your version of HerdMASTER that must be run before you can update to the latest version. Click OK to download and install the patch now", MsgBoxStyle.OkOnly, "Patch Available")
                    Return Patch01name
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

#End Region

    ''' <summary>
    ''' Opens the news viewer on the same file path the news worker writes to.
    ''' </summary>
    Private Sub RichTextBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseClick
        Dim myform As New frmNews
        myform.FileName = My.Application.Info.DirectoryPath & "\News\" & "LatestNews.rtf"
        myform.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the news worker ends, whether it succeeded or not. LoadFile
    ''' throws if the file is missing or is not valid RTF, which leads to the fallback text.
    ''' GroupBox3 is enabled only after a successful load.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        pbNewsWaiting.Visible = False
        RichTextBox1.Visible = True
        Try
            Dim t As String = My.Application.Info.DirectoryPath & "\News\" & "LatestNews.rtf"
            RichTextBox1.LoadFile(t)
            GroupBox3.Enabled = True
        Catch ex As Exception
            RichTextBox1.Text = "Failed to Retrieve Latest News"
        End Try
    End Sub

    ''' <summary>
    ''' Shows the module's UpdateMsg and StatusMsg. The update button stays enabled only when
    ''' UpdateMsg begins with "Update Available".
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        lblUpdate.Text = UpdateMsg
        statustext.Text = StatusMsg
        If UpdateMsg.StartsWith("Update Available") Then
            btnUpdate.Enabled = True
        Else
            btnUpdate.Enabled = False
        End If
    End Sub

End Class
