Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' The saved place and size of one form, stored unscaled (divided by the interface scale factor).
''' A Width or Height of 0 means none was saved yet, so the form keeps its designed size. The
''' splitter ratios are the relative widths of the form's split panels; 0 leaves the designed one.
''' </summary>
Public Class FormLocationSize
    Public Property Left As Integer = 100
    Public Property Top As Integer = 100
    Public Property Width As Integer
    Public Property Height As Integer
    Public Property WindowState As Integer
    Public Property SplitterRatio1 As Single
    Public Property SplitterRatio2 As Single
    Public Property SplitterRatio3 As Single
    Public Property SplitterRatio4 As Single
    Public Property IsHidden As Boolean
End Class

''' <summary>
''' The places and sizes of the program's forms, kept in positionsizesettings.xml in the application
''' data folder beside appsettings.xml. The options can reset them by deleting that file.
''' </summary>
Public Class PositionSizeSettings
    Public Property DesignEditorLocationSize As New FormLocationSize
    Public Property DesignViewLocationSize As New FormLocationSize
    Public Property DesignViewSpellCheckLocationSize As New FormLocationSize
    Public Property PictureEditorLocationSize As New FormLocationSize
    Public Property ReferenceEditorLocationSize As New FormLocationSize
    Public Property TestItemLocationSize As New FormLocationSize
    Public Property TextEditorLocationSize As New FormLocationSize
    Public Property TextEditorSpellCheckLocationSize As New FormLocationSize
    Public Property TitleGroupLocationSize As New FormLocationSize

    Private Function GetAll() As Dictionary(Of String, FormLocationSize)
        Return New Dictionary(Of String, FormLocationSize) From {
            {"DesignEditor", DesignEditorLocationSize}, {"DesignView", DesignViewLocationSize},
            {"DesignViewSpellCheck", DesignViewSpellCheckLocationSize}, {"PictureEditor", PictureEditorLocationSize},
            {"ReferenceEditor", ReferenceEditorLocationSize}, {"TestItem", TestItemLocationSize},
            {"TextEditor", TextEditorLocationSize}, {"TextEditorSpellCheck", TextEditorSpellCheckLocationSize},
            {"TitleGroup", TitleGroupLocationSize}}
    End Function

    Private Shared Function GetFilePath(create As Boolean) As String
        Dim folder = FileUtilities.AcquireApplicationDataFolder(create)
        If folder = String.Empty Then Return String.Empty
        Return folder + "\positionsizesettings.xml"
    End Function

    Public Sub WriteProperties()
        Dim filePath = GetFilePath(True)
        If filePath = String.Empty Then Exit Sub
        Dim settings As New XmlWriterSettings With {.Indent = True, .Encoding = System.Text.Encoding.UTF8}
        Try
            Using writer = XmlWriter.Create(filePath, settings)
                writer.WriteStartDocument()
                writer.WriteStartElement("PositionSizeSettings", "http://www.zallalor.com")
                For Each entry In GetAll()
                    XmlUtilities.WriteProperties(writer, entry.Value, entry.Key)
                Next
                writer.WriteEndElement()
                writer.WriteEndDocument()
            End Using
        Catch ex As IO.IOException
            Exit Sub
        Catch ex As UnauthorizedAccessException
            Exit Sub
        End Try
    End Sub

    ''' <summary>Loads the saved places; a missing or unreadable file leaves the defaults.</summary>
    Public Sub ReadProperties()
        Dim filePath = GetFilePath(False)
        If filePath = String.Empty OrElse Not IO.File.Exists(filePath) Then Exit Sub
        Dim document = XmlUtilities.GetNewXmlDocumentForRead(filePath, False)
        If document Is Nothing Then Exit Sub
        Dim iterator = document.CreateNavigator().SelectChildren("PositionSizeSettings", "http://www.zallalor.com")
        iterator.MoveNext()
        For Each entry In GetAll()
            XmlUtilities.ReadProperties(iterator.Clone(), entry.Value, entry.Key)
        Next
    End Sub
End Class
