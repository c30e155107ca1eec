Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' The folders last used for tests, exports, templates, reports and clip art. An empty folder
''' means the default one under the user's documents; clip art starts in the folder installed with
''' the program, which the picture editor opens.
''' </summary>
Public Class DefaultFolders
    Public Property TestsFolder As String = String.Empty
    Public Property ExportFolder As String = String.Empty
    Public Property TemplatesFolder As String = String.Empty
    Public Property ReportFolder As String = String.Empty
    Public Property ClipartFolder As String = FileUtilities.AcquireOriginalClipartFolder()

    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "DefaultFolders")
        Return writer
    End Function

    Public Sub ReadProperties(iterator As XPathNodeIterator)
        If iterator IsNot Nothing Then XmlUtilities.ReadProperties(iterator, Me, "DefaultFolders")
    End Sub
End Class

''' <summary>
''' A language and the letters used, in order, to letter the elements of a question.
''' </summary>
Public Class NumberingScript
    Public Property Language As String = "English"
    Public Property Letters As String = "abcdefghijklmnopqrstuvwxyz"
End Class

''' <summary>
''' The numbering script in use and the three the user can define.
''' </summary>
Public Class LanguageScripts
    Public Property CurrentNumberingScript As New NumberingScript
    Public Property CustomNumberingScript1 As New NumberingScript With {.Language = "Custom 1"}
    Public Property CustomNumberingScript2 As New NumberingScript With {.Language = "Custom 2"}
    Public Property CustomNumberingScript3 As New NumberingScript With {.Language = "Custom 3"}

    ''' <summary>
    ''' Each script is written under its property name inside one LanguageScripts element.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer Is Nothing Then Return writer
        writer.WriteStartElement("LanguageScripts")
        writer = XmlUtilities.WriteProperties(writer, CurrentNumberingScript, "CurrentNumberingScript")
        writer = XmlUtilities.WriteProperties(writer, CustomNumberingScript1, "CustomNumberingScript1")
        writer = XmlUtilities.WriteProperties(writer, CustomNumberingScript2, "CustomNumberingScript2")
        writer = XmlUtilities.WriteProperties(writer, CustomNumberingScript3, "CustomNumberingScript3")
        writer.WriteEndElement()
        Return writer
    End Function

    Public Sub ReadProperties(iterator As XPathNodeIterator)
        Dim scripts As XPathNodeIterator = WriteReadCollections.GetChildElement(iterator, "LanguageScripts")
        If scripts Is Nothing Then Exit Sub
        XmlUtilities.ReadProperties(scripts, CurrentNumberingScript, "CurrentNumberingScript")
        XmlUtilities.ReadProperties(scripts, CustomNumberingScript1, "CustomNumberingScript1")
        XmlUtilities.ReadProperties(scripts, CustomNumberingScript2, "CustomNumberingScript2")
        XmlUtilities.ReadProperties(scripts, CustomNumberingScript3, "CustomNumberingScript3")
    End Sub
End Class

''' <summary>
''' The saved layout of the design grid: its columns in order, and whether empty columns are
''' hidden.
''' </summary>
Public Class GridColumns
    Public Property DesignEdit As New TCollection(Of GridColumnInfo)
    Public Property DesignEditHideEmpty As Boolean
    Public Property DesignView As New TCollection(Of GridColumnInfo)
    Public Property DesignViewHideEmpty As Boolean

    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer Is Nothing Then Return writer
        writer.WriteStartElement("GridColumns")
        writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
        WriteColumns(writer, "DesignEdit", DesignEdit)
        WriteColumns(writer, "DesignView", DesignView)
        writer.WriteEndElement()
        Return writer
    End Function

    Private Shared Sub WriteColumns(writer As XmlWriter, name As String, columns As TCollection(Of GridColumnInfo))
        writer.WriteStartElement(name)
        For Each info As GridColumnInfo In columns
            XmlUtilities.WriteProperties(writer, info, "GridColumnInfo")
        Next
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' The saved columns replace those held.
    ''' </summary>
    Public Sub ReadProperties(iterator As XPathNodeIterator)
        Dim columns As XPathNodeIterator = WriteReadCollections.GetChildElement(iterator, "GridColumns")
        If columns Is Nothing Then Exit Sub
        XmlUtilities.ReadProperties(columns, Me)
        ReadColumns(columns, "DesignEdit", DesignEdit)
        ReadColumns(columns, "DesignView", DesignView)
    End Sub

    Private Shared Sub ReadColumns(columns As XPathNodeIterator, name As String, list As TCollection(Of GridColumnInfo))
        list.Clear()
        Dim entries As XPathNodeIterator = WriteReadCollections.GetChildElements(columns, name)
        If entries Is Nothing Then Exit Sub
        While entries.MoveNext
            Dim info As New GridColumnInfo
            XmlUtilities.ReadProperties(entries, info)
            list.Add(info)
        End While
    End Sub
