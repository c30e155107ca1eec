Imports System.ComponentModel
Imports Telerik.Data.Core.Layouts
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.RichTextEditor.UI.Export
Imports Telerik.WinControls.UI
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports ZallaLor.MyMessageBox
Imports ZallaLor.RalleFen.MyCollections
Imports Telerik.WinControls.RichTextEditor.Layout
Imports Telerik.WinControls.RichTextEditor.Commands.Input
Imports Telerik.WinControls.RichTextEditor.Commands

''' <summary>
''' Root settings object; every property starts with a default, so if no settings file exists
''' ReadProperties exits early and these defaults stay in effect.
''' </summary>
Public Class ApplicationSettings
	Implements IDisposable

#Region " Public Fields and Objects "
 
	Public Property MyPropertyGridExpansion As PropertyGridExpansion = New PropertyGridExpansion
	Public Property SearchDialog As New SearchDialogSettings
	Public Property AppScreen As String = String.Empty
	Public Property QAToolbarLayout As New QuickAccessToolbar
	Public Property DocumentPrintDialogSettings As New MyPrintDialogSettings
	Public Property AnswerSheetPrintDialogSettings As New MyPrintDialogSettings
	Public Property SolutionPrintDialogSettings As New MyPrintDialogSettings
	Public Property MyPictureEditorSettings As PictureEditorSettings = New PictureEditorSettings
	Public Property MyRandomizeSettings As RandomizeSettings = New RandomizeSettings
    Public Property DefaultItemCounts As New DefaultItemCounts
    Public Property AutoReferenceSelection As Boolean = True
    Public Property MyReferences As References = New References
	Public Property MyDefaultFonts As DefaultFonts = New DefaultFonts
	Public Property SavedPrinterSettings As New MyPrinterSettings
	Public Property SavedPageSettings As New MyPageSettings
    Public Property MyGridColumns As GridColumns = New GridColumns
    Public Property SpellingDictionaryName As String = "English (U.S.)"
    Public Property AutoSpellcheck As Boolean
    Public Property TextEditorAutoSpellcheck As Boolean
    Public Property InitialActivation As Boolean = True
	Public Property SaveReminder As Integer = 2

    ' SolutionZoom, AnswerSheetZoom and DocumentZoom are used for the 
    ' SpinEditor control and determine the percentage to zoom.
    Public Property DocumentZoom As Integer = 70
    Public Property AnswerSheetZoom As Integer = 70
    Public Property SolutionZoom As Integer = 70

    Public Property DesignItemsFolders As New TreeViewFolders
	Public Property MyDesignProperties As DesignProperties = New DesignProperties
	Public Property MyLanguageScripts As LanguageScripts = New LanguageScripts
	''' <summary>
	''' Read-only, so the same collection instance lives for the object's lifetime; ReadProperties
	''' fills it in place through ReadXml, and Dispose reaches it through its _recentTests backing
	''' field.
	''' </summary>
	Public ReadOnly Property RecentTests As New TCollection(Of RecentTest)
	Public Property TestItemReferencesWidthPercent As Integer = 15
	Public Property TrueFalseText1 As String = "True"
	Public Property TrueFalseText2 As String = "False"
	Public Property FillBlankLineLength As String = "Standard"
	Public Property ActivationOptions As New CustomActivationOptions
    Public Property MyNotifications As Notifications = New Notifications
    Public Property MyDefaultFolders As New DefaultFolders
	Public Property MyInfoPops As InfoPops = New InfoPops
  
	Public Property CurrentTheme As Integer
    Public Property CheckForUpdatesSchedule As Integer = 1
    Public Property LastCheckForUpdate As String = String.Empty
    Public Property AlertOnlyIfUpdateAvailable As Boolean = True
    Public Property ExportDesignDataSelections As String = String.Empty
    Public Property ExportDesignDataDelimiterSelectedIndex As Integer
    Public Property RtlLayout As Boolean
    Public Property AlternateTextProcessing As Integer
    Public Property MySaveOptionsOnClose As New SaveOptionsOnClose
    Public Property ShowEvaluationMode As Boolean = True

    ' The TextEditorZoom property is intended for the zoom-level in 
    ' the text editors (item editor and directions). This is the factor
    ' value for the selected zoom.
    Public Property TextEditorZoom As Integer = 4
#End Region

#Region " IDisposable Support "
	''' <summary>
	''' Set once disposal has run, so a second Dispose call does nothing.
	''' </summary>
	Private disposedValue As Boolean ' To detect redundant calls

	' IDisposable
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		' Only design properties, references and recent tests are disposed here; the other nested
		' settings objects are left to the garbage collector.
		If Not Me.disposedValue Then
			If disposing Then
				' VB names an auto-property's backing field with a leading underscore and is
				' case-insensitive, so _myDesignProperties is the field behind MyDesignProperties.
				If Me._myDesignProperties IsNot Nothing Then Me._myDesignProperties.Dispose()
				If Me._myReferences IsNot Nothing Then Me._myReferences.Dispose()
				If Me._recentTests IsNot Nothing Then Me._recentTests.Dispose()
			End If
		End If
		' Set even when disposing is False, so later calls skip cleanup in both cases.
		Me.disposedValue = True
	End Sub

	' This code added by Visual Basic to correctly implement the disposable pattern.
	Public Sub Dispose() Implements IDisposable.Dispose
		' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
		Me.Dispose(True)
		' The cleanup has already run, so the garbage collector is told not to finalize this
		' instance.
		GC.SuppressFinalize(Me)
	End Sub
