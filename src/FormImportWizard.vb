''' <summary>
''' Imports multiple-choice questions from a delimited text file, such as a spreadsheet saved as
''' text. Each line holds the question, its choices and, last, the letter of the correct choice.
''' OK closes the dialog only when the file gave at least one question.
''' </summary>
Public Class FormImportWizard

    ''' <summary>
    ''' The questions read by the last OK; FormImport takes a copy of them.
    ''' </summary>
    Friend Property TestItems As TestItemCollection = New TestItemCollection

    ''' <summary>
    ''' Set by the caller before the dialog is shown; the dialog reads right to left when True.
    ''' </summary>
    Public Property IsRightToLeft As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim defaultFont = System.Drawing.SystemFonts.MessageBoxFont
        Me.Font = New Font(defaultFont.Name, 9, defaultFont.Style)
        ' Comma, as spreadsheets save text files.
        Me.ComboBoxDelimiter.SelectedIndex = 2
    End Sub

    Private Sub FormImportWizard_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.RightToLeft = RichTextUtilities.BooleanToRtl(Me.IsRightToLeft)
    End Sub

    Private Sub ButtonBrowse_Click(sender As Object, e As EventArgs) Handles ButtonBrowse.Click
        Using openFileDialogMC As New OpenFileDialog
            openFileDialogMC.ValidateNames = True
            openFileDialogMC.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            openFileDialogMC.Multiselect = False
            openFileDialogMC.Filter = "Text (*.txt;*.csv)|*.txt;*.csv"
            If openFileDialogMC.ShowDialog(Me) = DialogResult.OK Then
                Me.TextBoxFile.Text = openFileDialogMC.FileName
                RadFormWorkspace.AppSettings.MyDefaultFolders.TestsFolder = IO.Path.GetDirectoryName(openFileDialogMC.FileName)
            End If
        End Using
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        If Me.TextBoxFile.Text.Trim = String.Empty Then Return
        ImportDataDelimitedMC(Me.TextBoxFile.Text.Trim)
        If Me.TestItems.Count > 0 Then
            Me.DialogResult = DialogResult.OK
        Else
            ' The dialog stays open so that another file or delimiter can be chosen.
            Utilities.ShowWarningMessage("Cannot import the data. The data may not be in the delimited multiple-choice format.")
        End If
    End Sub

    ''' <summary>
    ''' Replaces TestItems with the questions of the file. Fields may be enclosed in quotes, so a
    ''' quoted field can hold the delimiter. Lines with fewer than three fields (a question, a
    ''' choice and the answer letter) are skipped, and so are empty choice fields. The letter
    ''' counts the choices kept: "Q,Paris,,Rome,B" selects Rome. A last field that is not a single
    ''' letter A to Z selects no choice.
    ''' </summary>
    Friend Sub ImportDataDelimitedMC(ByVal filePath As String)
        Me.TestItems.Clear()
        Dim inputStream = FileUtilities.OpenStreamReader(filePath, True)
        If inputStream Is Nothing Then Return

        Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(inputStream)
            parser.SetDelimiters(GetDelimiter())
            parser.HasFieldsEnclosedInQuotes = True
            If Me.CheckBoxHeadings.Checked AndAlso Not parser.EndOfData Then parser.ReadLine()

            Do While Not parser.EndOfData
                Dim fields() As String = parser.ReadFields()
                If fields Is Nothing OrElse fields.Length < 3 Then Continue Do

                Dim result As New ItemMultipleChoice
                result.TextString1 = fields(0).Trim
                result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
                Dim correctKey = StringUtilities.GetNumberForLetter(fields(fields.Length - 1))
                For index = 1 To fields.Length - 2
                    If fields(index).Trim = String.Empty Then Continue For
                    Dim myChoice As New ChoiceItem
                    myChoice.TextString = fields(index).Trim
                    myChoice.TextRtf = RichTextUtilities.TextToRtf(myChoice.TextString)
                    myChoice.SelectedKey = (result.Choices.Count = correctKey)
                    result.Choices.Add(myChoice)
                Next
                Me.TestItems.Add(result)
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' The cases follow the order of the delimiter items in the designer.
    ''' </summary>
    Private Function GetDelimiter() As String
        Select Case Me.ComboBoxDelimiter.SelectedIndex
            Case 0
                Return vbTab
            Case 1
                Return "|"
            Case 3
                Return ";"
            Case 4
                Return "@"
            Case 5
                Return "~"
            Case Else
                Return ","
        End Select
    End Function

End Class
