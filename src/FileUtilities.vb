Imports System.IO
Imports System.Text
Imports System.Xml

''' <summary>
''' Folders, streams and the informational parts of the program's XML files. A folder chosen in the
''' options is used while it exists; otherwise the default under the user's documents (or, for the
''' settings, the application data folder) named after the product.
''' </summary>
Public Module FileUtilities

    ''' <summary>
    ''' The writers produce the version 5 layout, the one the readers take when DocumentVersion is 5.
    ''' </summary>
    Private Const CurrentDocumentVersion As Integer = 5

    Private Const TestNamespace As String = "http://www.zallalor.com"

#Region "  Folders  "

    ''' <summary>
    ''' The folder for the settings files. With create True it is made when missing. String.Empty
    ''' when the path cannot be formed.
    ''' </summary>
    Public Function AcquireApplicationDataFolder(ByVal create As Boolean) As String
        Return AcquireFolder(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), String.Empty, create)
    End Function

    Public Function AcquireTestsFolder(ByVal create As Boolean) As String
        Return AcquireDocumentsFolder(RadFormWorkspace.AppSettings.MyDefaultFolders.TestsFolder, "Tests", create)
    End Function

    Public Function AcquireExportFolder(ByVal create As Boolean) As String
        Return AcquireDocumentsFolder(RadFormWorkspace.AppSettings.MyDefaultFolders.ExportFolder, "Export", create)
    End Function

    Public Function AcquireTemplatesFolder(ByVal create As Boolean) As String
        Return AcquireDocumentsFolder(RadFormWorkspace.AppSettings.MyDefaultFolders.TemplatesFolder, "Templates", create)
    End Function

    Public Function AcquireReportFolder(ByVal create As Boolean) As String
        Return AcquireDocumentsFolder(RadFormWorkspace.AppSettings.MyDefaultFolders.ReportFolder, "Reports", create)
    End Function

    ''' <summary>
    ''' The clipart folder from the options, or the one installed with the program. String.Empty
    ''' when neither exists.
    ''' </summary>
    Public Function AcquireClipartFolder() As String
        Dim folder As String = RadFormWorkspace.AppSettings.MyDefaultFolders.ClipartFolder
        If Not String.IsNullOrEmpty(folder) AndAlso Directory.Exists(folder) Then Return folder
        Return AcquireOriginalClipartFolder()
    End Function

    ''' <summary>
    ''' The Clipart folder installed beside the program, or String.Empty when it is not there.
    ''' </summary>
    Public Function AcquireOriginalClipartFolder() As String
        Dim folder As String = Path.Combine(Application.StartupPath, "Clipart")
        If Directory.Exists(folder) Then Return folder
        Return String.Empty
    End Function

    ''' <summary>
    ''' A clipart folder is listed only when it exists and is neither a drive root nor a system or
    ''' profile folder, whose many files would make loading the thumbnails endless.
    ''' </summary>
    Public Function IsSafeClipartFolder(ByVal folder As String) As Boolean
        If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Return False
        Dim separators() As Char = {Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar}
        Dim fullPath As String = Path.GetFullPath(folder).TrimEnd(separators)
        If fullPath = Path.GetPathRoot(Path.GetFullPath(folder)).TrimEnd(separators) Then Return False
        For Each special As Environment.SpecialFolder In {Environment.SpecialFolder.Windows, Environment.SpecialFolder.System,
                                                          Environment.SpecialFolder.ProgramFiles, Environment.SpecialFolder.UserProfile,
                                                          Environment.SpecialFolder.MyDocuments, Environment.SpecialFolder.Desktop}
            Dim specialPath As String = Environment.GetFolderPath(special)
            If specialPath <> String.Empty AndAlso String.Equals(specialPath.TrimEnd(separators), fullPath, StringComparison.OrdinalIgnoreCase) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Copies the sample tests installed with the program (its Samples folder) into the tests
    ''' folder. Existing files are overwritten only when replace is True.
    ''' </summary>
    Public Sub RefreshTestsFolder(ByVal replace As Boolean)
        Dim samplesFolder As String = Path.Combine(Application.StartupPath, "Samples")
        If Not Directory.Exists(samplesFolder) Then Exit Sub
        Dim testsFolder As String = AcquireTestsFolder(True)
        If testsFolder = String.Empty Then Exit Sub
        For Each sample As String In Directory.GetFiles(samplesFolder)
            Dim target As String = Path.Combine(testsFolder, Path.GetFileName(sample))
            If replace OrElse Not File.Exists(target) Then File.Copy(sample, target, True)
        Next
    End Sub

    Private Function AcquireDocumentsFolder(ByVal chosenFolder As String, ByVal defaultName As String, ByVal create As Boolean) As String
        If Not String.IsNullOrEmpty(chosenFolder) AndAlso Directory.Exists(chosenFolder) Then Return chosenFolder
        Return AcquireFolder(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), defaultName, create)
    End Function

    Private Function AcquireFolder(ByVal baseFolder As String, ByVal subFolder As String, ByVal create As Boolean) As String
        If String.IsNullOrEmpty(baseFolder) Then Return String.Empty
        Dim folder As String = Path.Combine(baseFolder, Application.ProductName)
        If subFolder <> String.Empty Then folder = Path.Combine(folder, subFolder)
        If create AndAlso Not Directory.Exists(folder) Then
            Try
                Directory.CreateDirectory(folder)
            Catch ex As IOException
                Return String.Empty
            Catch ex As UnauthorizedAccessException
                Return String.Empty
            End Try
        End If
        Return folder
    End Function

#End Region

#Region "  Files  "

    ''' <summary>
    ''' True when the file exists and another process holds it so that it cannot be opened for
    ''' writing.
    ''' </summary>
    Public Function IsFileInUse(ByVal filePath As String) As Boolean
        If Not File.Exists(filePath) Then Return False
        Try
            Using stream As New FileStream(filePath, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            End Using
            Return False
        Catch ex As IOException
            Return True
        Catch ex As UnauthorizedAccessException
            Return True
        End Try
    End Function

    ''' <summary>
    ''' A reader for the file, taking the encoding from a byte order mark when
    ''' detectEncodingFromByteOrderMarks is True (UTF-8 otherwise). Nothing when the file cannot be
    ''' opened.
    ''' </summary>
    Public Function OpenStreamReader(ByVal filePath As String, ByVal detectEncodingFromByteOrderMarks As Boolean) As StreamReader
        Try
            Return New StreamReader(filePath, Encoding.UTF8, detectEncodingFromByteOrderMarks)
        Catch ex As IOException
            Return Nothing
        Catch ex As UnauthorizedAccessException
            Return Nothing
        Catch ex As ArgumentException
            Return Nothing
        Catch ex As NotSupportedException
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' A writer for the file, replacing its contents when overwrite is True and appending
    ''' otherwise, in UTF-8 when unicode is True and the system's ANSI code page otherwise. Nothing
    ''' when the file cannot be opened.
    ''' </summary>
    Public Function OpenStreamWriter(ByVal filePath As String, ByVal overwrite As Boolean, ByVal unicode As Boolean) As StreamWriter
        Try
            Return New StreamWriter(filePath, Not overwrite, If(unicode, Encoding.UTF8, Encoding.Default))
        Catch ex As IOException
            Return Nothing
        Catch ex As UnauthorizedAccessException
            Return Nothing
        Catch ex As ArgumentException
            Return Nothing
        Catch ex As NotSupportedException
            Return Nothing
        End Try
    End Function

#End Region

#Region "  XML file information  "

    Public Function WriteXmlDocHeader(ByVal writer As XmlWriter) As XmlWriter
        writer.WriteStartDocument()
        Return writer
    End Function

    ''' <summary>
    ''' A comment naming the program, its version and the time of writing.
    ''' </summary>
    Public Function WriteComments(ByVal writer As XmlWriter) As XmlWriter
        writer.WriteComment(String.Format(Globalization.CultureInfo.InvariantCulture, " Written by {0} {1} on {2:yyyy-MM-dd HH:mm:ss} ",
                                          Application.ProductName, Application.ProductVersion, Date.Now))
        Return writer
    End Function

    ''' <summary>
    ''' An ApplicationInfo element with the kind of file, the program and its version.
    ''' </summary>
    Public Function WriteApplicationInfo(ByVal writer As XmlWriter, ByVal fileType As String) As XmlWriter
        writer.WriteStartElement("ApplicationInfo")
        writer.WriteElementString("FileType", fileType)
        writer.WriteElementString("Application", Application.ProductName)
        writer.WriteElementString("ApplicationVersion", Application.ProductVersion)
        writer.WriteEndElement()
        Return writer
    End Function

    ''' <summary>
    ''' A DocumentInfo element with the kind of file, the version of the format written, the
    ''' description and the program that wrote it.
    ''' </summary>
    Public Function WriteDocumentInfo(ByVal writer As XmlWriter, ByVal fileType As String, ByVal description As String) As XmlWriter
        writer.WriteStartElement("DocumentInfo")
        writer.WriteElementString("FileType", fileType)
        writer.WriteElementString("Version", CurrentDocumentVersion.ToString(Globalization.CultureInfo.InvariantCulture))
        writer.WriteElementString("Description", description)
        writer.WriteElementString("Application", Application.ProductName)
        writer.WriteElementString("ApplicationVersion", Application.ProductVersion)
        writer.WriteEndElement()
        Return writer
    End Function

    ''' <summary>
    ''' The format version of a test file: the Version of its DocumentInfo element (see
    ''' WriteDocumentInfo), or for the attribute layout of the first programs 1 when the items carry a
    ''' type_name attribute and 2 otherwise. 0 when the file cannot be read or shows neither.
    ''' </summary>
    Public Function GetDocumentVersion(ByVal filePath As String) As Integer
        Dim document As XmlDocument = XmlUtilities.GetNewXmlDocumentForRead(filePath, False)
        If document Is Nothing Then Return 0
        Dim navigator As XPath.XPathNavigator = document.CreateNavigator

        Dim info As XPath.XPathNodeIterator = navigator.SelectDescendants("DocumentInfo", TestNamespace, False)
        If info.MoveNext() Then
            Dim versionElement As XPath.XPathNodeIterator = info.Current.SelectChildren("Version", TestNamespace)
            Dim version As Integer
            If versionElement.MoveNext() AndAlso Integer.TryParse(versionElement.Current.Value, version) Then Return version
        End If

        Dim testData As XPath.XPathNodeIterator = navigator.SelectDescendants("TestData", TestNamespace, False)
        If testData.MoveNext() Then
            Dim items As XPath.XPathNodeIterator = testData.Current.SelectChildren(XPath.XPathNodeType.Element)
            If items.MoveNext() AndAlso items.Current.HasAttributes Then
                Return If(items.Current.GetAttribute("type_name", String.Empty) <> String.Empty, 1, 2)
            End If
        End If
        Return 0
    End Function

#End Region

End Module