#End Region


	''' <summary>
	''' Writes every setting to appsettings.xml as indented UTF-8 XML. Each file or argument
	''' exception in the listed types is caught and the method returns quietly, so a failed save
	''' never reaches the caller; the Finally block still disposes the writer.
	''' </summary>
	Public Sub WriteProperties()
		' This passes True to AcquireApplicationDataFolder, while ReadProperties passes False when
		' building the same path.
		Dim _settingsDoc = FileUtilities.AcquireApplicationDataFolder(True) + "\appsettings.xml"
		If _settingsDoc = String.Empty Then Exit Sub
		' If another handle has the file open, the save is skipped for this call and the current
		' values are not written.
		If FileUtilities.IsFileInUse(_settingsDoc) Then Exit Sub

		Dim _myWriter As XmlWriter = Nothing
		Dim _myTestWriterSettings As New XmlWriterSettings()
		_myTestWriterSettings.NewLineOnAttributes = False
		_myTestWriterSettings.Indent = True
		_myTestWriterSettings.Encoding = System.Text.Encoding.UTF8
		Try
			' Each helper below takes the writer and returns it; reassigning the result keeps one
			' writer threaded through every section in order.
			_myWriter = XmlWriter.Create(_settingsDoc, _myTestWriterSettings)
			_myWriter = FileUtilities.WriteXmlDocHeader(_myWriter)

			' ReadProperties selects this same element name and namespace, so both must stay
			' identical or nothing will be read back.
			_myWriter.WriteStartElement("ApplicationSettings", "http://www.zallalor.com")
			_myWriter = FileUtilities.WriteApplicationInfo(_myWriter, "ApplicationSettings")

			' Call the function that writes out all the public properties. 
			_myWriter = XmlUtilities.WriteProperties(_myWriter, Me, "Settings")
            _myWriter = Me.MyPictureEditorSettings.WriteProperties(_myWriter)
            ' Each prefix or section name written here, such as "SearchDialog", must match the
            ' string the matching ReadProperties call uses.
            _myWriter = Me.SearchDialog.WriteProperties(_myWriter, "SearchDialog")
            _myWriter = Me.DesignItemsFolders.WriteProperties(_myWriter, "DesignItemsFolders")
            _myWriter = Me.DefaultItemCounts.WriteProperties(_myWriter)
            ' The list is written under "RecentTests"; ReadProperties also names "RecentTest" as
            ' the element for each item.
            _myWriter = Me.RecentTests.WriteXml(_myWriter, "RecentTests")
            _myWriter = Me.ActivationOptions.WriteProperties(_myWriter)
            _myWriter = Me.MyDefaultFonts.WriteProperties(_myWriter)
            _myWriter = Me.MyNotifications.WriteProperties(_myWriter)
            _myWriter = Me.MyInfoPops.WriteProperties(_myWriter)
            _myWriter = Me.MyRandomizeSettings.WriteProperties(_myWriter)
            _myWriter = Me.MyReferences.WriteProperties(_myWriter)
            _myWriter = Me.MyPropertyGridExpansion.WriteProperties(_myWriter)
            _myWriter = Me.MyGridColumns.WriteProperties(_myWriter)

            ' Write saved print dialog settings.
            _myWriter = Me.DocumentPrintDialogSettings.WriteProperties(_myWriter, "DocumentPrintDialogSettings")
            _myWriter = Me.AnswerSheetPrintDialogSettings.WriteProperties(_myWriter, "AnswerSheetPrintDialogSettings")
            _myWriter = Me.SolutionPrintDialogSettings.WriteProperties(_myWriter, "SolutionPrintDialogSettings")

            ' Writes settings for custom QA Toolbar.
            _myWriter = Me.QAToolbarLayout.WriteProperties(_myWriter)
            _myWriter = Me.MyDefaultFolders.WriteProperties(_myWriter)
            _myWriter = Me.MyDesignProperties.WriteProperties(_myWriter)
            _myWriter = Me.MySaveOptionsOnClose.WriteProperties(_myWriter)
            _myWriter = Me.MyLanguageScripts.WriteProperties(_myWriter)

            ' Closes the root element opened above, after every nested section has been written
            ' inside it.
            _myWriter.WriteEndElement()      ' ApplicationSettings
            _myWriter.WriteEndDocument()
			_myWriter.Flush()
			_myWriter.Close()
		Catch ex As ArgumentNullException
		    Exit Sub
		Catch ex As ArgumentOutOfRangeException
		    Exit Sub
		Catch ex As ArgumentException
            Exit Sub
		Catch ex As UnauthorizedAccessException
		    Exit Sub
		Catch ex As NotSupportedException
		    Exit Sub
		Catch ex As System.IO.DirectoryNotFoundException
		    Exit Sub
		Catch ex As System.IO.PathTooLongException
            Exit Sub
        Catch ex As System.IO.FileNotFoundException
            Exit Sub
        Catch ex As System.IO.IOException
            Exit Sub
        Finally
			Try
				' Runs on success and failure alike and releases the writer and its file handle.
				If _myWriter IsNot Nothing Then _myWriter.Dispose()
			Catch ex As MissingMethodException
			    Exit Try
			End Try
		End Try
	End Sub

	''' <summary>
	''' Loads the settings file into this object and its nested settings. It returns without changes
	''' if the file is absent. It has no Catch, so parse or read exceptions go to the caller, and
	''' the Finally block only drops the document reference.
	''' </summary>
	Public Sub ReadProperties()
        Dim _settingsDoc = FileUtilities.AcquireApplicationDataFolder(False) + "\appsettings.xml"
		If _settingsDoc = String.Empty Then Exit Sub
		If Not IO.File.Exists(_settingsDoc) Then Exit Sub

		Dim _reader As XmlDocument = Nothing
		Try
			_reader = XmlUtilities.GetNewXmlDocumentForRead(_settingsDoc, False)
			If _reader Is Nothing Then Exit Sub

			' Create a navigator and move to the root.
			Dim _navigator As XPathNavigator = _reader.CreateNavigator
			If _navigator Is Nothing Then Exit Sub

			' The navigator starts at the document root, so its children include the
			' ApplicationSettings root element in the settings namespace.
			Dim _settingsIterator As XPathNodeIterator = _navigator.SelectChildren("ApplicationSettings", "http://www.zallalor.com")
			' An XPathNodeIterator has no current node until MoveNext is called, so this step must
			' come before the iterator is handed to the readers.
			_settingsIterator.MoveNext()
            ' The same iterator, now on the root element, goes to every reader below along with
            ' the prefix or section name used when writing.
            XmlUtilities.ReadProperties(_settingsIterator, Me, "Settings")
            Me.MyPictureEditorSettings.ReadProperties(_settingsIterator)
            Me.SearchDialog.ReadProperties(_settingsIterator, "SearchDialog")
            Me.DesignItemsFolders.ReadProperties(_settingsIterator, "DesignItemsFolders")
            Me.DefaultItemCounts.ReadProperties(_settingsIterator)            ' ItemCounts
            ' "RecentTests" names the section and "RecentTest" names each item element inside it.
            Me.RecentTests.ReadXml(_settingsIterator, "RecentTests", "RecentTest")
            Me.ActivationOptions.ReadProperties(_settingsIterator)
            Me.MyDefaultFonts.ReadProperties(_settingsIterator)
            Me.MyNotifications.ReadProperties(_settingsIterator)
            Me.MyInfoPops.ReadProperties(_settingsIterator)
            Me.MyRandomizeSettings.ReadProperties(_settingsIterator)
            Me.MyGridColumns.ReadProperties(_settingsIterator)
            Me.MyReferences.ReadProperties(_settingsIterator)
            Me.MyPropertyGridExpansion.ReadProperties(_settingsIterator)
            Me.MyDefaultFolders.ReadProperties(_settingsIterator)
            Me.MyDesignProperties.ReadProperties(_settingsIterator)
            Me.MySaveOptionsOnClose.ReadProperties(_settingsIterator)
			Me.MyLanguageScripts.ReadProperties(_settingsIterator)

            ' Read saved print dialog settings.
            Me.DocumentPrintDialogSettings.ReadProperties(_settingsIterator, "DocumentPrintDialogSettings")
            Me.AnswerSheetPrintDialogSettings.ReadProperties(_settingsIterator, "AnswerSheetPrintDialogSettings")
            Me.SolutionPrintDialogSettings.ReadProperties(_settingsIterator, "SolutionPrintDialogSettings")
            Me.QAToolbarLayout.ReadProperties(_settingsIterator)

		Finally
			If _reader IsNot Nothing Then _reader = Nothing
		End Try
	End Sub

