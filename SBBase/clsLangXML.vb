Imports System.Xml.Linq

''' <summary>
''' A language file: each key is an element under the root, and its text is the key's value.
''' </summary>
Public Class clsLangXML
    Private ReadOnly doc As XDocument

    Public Sub New(ByVal fileName As String)
        doc = XDocument.Load(fileName)
    End Sub

    ''' <summary>The key's text, or "" for a key the file lacks.</summary>
    Public Function GetXMLSettingsValue(ByVal key As String) As String
        Dim element As XElement = doc.Root.Element(key)
        If element Is Nothing Then Return ""
        Return element.Value
    End Function
End Class
