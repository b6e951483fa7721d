Imports System.IO

''' <summary>
''' Values the launcher shares between its screens: the proxy the news fetch uses, and the
''' details frmPromptForLicenceInfo collects for a licence request.
''' </summary>
Public Module modbasetemp
    Public ProxyServer As String
    Public ProxyUserName As String
    Public ProxyPassword As String

    Public LicenceName As String
    Public LicenceComputerName As String
    Public LicenceCRN As String

    ''' <summary>The English language file that ships beside the program.</summary>
    Public LanguageFileName As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "English.xml")
    ''' <summary>Ends with a separator, so a file name can be appended.</summary>
    Public TempFilesLocation As String = Path.GetTempPath()
End Module