End Class

''' <summary>
''' Holds eight reference lists (levels, groups, objectives, standards, categories and three tag
''' lists). Each list is written as its own named XML section, and blank entries are removed after
''' reading.
''' </summary>
Public Class References
	Implements IDisposable

	''' <summary>
	''' Assigns the backing fields directly so every collection exists before ReadXml fills it;
	''' WriteProperties and ReadProperties call the collections without checking for Nothing.
	''' </summary>
	Public Sub New()
		_levels = New TCollection(Of ReferenceProperties)
		_groups = New TCollection(Of ReferenceProperties)
		_objectives = New TCollection(Of ReferenceProperties)
		_standards = New TCollection(Of ReferenceProperties)
		_categories = New TCollection(Of ReferenceProperties)
		_tags1 = New TCollection(Of ReferenceProperties)
		_tags2 = New TCollection(Of ReferenceProperties)
		_tags3 = New TCollection(Of ReferenceProperties)
	End Sub

	Public Property Levels As TCollection(Of ReferenceProperties)
	Public Property Groups As TCollection(Of ReferenceProperties)
	Public Property Objectives As TCollection(Of ReferenceProperties)
	Public Property Standards As TCollection(Of ReferenceProperties)
	Public Property Categories As TCollection(Of ReferenceProperties)
	Public Property Tags1 As TCollection(Of ReferenceProperties)
	Public Property Tags2 As TCollection(Of ReferenceProperties)
	Public Property Tags3 As TCollection(Of ReferenceProperties)

	''' <summary>
	''' Writes each list as a section named after it, in the order shown; a Nothing writer is
	''' returned unchanged and nothing is written.
	''' </summary>
	Public Function WriteProperties(myWriter As XmlWriter) As XmlWriter
		' Note: This method is called by the application settings WriteProperties method.

		If myWriter IsNot Nothing Then
			' Call writes for each collection, heading will write the collection name and each child  
            ' property for the grandchildren.
			myWriter = Me.Levels.WriteXml(myWriter, "Levels")
			myWriter = Me.Categories.WriteXml(myWriter, "Categories")
            myWriter = Me.Groups.WriteXml(myWriter, "Groups")
            myWriter = Me.Objectives.WriteXml(myWriter, "Objectives")
            myWriter = Me.Standards.WriteXml(myWriter, "Standards")
			myWriter = Me.Tags1.WriteXml(myWriter, "Tags1")
            myWriter = Me.Tags2.WriteXml(myWriter, "Tags2")
            myWriter = Me.Tags3.WriteXml(myWriter, "Tags3")
        End If
        Return myWriter
	End Function

    Public Sub ReadProperties(myIterator As XPathNodeIterator)
        ' This is not a direct call from the ApplicationSettings ReadProperties function,
        ' because this is a nested class - not a collection within a class.
        ' The collection is nested deeper than one level and is not read using the 
        ' ApplicationSettings CollectionName.ReadXml method..

        ' First call a method to read the doc properties into the collections. The reason
        ' for this call is to allow us to test each collection for empty values and remove
        ' them if found.
        If myIterator IsNot Nothing Then
            ' Each list is read from the section named when writing, with "ReferenceProperties" as
            ' the element name for each item.
            Me.Levels.ReadXml(myIterator, "Levels", "ReferenceProperties")
            RemoveEmptyItems(Me.Levels)

            Me.Categories.ReadXml(myIterator, "Categories", "ReferenceProperties")
            RemoveEmptyItems(Me.Categories)

            Me.Groups.ReadXml(myIterator, "Groups", "ReferenceProperties")
            RemoveEmptyItems(Me.Groups)

            Me.Objectives.ReadXml(myIterator, "Objectives", "ReferenceProperties")
            RemoveEmptyItems(Me.Objectives)

            Me.Standards.ReadXml(myIterator, "Standards", "ReferenceProperties")
            RemoveEmptyItems(Me.Standards)

            Me.Tags1.ReadXml(myIterator, "Tags1", "ReferenceProperties")
            RemoveEmptyItems(Me.Tags1)

            Me.Tags2.ReadXml(myIterator, "Tags2", "ReferenceProperties")
            RemoveEmptyItems(Me.Tags2)

            Me.Tags3.ReadXml(myIterator, "Tags3", "ReferenceProperties")
            RemoveEmptyItems(Me.Tags3)
        End If
    End Sub

	''' <summary>
	''' Walks the list from the last index down to 0 so that RemoveAt never shifts an item that has
	''' not been checked yet. Example: texts "A", " ", "" give tagsCount 2. Index 2 is removed,
	''' index 1 trims to empty and is removed, and "A" stays. An empty list gives -1 and the loop
	''' does not run.
	''' </summary>
	Private Sub RemoveEmptyItems(ByRef tags As TCollection(Of ReferenceProperties))
		Dim tagsCount As Integer = tags.Count - 1
		For counter As Integer = tagsCount To 0 Step -1
            If tags.Item(counter).Text.Trim = String.Empty Then
                tags.RemoveAt(counter)
            End If
		Next
	End Sub

#Region " IDisposable Support "
	''' <summary>
	''' Same guard as in ApplicationSettings: a repeated Dispose call skips the cleanup.
	''' </summary>
	Private disposedValue As Boolean ' To detect redundant calls

	' IDisposable
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		If Not Me.disposedValue Then
			If disposing Then
                ' These are the auto-property backing fields, so each of the eight lists created
                ' in the constructor is disposed if present.
                If Me._levels IsNot Nothing Then Me._levels.Dispose()
                If Me._categories IsNot Nothing Then Me._categories.Dispose()
                If Me._groups IsNot Nothing Then Me._groups.Dispose()
                If Me._objectives IsNot Nothing Then Me._objectives.Dispose()
                If Me._standards IsNot Nothing Then Me._standards.Dispose()
                If Me._tags1 IsNot Nothing Then Me._tags1.Dispose()
                If Me._tags2 IsNot Nothing Then Me._tags2.Dispose()
                If Me._tags3 IsNot Nothing Then Me._tags3.Dispose()
			End If
		End If
		Me.disposedValue = True
	End Sub

	' This code added by Visual Basic to correctly implement the disposable pattern.
	Public Sub Dispose() Implements IDisposable.Dispose
		' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
		Me.Dispose(True)
	End Sub
#End Region
End Class

''' <summary>
''' Saves the search dialog's screen position and its match options, written and read as one
''' prefixed group of properties.
''' </summary>
Public Class SearchDialogSettings
	Public Property Left As Integer = 100
	Public Property Top As Integer = 100
	Public Property MatchCase As Boolean
	Public Property MatchWord As Boolean
	Public Property LookWhereIndex As Integer = 3

    ''' <summary>
    ''' Forwards to XmlUtilities with the caller's prefix; a Nothing writer is returned as is.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter, prefix As String) As XmlWriter
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        End If
        Return writer
    End Function

    ''' <summary>
    ''' The prefix must be the one used in WriteProperties so the same values are found again.
    ''' </summary>
    Public Sub ReadProperties(iterator As XPathNodeIterator, prefix As String)
        If iterator IsNot Nothing Then
            XmlUtilities.ReadProperties(iterator, Me, prefix)
        End If
	End Sub
End Class

''' <summary>
''' Wraps the three expansion flags so they travel with the "DesignItemsFolders" prefix given by
''' ApplicationSettings.
''' </summary>
Public Class TreeViewFolders
	' This class contains the boolean property whether each of the three folders 
	' in the design items treeview are expanded or collapsed. The folders are: 
	' Stem, Choices and Feedback folders. The boolean property for each is used by the
	' application settings to save and re-instate the expanded state when the 
	' program is started.
	Public Property Folder1IsExpanded As Boolean = True
	Public Property Folder2IsExpanded As Boolean = True
	Public Property Folder3IsExpanded As Boolean = True

    ''' <summary>
    ''' Forwards to XmlUtilities under the given prefix and returns the writer for the next section.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter, prefix As String) As XmlWriter
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        End If
        Return writer
    End Function

    Public Sub ReadProperties(iterator As XPathNodeIterator, prefix As String)
        If iterator IsNot Nothing Then
            XmlUtilities.ReadProperties(iterator, Me, prefix)
        End If
    End Sub
End Class

''' <summary>
''' One set of print dialog choices; ApplicationSettings keeps three instances, for the document,
''' answer sheet and solution, each saved under its own prefix.
''' </summary>
Public Class MyPrintDialogSettings
	Public Property PrinterName As String = String.Empty
	Public Property SaveCopySettings As Boolean
	Public Property PrintDocuments As Integer = -1
	Public Property PrintAnswerKeys As Integer = -1
	Public Property Collate As Boolean = True
    Public Property PagesSelection As Integer
	''' <summary>
	''' XmlIgnore keeps the custom page range and page sides out of XmlSerializer output.
	''' </summary>
	<XmlIgnore()>
    Public Property CustomFromPage As Integer
    <XmlIgnore()>
    Public Property CustomToPage As Integer
    <XmlIgnore()>
    Public Property PageSides As Integer

    ''' <summary>
    ''' Returns the writer so the caller can chain the next section; a Nothing writer is returned
    ''' unchanged.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter, prefix As String) As XmlWriter
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        End If
        Return writer
    End Function

    ''' <summary>
    ''' Reads this instance's values back using the prefix it was written with.
    ''' </summary>
    Public Sub ReadProperties(navigator As XPathNodeIterator, prefix As String)
        If navigator IsNot Nothing Then
            XmlUtilities.ReadProperties(navigator, Me, prefix)
        End If
    End Sub
End Class
