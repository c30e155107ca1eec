''' <summary>
''' The modeless find and replace window of the design view. It searches nothing itself: each
''' button raises its event with the text, where to look and the search options, and the design
''' view searches the test. Match case, whole word and where to look are kept in
''' AppSettings.SearchDialog.
''' </summary>
Public Class FormFindReplace

    Public Event OnFindNext As EventHandler(Of FindNextEventArgs)
    Public Event OnReplace As EventHandler(Of ReplaceEventArgs)
    Public Event OnReplaceAll As EventHandler(Of ReplaceAllEventArgs)

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        Dim messageFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(messageFont.Name, 9.0!, messageFont.Style)
    End Sub

    Private Sub FormFindReplace_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The combo box entries follow the lookWhere values of the design view: 0 the current
        ' item, 1 active items, 2 inactive items, 3 all items.
        With RadFormWorkspace.AppSettings.SearchDialog
            CheckBoxMatchCase.Checked = .MatchCase
            CheckBoxMatchWord.Checked = .MatchWord
            ComboBoxLookWhere.SelectedIndex = .LookWhereIndex
        End With
        UpdateButtons()
    End Sub

    Private Sub FormFindReplace_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        With RadFormWorkspace.AppSettings.SearchDialog
            .MatchCase = CheckBoxMatchCase.Checked
            .MatchWord = CheckBoxMatchWord.Checked
            .LookWhereIndex = ComboBoxLookWhere.SelectedIndex
        End With
    End Sub

    Private ReadOnly Property SearchOptions As RichTextBoxFinds
        Get
            Dim options As RichTextBoxFinds = RichTextBoxFinds.None
            If CheckBoxMatchCase.Checked Then options = options Or RichTextBoxFinds.MatchCase
            If CheckBoxMatchWord.Checked Then options = options Or RichTextBoxFinds.WholeWord
            Return options
        End Get
    End Property

    ''' <summary>
    ''' Nothing can be searched for an empty text.
    ''' </summary>
    Private Sub UpdateButtons()
        Dim hasText As Boolean = TextBoxFind.Text <> String.Empty
        ButtonFindNext.Enabled = hasText
        ButtonReplace.Enabled = hasText
        ButtonReplaceAll.Enabled = hasText
    End Sub

    Private Sub TextBoxFind_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFind.TextChanged
        UpdateButtons()
    End Sub

    Private Sub ButtonFindNext_Click(sender As Object, e As EventArgs) Handles ButtonFindNext.Click
        RaiseEvent OnFindNext(Me, New FindNextEventArgs(TextBoxFind.Text, ComboBoxLookWhere.SelectedIndex, SearchOptions))
    End Sub

    Private Sub ButtonReplace_Click(sender As Object, e As EventArgs) Handles ButtonReplace.Click
        RaiseEvent OnReplace(Me, New ReplaceEventArgs(TextBoxFind.Text, TextBoxReplace.Text, ComboBoxLookWhere.SelectedIndex, SearchOptions))
    End Sub

    Private Sub ButtonReplaceAll_Click(sender As Object, e As EventArgs) Handles ButtonReplaceAll.Click
        RaiseEvent OnReplaceAll(Me, New ReplaceAllEventArgs(TextBoxFind.Text, TextBoxReplace.Text, ComboBoxLookWhere.SelectedIndex, SearchOptions))
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

End Class