End Class

''' <summary>
''' Which dialog options are kept when the dialog closes.
''' </summary>
Public Class SaveOptionsOnClose
    Public Property SaveTitleGroupOptionsOnClose As Boolean

    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "SaveOptionsOnClose")
        Return writer
    End Function

    Public Sub ReadProperties(iterator As XPathNodeIterator)
        If iterator IsNot Nothing Then XmlUtilities.ReadProperties(iterator, Me, "SaveOptionsOnClose")
    End Sub
End Class

''' <summary>
''' One entry of the list of recently opened tests.
''' </summary>
Public Class RecentTest
    Implements IWriteRead

    Public Property FilePath As String = String.Empty

    Friend Function WriteXml(myWriter As XmlWriter) As XmlWriter Implements IWriteRead.WriteXml
        Return XmlUtilities.WriteProperties(myWriter, Me, "RecentTest")
    End Function

    Public Sub ReadXml(myIterator As XPathNodeIterator) Implements IWriteRead.ReadXml
        XmlUtilities.ReadProperties(myIterator, Me)
    End Sub
End Class

''' <summary>
''' The saved layout of the quick access toolbar, kept in its own element of the settings file.
''' </summary>
Public Class QuickAccessToolbar
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "QuickAccessToolbar")
        Return writer
    End Function

    Public Sub ReadProperties(iterator As XPathNodeIterator)
        If iterator IsNot Nothing Then XmlUtilities.ReadProperties(iterator, Me, "QuickAccessToolbar")
    End Sub
End Class

''' <summary>
''' Which groups of a property grid were expanded: their names, separated by semicolons.
''' </summary>
Public Class PropertyExpansion
    Public Property ExpandedGroups As String = String.Empty

    Public Function WriteProperties(writer As XmlWriter, prefix As String) As XmlWriter
        If writer IsNot Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        Return writer
    End Function

    Public Sub ReadProperties(iterator As XPathNodeIterator, prefix As String)
        If iterator IsNot Nothing Then XmlUtilities.ReadProperties(iterator, Me, prefix)
    End Sub
End Class

''' <summary>
''' One entry of a reference list (levels, categories, tags ...): its text and whether it is
''' offered.
''' </summary>
Public Class ReferenceProperties
    Implements IWriteRead, ICloneable

    Public Property Text As String = String.Empty
    Public Property RefIsActive As Boolean = True

    Public Sub New()
    End Sub

    Public Sub New(text As String)
        Me.Text = text
    End Sub

    Friend Function WriteXml(myWriter As XmlWriter) As XmlWriter Implements IWriteRead.WriteXml
        Return XmlUtilities.WriteProperties(myWriter, Me, "ReferenceProperties")
    End Function

    Public Sub ReadXml(myIterator As XPathNodeIterator) Implements IWriteRead.ReadXml
        XmlUtilities.ReadProperties(myIterator, Me)
    End Sub

    Public Function Clone() As Object Implements ICloneable.Clone
        Return MemberwiseClone()
    End Function
End Class
