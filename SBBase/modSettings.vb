Imports System.IO
Imports System.Xml.Linq

''' <summary>
''' Settings shared with the main program, kept in its settings XML file.
''' </summary>
Public Module modSettings
    Public CRN As String
    Public _ModSettingLocation As String
    Public ContinueStartup As String
    Public ShowLauncher As String

    ''' <summary>
    ''' Saves ContinueStartup, ShowLauncher and CRN to the file at _ModSettingLocation, or to
    ''' Settings.xml beside the program when that is empty. Other entries the file holds stay.
    ''' No caller shows what the two flags mean, so they change nothing.
    ''' </summary>
    Public Sub WriteSettingsFile(ByVal flag1 As Boolean, ByVal flag2 As Boolean)
        Dim fileName As String = _ModSettingLocation
        If String.IsNullOrEmpty(fileName) Then fileName = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Settings.xml")

        Dim doc As XDocument
        If File.Exists(fileName) Then doc = XDocument.Load(fileName) Else doc = New XDocument(New XElement("Settings"))
        doc.Root.SetElementValue("ContinueStartup", If(ContinueStartup, ""))
        doc.Root.SetElementValue("ShowLauncher", If(ShowLauncher, ""))
        doc.Root.SetElementValue("CRN", If(CRN, ""))
        doc.Save(fileName)
    End Sub
End Module
