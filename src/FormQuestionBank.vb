Imports System.IO
Imports System.Xml.XPath

''' <summary>
''' Picks items from other tests to add to the current one. The tests in the tests folder are the
''' bank (Browse opens a test elsewhere); the items of the chosen test are listed and the checked
''' ones come back in QueuedTestItems when the dialog closes with OK.
''' </summary>
Public Class FormQuestionBank

    ''' <summary>
    ''' Load lists every .tst file of the tests folder, and Browse can add one more file from
    ''' elsewhere. Choosing a test in ListBoxTests reads its items into m_bankItems and lists them
    ''' in CheckedListBoxItems. OK then copies the checked items into QueuedTestItems. Two index
    ''' pairings hold this together: m_testPaths matches the rows of ListBoxTests, and m_bankItems
    ''' matches the rows of CheckedListBoxItems.
    ''' </summary>
    Public Property IsRightToLeft As Boolean
    Public ReadOnly Property QueuedTestItems As New TestItemCollection

    ''' <summary>
    ''' Full paths, kept in step with ListBoxTests, which shows only file names; AddTest appends to
    ''' both lists so that the same index names the same test in each.
    ''' </summary>
    Private m_testPaths As New List(Of String)
    ''' <summary>
    ''' Items of the test selected last. Row i of CheckedListBoxItems is item i here, which
    ''' ButtonOk_Click relies on.
    ''' </summary>
    Private m_bankItems As New TestItemCollection

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        Dim messageFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(messageFont.Name, 9.0!, messageFont.Style)
    End Sub

    Private Sub FormQuestionBank_Load(sender As Object, e As EventArgs) Handles Me.Load
        If IsRightToLeft Then CheckedListBoxItems.RightToLeft = RightToLeft.Yes
        ' The files are sorted by their full path, so their names appear in alphabetical order.
        For Each testPath As String In Directory.GetFiles(FileUtilities.AcquireTestsFolder(True), "*.tst").OrderBy(Function(p) p)
            AddTest(testPath)
        Next
    End Sub

    Private Sub AddTest(testPath As String)
        m_testPaths.Add(testPath)
        ListBoxTests.Items.Add(Path.GetFileNameWithoutExtension(testPath))
    End Sub

    Private Sub ButtonBrowse_Click(sender As Object, e As EventArgs) Handles ButtonBrowse.Click
        Using dialog As New OpenFileDialog
            dialog.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            dialog.Filter = "Tests (*.tst)|*.tst"
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                ' A file already in the list is not added a second time. Selecting it raises
                ' SelectedIndexChanged, which reads its items.
                If Not m_testPaths.Contains(dialog.FileName) Then AddTest(dialog.FileName)
                ListBoxTests.SelectedIndex = m_testPaths.IndexOf(dialog.FileName)
            End If
        End Using
    End Sub

    Private Sub ListBoxTests_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxTests.SelectedIndexChanged
        ' When the selection is cleared (index -1), the items of the previous test stay listed.
        If ListBoxTests.SelectedIndex < 0 Then Exit Sub
        Using New Hourglass
            m_bankItems = ReadTestItems(m_testPaths(ListBoxTests.SelectedIndex))
        End Using
        CheckedListBoxItems.Items.Clear()
        For i As Integer = 0 To m_bankItems.Count - 1
            ' Line breaks become spaces so that each item fits on one row. The list numbers start
            ' at 1, so item index 2 shows as "3. ".
            Dim itemText As String = m_bankItems(i).TextString1.Replace(vbCr, " ").Replace(vbLf, " ")
            CheckedListBoxItems.Items.Add((i + 1) & ". " & m_bankItems(i).MyInternalName & ": " & itemText)
        Next
    End Sub

    ''' <summary>
    ''' The items of a test file, read as a test is opened: each element of TestData is one item,
    ''' chosen by its name. Files of the first programs (versions 1 and 2) hold their items in
    ''' another layout and give none here.
    ''' </summary>
    Private Function ReadTestItems(testPath As String) As TestItemCollection
        Dim items As New TestItemCollection
        Dim version As Integer = FileUtilities.GetDocumentVersion(testPath)
        ' Files older than version 3 give an empty collection, so no items are listed for them.
        If version < 3 Then Return items
        Dim xmlDoc As Xml.XmlDocument = XmlUtilities.GetNewXmlDocumentForRead(testPath, True)
        If xmlDoc Is Nothing Then Return items
        Dim testData As XPathNodeIterator = xmlDoc.CreateNavigator.SelectDescendants("TestData", "http://www.zallalor.com", True)
        ' Only the first TestData element is read; without one, the result is empty.
        If Not testData.MoveNext Then Return items
        Dim itemElements As XPathNodeIterator = testData.Current.SelectChildren(XPathNodeType.Element)
        While itemElements.MoveNext
            ' The element name is upper-cased, so NewTestItem matches it whatever its case. A name
            ' it does not know gives Nothing, and that element is skipped.
            Dim item As TestItem = NewTestItem(itemElements.Current.Name.ToUpperInvariant)
            If item IsNot Nothing Then
                If version = 3 AndAlso item.MyInternalName = "Fill-in-the-Blanks" Then
                    ' Clone hands the item its own copy of the iterator, so reading the item's
                    ' properties cannot move the loop's position.
                    item.ReadPropertiesV3(itemElements.Clone())
                Else
                    item.ReadProperties(itemElements.Clone())
                End If
                items.Add(item)
            End If
        End While
        Return items
    End Function

    Private Shared Function NewTestItem(elementName As String) As TestItem
        Select Case elementName
            Case "MULTIPLECHOICE" : Return New ItemMultipleChoice()
            Case "TRUEFALSE" : Return New ItemTrueFalse()
            Case "STATEMENTS" : Return New ItemStatements()
            Case "CHECKLIST" : Return New ItemChecklist()
            Case "INSTRUCTIONS" : Return New ItemInstructions()
            Case "TEXTBLOCK" : Return New ItemTextBlock()
            Case "TEXTBLOCKBORDER" : Return New ItemTextBlockBorder()
            Case "SHORTANSWER" : Return New ItemShortAnswer()
            Case "LIST" : Return New ItemList()
            Case "LISTWITHPROMPTS" : Return New ItemListWithPrompts()
            Case "ORDER" : Return New ItemOrder()
            Case "MATCHING" : Return New ItemMatching()
            Case "MULTIPART" : Return New ItemMultiPart()
            Case "PICTURE" : Return New ItemPicture()
            Case "DIVIDER" : Return New ItemDivider()
            Case "SECTIONTITLE" : Return New ItemSectionTitle()
            Case "LONGANSWER" : Return New ItemLongAnswer()
            Case "FILLBLANKS" : Return New ItemFillBlank()
            Case "DIAGRAM" : Return New ItemDiagram()
            Case "PAGEBREAK" : Return New ItemPageBreak()
            Case "NUMBERINGRESTART" : Return New ItemNumbering()
            Case "TABLE" : Return New ItemTableDesign()
            Case "TABLEQUESTION" : Return New ItemTableQuestion()
            Case "SPACING" : Return New ItemSpacing()
            Case "BEGINGROUP" : Return New ItemBeginGroup()
            Case "ENDGROUP" : Return New ItemEndGroup()
            Case Else : Return Nothing
        End Select
    End Function

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        ' CheckedIndices are in ascending row order, so the checked items are queued in the order
        ' the test holds them. The objects queued are the ones in m_bankItems.
        For Each index As Integer In CheckedListBoxItems.CheckedIndices
            QueuedTestItems.Add(m_bankItems(index))
        Next
    End Sub

End Class
