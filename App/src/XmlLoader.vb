Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
''' <summary>
''' This is the Xml Loader which is concerned with loading the Xml files.
''' </summary>
Public MustInherit Class XmlLoader

    ''' <summary>
    ''' This function returns the XPathNavigator object of an XML file.
    ''' </summary>
    ''' <param name="argFileName">Name of the XML file including path to read from</param>
    ''' <returns>XPathNavigator object of the given xml file</returns>
    Public Shared Function getXPathNavigatorofXmlFile(ByVal argFileName As String) As XPathNavigator
        Dim settings As New XmlReaderSettings
        ' DTDs are parsed, but with no resolver no external DTD or entity is fetched.
        settings.DtdProcessing = DtdProcessing.Parse
        settings.XmlResolver = Nothing
        Dim document As XPathDocument
        Using reader As XmlReader = XmlReader.Create(argFileName, settings)
            ' XPathDocument holds the whole document in memory, so the navigator stays usable
            ' after the reader is disposed.
            document = New XPathDocument(reader)
        End Using

        'Return the root XPathNavigate Object of the xml file.
        Try
            ' The navigator starts at the root node.
            Return document.CreateNavigator

        Catch ex As Exception
            Throw ex
        End Try

    End Function
End Class
