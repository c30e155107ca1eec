Imports System.Xml

''' <summary>
''' The paper name, size, source, orientation and margins saved with a test. The settings and their
''' reader are those of the version 4 page settings; this adds the writer.
''' </summary>
Public Class MyPageSettings
    Inherits LegacyPageSettingsV4

    ''' <summary>
    ''' Writes one PageSettings element, the name ReadProperties looks for.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement("PageSettings")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If
        Return writer
    End Function

End Class

''' <summary>
''' The printer last chosen, kept in the application settings.
''' </summary>
Public Class MyPrinterSettings
    Public Property PrinterName As String = String.Empty
End Class
