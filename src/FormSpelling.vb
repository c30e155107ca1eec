''' <summary>
''' The window of the design view's test-wide spelling check, made afresh for each bad word. The
''' design view selects the word in its item editor, so the word is seen there in its context;
''' this window shows it with the checker's suggestions. Each button raises its event and closes
''' the window, and the design view then goes on to the next bad word. OnClose reports where the
''' window stood, so the next one opens in the same place.
''' </summary>
Public Class FormSpelling

    Public Event OnIgnore As EventHandler
    Public Event OnIgnoreAll As EventHandler
    Public Event OnAdd As EventHandler
    Public Event OnChange As EventHandler(Of ChangeEventArgs)
    Public Event OnChangeAll As EventHandler(Of ChangeEventArgs)
    Public Event OnClose As EventHandler(Of LocationEventArgs)

    Public Sub New(badWord As String)
        ' This call is required by the designer.
        InitializeComponent()

        Dim messageFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(messageFont.Name, 9.0!, messageFont.Style)

        TextBoxBadWord.Text = badWord
        For Each suggestion As String In RadFormWorkspace.MySpellChecker.RapidSpellChecker.FindSuggestions(badWord)
            ListBoxSuggestions.Items.Add(suggestion)
        Next
        ' The first suggestion is offered as the change; with none, the user types the word.
        If ListBoxSuggestions.Items.Count > 0 Then ListBoxSuggestions.SelectedIndex = 0
        UpdateButtons()
    End Sub

    ''' <summary>
    ''' The design view changes nothing for an empty word.
    ''' </summary>
    Private Sub UpdateButtons()
        ButtonChange.Enabled = TextBoxChangeTo.Text.Trim <> String.Empty
        ButtonChangeAll.Enabled = ButtonChange.Enabled
    End Sub

    Private Sub ListBoxSuggestions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxSuggestions.SelectedIndexChanged
        If ListBoxSuggestions.SelectedItem IsNot Nothing Then TextBoxChangeTo.Text = CStr(ListBoxSuggestions.SelectedItem)
    End Sub

    Private Sub ListBoxSuggestions_DoubleClick(sender As Object, e As EventArgs) Handles ListBoxSuggestions.DoubleClick
        If ButtonChange.Enabled Then ButtonChange.PerformClick()
    End Sub

    Private Sub TextBoxChangeTo_TextChanged(sender As Object, e As EventArgs) Handles TextBoxChangeTo.TextChanged
        UpdateButtons()
    End Sub

    Private Sub FormSpelling_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RaiseEvent OnClose(Me, New LocationEventArgs(Me.Location))
    End Sub

    ' Each action closes this window first: the design view's handler opens the window for the next
    ' bad word, which then takes the place reported by OnClose.
    Private Sub ButtonIgnore_Click(sender As Object, e As EventArgs) Handles ButtonIgnore.Click
        Me.Close()
        RaiseEvent OnIgnore(Me, EventArgs.Empty)
    End Sub

    Private Sub ButtonIgnoreAll_Click(sender As Object, e As EventArgs) Handles ButtonIgnoreAll.Click
        Me.Close()
        RaiseEvent OnIgnoreAll(Me, EventArgs.Empty)
    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        Me.Close()
        RaiseEvent OnAdd(Me, EventArgs.Empty)
    End Sub

    Private Sub ButtonChange_Click(sender As Object, e As EventArgs) Handles ButtonChange.Click
        Dim newWord As String = TextBoxChangeTo.Text.Trim
        Me.Close()
        RaiseEvent OnChange(Me, New ChangeEventArgs(newWord))
    End Sub

    Private Sub ButtonChangeAll_Click(sender As Object, e As EventArgs) Handles ButtonChangeAll.Click
        Dim newWord As String = TextBoxChangeTo.Text.Trim
        Me.Close()
        RaiseEvent OnChangeAll(Me, New ChangeEventArgs(newWord))
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

End Class
