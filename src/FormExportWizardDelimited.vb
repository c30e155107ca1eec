' Lets the user choose which test item fields to export and a delimiter, then writes a header row
' plus one row per test item to a text file. Load restores the checked fields and the delimiter
' from the application settings, and Closing saves them back, with fields stored by their list
' positions joined with pipes. The export button runs ExportDelimited, which asks for a file path
' and hands it to ExportDataDelimited; that method builds the text with GetDelimiter and
' QuoteField. The checked list's item texts serve both as column headers and as the Select Case
' keys, so the two must match exactly.
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Telerik.WinControls.Enumerations

Public Class FormExportWizardDelimited

    ''' <summary>
    ''' Holds the result of calling Clone on the collection given to the constructor, not that
    ''' collection itself; the export rows are read from it.
    ''' </summary>
    Friend Property TestItems() As TestItemCollection

    Public Sub New(ByVal testItems As TestItemCollection)

        Me.InitializeComponent()

        ' Keeps the system message box font's family and style but fixes the size at 9 points.
        Dim font As Font = System.Drawing.SystemFonts.MessageBoxFont
        Me.Font = New Font(font.Name, 9, font.Style)

        Me.TestItems = CType(testItems.Clone, TestItemCollection)

    End Sub

    Private Sub FormExportWizardDelimited_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The order of these items matters: their positions are the indices saved in
        ' ExportDesignDataSelections, so inserting or reordering items would change which fields
        ' earlier saved selections check.
        Me.RadCheckedListBox1.Items.Add("Is Active")
        Me.RadCheckedListBox1.Items.Add("Status")

        Me.RadCheckedListBox1.Items.Add("Item Index")

        Me.RadCheckedListBox1.Items.Add("Question Number")
        Me.RadCheckedListBox1.Items.Add("Item Type")
        Me.RadCheckedListBox1.Items.Add("Type Count")
        Me.RadCheckedListBox1.Items.Add("Marks")
        Me.RadCheckedListBox1.Items.Add("Is Sample")
        Me.RadCheckedListBox1.Items.Add("Level")
        Me.RadCheckedListBox1.Items.Add("Category")
        Me.RadCheckedListBox1.Items.Add("Group")
        Me.RadCheckedListBox1.Items.Add("Tag")
        Me.RadCheckedListBox1.Items.Add("Notes")
        Me.RadCheckedListBox1.Items.Add("Has Picture")
        Me.RadCheckedListBox1.Items.Add("Question/Text")

        ' Populate with those previously exported if available:

        If RadFormWorkspace.AppSettings.ExportDesignDataSelections.Trim <> String.Empty Then

            Dim splitValue As String = RadFormWorkspace.AppSettings.ExportDesignDataSelections

            ' A saved value such as "0|3|14" splits into "0", "3" and "14", and the items at those
            ' positions are checked.
            Dim strArray As String() = Split(splitValue, "|")

            If strArray.Length > 0 Then

                Dim j As Integer

                For i As Integer = 0 To strArray.Length - 1

                    j = CInt(strArray(i))

                    Me.RadCheckedListBox1.Items(j).CheckState = Telerik.WinControls.Enumerations.ToggleState.On

                Next

            End If

        End If

        ' Selects the first field and restores the delimiter chosen the last time the form closed.
        Me.RadCheckedListBox1.SelectedIndex = 0
        Me.RadDropDownList1.SelectedIndex = RadFormWorkspace.AppSettings.ExportDesignDataDelimiterSelectedIndex

    End Sub

    ''' <summary>
    ''' Saves the checked positions for the next Load, so the form remembers the user's choices even
    ''' when nothing was exported.
    ''' </summary>
    Private Sub FormExportWizardDelimited_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim delimitedString As String = String.Empty

        Dim value As String

        For i As Integer = 0 To Me.RadCheckedListBox1.Items.Count - 1

            If Me.RadCheckedListBox1.Items(i).CheckState = ToggleState.On Then

                value = CStr(i)

                ' With items 0, 3 and 14 checked, this builds "0|3|14|", and the trailing pipe is
                ' removed below.
                delimitedString += value + "|"

            End If

        Next

        ' When nothing is checked, the string stays empty, and Load then treats the setting as
        ' having nothing to restore.
        If delimitedString.Trim <> String.Empty Then

            delimitedString = delimitedString.Substring(0, delimitedString.Length - 1)

        End If

        RadFormWorkspace.AppSettings.ExportDesignDataSelections = delimitedString
        RadFormWorkspace.AppSettings.ExportDesignDataDelimiterSelectedIndex = Me.RadDropDownList1.SelectedIndex

    End Sub

    Private Sub ButtonExport_Click(sender As Object, e As EventArgs) Handles ButtonExport.Click

        Me.ExportDelimited()

    End Sub

    ''' <summary>
    ''' Asks for a target file and exports only when the user confirms; cancelling the dialog
    ''' returns without writing anything.
    ''' </summary>
    Private Sub ExportDelimited()

        Dim title = "MyDelimitedExport"

        Dim fileName As String

        Using dlg As SaveFileDialog = New SaveFileDialog()

            dlg.ValidateNames = True
            dlg.DefaultExt = ".txt"
            dlg.AddExtension = True
            dlg.OverwritePrompt = True  ' warn if file exists when performing Save As
            dlg.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            dlg.FileName = title
            dlg.Filter = "Text (*.txt)|*.txt"

            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                fileName = dlg.FileName
                If fileName Is Nothing Then Exit Sub
            Else
                ' user clicked cancel button:
                Exit Sub
            End If


            fileName = dlg.FileName

        End Using

        ' Wraps the export in an Hourglass, which is disposed when the Using block ends, even if
        ' the export throws.
        Using New Hourglass

            Me.ExportDataDelimited(fileName)

        End Using

    End Sub

    ''' <summary>
    ''' First collects the checked field texts in list order, then builds the whole file in memory
    ''' and writes it in one call.
    ''' </summary>
    Private Sub ExportDataDelimited(filePath As String)

        ' Extract to a .txt file.

        ' Fields to export:


        Dim chosen As New System.Collections.ArrayList  ' selected fields, the chosen ones, those to be exported

        Dim fieldName As String = String.Empty

        Dim maxElement As Integer = Me.RadCheckedListBox1.Items.Count - 1

        Dim index As Integer

        For index = 0 To maxElement

            If Me.RadCheckedListBox1.Items(index).CheckState = ToggleState.On Then

                fieldName = Me.RadCheckedListBox1.Items(index).Text
                chosen.Add(fieldName)

            End If

        Next

        Dim exportString As New Text.StringBuilder

        Dim delimitedRow As String = String.Empty
        Dim value As String = String.Empty
        ' The delimiter is added after every field, including the last one, so each row ends with
        ' it; for example, Status and Marks with a comma give the header "Status,Marks,".
        Dim keepLastDelimiter = Me.GetDelimiter

        For Each element As Object In chosen

            fieldName = CStr(element)
            ' Header names are written as they are, without passing through QuoteField.
            delimitedRow += fieldName + keepLastDelimiter

        Next

        exportString.Append(delimitedRow)
        exportString.Append(vbNewLine)

        For Each testItem As TestItem In Me.TestItems

            delimitedRow = String.Empty

            For Each element As Object In chosen

                fieldName = CStr(element)

                ' A checked text with no matching Case adds nothing to the row, which would leave
                ' that row with fewer columns than the header.
                Select Case fieldName
                    Case "Is Active"
                        delimitedRow += StringUtilities.GetYesNoFromBoolean(testItem.IsActive) + keepLastDelimiter
                    Case "Status"
                        delimitedRow += testItem.Status + keepLastDelimiter
                    Case "Item Index"
                        delimitedRow += CStr(testItem.ItemIndex) + keepLastDelimiter
                    Case "Question Number"
                        delimitedRow += testItem.QuestionNumber + keepLastDelimiter
                    Case "Item Type"
                        delimitedRow += testItem.MyInternalName + keepLastDelimiter
                    Case "Type Count"
                        ' A value such as "3/10" is written as "3\10".
                        If testItem.MyTypeCountOfTotal.Trim <> String.Empty Then

                            Dim strArray As String() = Split(testItem.MyTypeCountOfTotal, "/")

                            delimitedRow += strArray(0) + "\" + strArray(1) + keepLastDelimiter
                        Else
                            ' An empty type count still writes the delimiter, so the following
                            ' columns stay aligned with the header.
                            delimitedRow += keepLastDelimiter
                        End If
                    Case "Marks"
                        delimitedRow += CStr(testItem.MarksValue) + keepLastDelimiter
                    Case "Is Sample"
                        delimitedRow += StringUtilities.GetYesNoFromBoolean(testItem.IsSample) + keepLastDelimiter
                    Case "Level"
                        ' Only free-text fields go through QuoteField; the flags, numbers and
                        ' status are written raw.
                        delimitedRow += Me.QuoteField(testItem.Level, keepLastDelimiter) + keepLastDelimiter
                    Case "Category"
                        delimitedRow += Me.QuoteField(testItem.Category, keepLastDelimiter) + keepLastDelimiter
                    Case "Group"
                        delimitedRow += Me.QuoteField(testItem.Group, keepLastDelimiter) + keepLastDelimiter
                    Case "Tag"
                        delimitedRow += Me.QuoteField(testItem.Tag, keepLastDelimiter) + keepLastDelimiter
                    Case "Notes"
                        value = testItem.Notes
                        ' Newlines and tabs are stripped first so that a note cannot split a row
                        ' or add extra columns when the tab delimiter is used.
                        value = StringUtilities.StripNewLinesAndTabs(value)
                        delimitedRow += Me.QuoteField(value, keepLastDelimiter) + keepLastDelimiter
                    Case "Has Picture"
                        delimitedRow += testItem.HasPicture + keepLastDelimiter
                    Case "Question/Text"
                        value = testItem.TextString1
                        value = StringUtilities.StripNewLinesAndTabs(value)
                        delimitedRow += Me.QuoteField(value, keepLastDelimiter) + keepLastDelimiter
                End Select

            Next

            exportString.Append(delimitedRow)
            exportString.Append(vbNewLine)

        Next testItem

        Dim writer As StreamWriter = Nothing

        Try

            writer = FileUtilities.OpenStreamWriter(filePath, True, True)
            ' Writes only when a writer was returned; the Finally block disposes it even if Write
            ' throws.
            If writer IsNot Nothing Then writer.Write(exportString.ToString)

        Finally
            If writer IsNot Nothing Then CType(writer, IDisposable).Dispose()
        End Try

    End Sub

    Private Function GetDelimiter() As String

        Dim delimiter As String = String.Empty

        ' Maps the drop-down position to a delimiter character; any other index returns an empty
        ' string, and QuoteField then returns values unchanged.
        Select Case Me.RadDropDownList1.SelectedIndex

            Case 0 ' Tab
                delimiter = vbTab
            Case 1 ' Pipe
                delimiter = "|"
            Case 2 ' Comma
                delimiter = ","
            Case 3 ' semi colon
                delimiter = ";"
            Case 4  ' At (@)
                delimiter = "@"
            Case 5 ' tilda (~)
                delimiter = "~"
        End Select

        Return delimiter

    End Function

    ''' <summary>
    ''' Quotes a value the way CSV does: if it contains the delimiter or a double quote, it is
    ''' wrapped in quotes and each inner quote is doubled, so with a comma delimiter a,"b" becomes
    ''' "a,""b""". A null value or an empty delimiter is returned as it is.
    ''' </summary>
    Private Function QuoteField(value As String, delimiter As String) As String

        If value Is Nothing OrElse delimiter = String.Empty Then Return value

        If value.Contains(delimiter) OrElse value.Contains("""") Then
            Return """" + value.Replace("""", """""") + """"
        End If

        Return value

    End Function

    Private Sub RadButtonCheckAll_Click(sender As Object, e As EventArgs) Handles RadButtonCheckAll.Click

        Me.CheckAll(ToggleState.On)

    End Sub

    Private Sub RadButtonUncheckAll_Click(sender As Object, e As EventArgs) Handles RadButtonUncheckAll.Click

        Me.CheckAll(ToggleState.Off)

    End Sub

    ''' <summary>
    ''' Sets every field in the list to the given state; the Check All and Uncheck All buttons both
    ''' call this.
    ''' </summary>
    Private Sub CheckAll(checkState As ToggleState)

        For i As Integer = 0 To Me.RadCheckedListBox1.Items.Count - 1

            Me.RadCheckedListBox1.Items(i).CheckState = checkState

        Next

    End Sub

End Class
