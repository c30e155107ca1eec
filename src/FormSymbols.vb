' Shows a symbol picker dialog in which a drop-down chooses a character set, the grid shows that
' set one character per cell, and clicking a cell appends its character to the selection text box.
' Load adds ten empty rows and fills the drop-down before SetCharacters runs, because DisplayChars
' only writes into rows that already exist. OK copies the text box into Symbols, which the caller
' reads after the dialog closes.
Imports Telerik.WinControls.UI

Public Class FormSymbols

    ''' <summary>
    ''' Created once in New and handed to every cell in ViewCellFormatting, so formatting events
    ''' don't build a new Font each time.
    ''' </summary>
    Private m_myGridCellFont As Font
    Private _symbols As String = String.Empty

    Public Property Symbols As String
        Get
            Return _symbols
        End Get
        Set(ByVal value As String)
            _symbols = value
        End Set
    End Property

    Public Sub New()
        'This call is required by the Windows Form Designer
        InitializeComponent()
        'Now setup fonts
        Dim msgFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(msgFont.Name, msgFont.Size, msgFont.Style)
        ' Keeps the message-box font family and style but enlarges the grid text so single symbols
        ' are easy to read.
        m_myGridCellFont = New Font(msgFont.Name, 13.5, msgFont.Style)
        Me.RadGridView1.Font = New Font(msgFont.Name, 13.5, msgFont.Style)
        Me.RadTextBoxSelection.Font = New Font(msgFont.Name, 12.0, msgFont.Style)
        Me.RadGridView1.GridViewElement.DrawBorder = False
    End Sub

    Private Sub FormSymbols_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        'Htmlhelp
        e.Cancel = True
        'Htmlhelp
        Help.ShowHelp(Me, Application.StartupPath & RadFormWorkspace.HelpFile, "QuickSymbols.htm")
    End Sub

    Private Sub FormSymbols_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        'Htmlhelp
        Help.ShowHelp(Me, Application.StartupPath & RadFormWorkspace.HelpFile, "QuickSymbols.htm")
    End Sub


    Private Sub FSymbols_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim row As GridViewDataRowInfo = Nothing

        For rowIndex As Integer = 0 To 9
            row = New GridViewDataRowInfo(RadGridView1.MasterView)
            RadGridView1.Rows.Add(row)
        Next
        ' Puts the current cell at the top-left cell once the rows exist.
        RadGridView1.GridNavigator.Select(RadGridView1.Rows(0), RadGridView1.Columns(0))

        Me.RadDropDownListGroupBy.Items.Add("All Symbols")
        Me.RadDropDownListGroupBy.Items.Add("Arrows")
        Me.RadDropDownListGroupBy.Items.Add("Currency")
        Me.RadDropDownListGroupBy.Items.Add("Greek")
        Me.RadDropDownListGroupBy.Items.Add("IPA")
        Me.RadDropDownListGroupBy.Items.Add("Latin")
        Me.RadDropDownListGroupBy.Items.Add("Mathematics")
        Me.RadDropDownListGroupBy.Items.Add("Miscellaneous")

        Me.RadDropDownListGroupBy.Text = "All Symbols"


        ' Called directly so the grid is filled whether or not setting Text above raised
        ' SelectedIndexChanged.
        Call Me.SetCharacters()

    End Sub

    ''' <summary>
    ''' Clears every cell first so a shorter set leaves no characters from the previous one behind.
    ''' Then it fills cells in row-major order, one character each. For example, the six Arrows
    ''' characters go into the first six cells and the rest stay blank. Characters beyond the last
    ''' cell are dropped.
    ''' </summary>
    Private Sub DisplayChars(ByVal strChars As String)
        Dim intCount As Integer

        For Each rowInfo As GridViewDataRowInfo In RadGridView1.Rows
            For Each cellInfo As GridViewCellInfo In rowInfo.Cells
                cellInfo.Value = String.Empty
            Next
        Next

        For Each rowInfo As GridViewDataRowInfo In RadGridView1.Rows
            For Each cellInfo As GridViewCellInfo In rowInfo.Cells
                If (intCount < strChars.Length) Then
                    cellInfo.Value = strChars.Substring(intCount, 1)
                    intCount = intCount + 1
                End If
            Next
        Next

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadButtonOk.Click
        ' Only OK updates Symbols; closing the dialog any other way leaves the previous value.
        Me.Symbols = RadTextBoxSelection.Text          ' The string variable for an insert character.
    End Sub


    Private Sub SetCharacters()
        Dim strChars As String = String.Empty

        ' An unmatched text leaves strChars empty, so DisplayChars just blanks the grid.
        Select Case Me.RadDropDownListGroupBy.Text
            Case "All Symbols"
                strChars = "¼½¾⅓⅔⅛⅜⅝⅞¹²³﴾﴿+−±×÷∕√<>≤≥≈=≠≡∞∂∆∏∑∩∟∫№℮°←↑→↓↔↕$¢£¤¥₣₤₧₪₫€ΈΉΊΌΎΏΓΔΘΛΞΠαβγδεζηθλμξπρςσφχψωϊϋόύώΣΦΨΩΪΫάέήίΰ" & _
                    "ɑɒæɔðʤəɛɜɪŋθɹʃʧʊʌʒˈˌːÀÂÄÇÈÉÊËÎÏÔŒÙÛÜàâäçèéêëîïôœùûüÿÿ¡µ¶«»‹›¿‰⌂▲►▼◄◊☺☻☼♠♣♥♦♪♫□"
            Case "Arrows"
                strChars = "←↑→↓↔↕"
            Case "Currency"
                strChars = "$¢£¤¥₣₤₧₪₫€"
            Case "Greek"
                strChars = "ΈΉΊΌΎΏΓΔΘΛΞΠαβγδεζηθλμξπρςσφχψωϊϋόύώΣΦΨΩΪΫάέήίΰ"
            Case "IPA"
                strChars = "ɑɒæɔðʤəɛɜɪŋθɹʃʧʊʌʒˈˌː"
            Case "Latin"
                strChars = "ÀÂÄÇÈÉÊËÎÏÔŒÙÛÜàâäçèéêëîïôœùûüÿÿ"
            Case "Mathematics"
                strChars = "¼½¾⅓⅔⅛⅜⅝⅞¹²³﴾﴿+−±×÷∕√<>≤≥≈=≠≡∞∂∆∏∑∩∟∫№℮°"
            Case "Miscellaneous"
                strChars = "¡µ¶«»‹›¿‰⌂▲►▼◄◊☺☻☼♠♣♥♦♪♫□"
        End Select

        Call DisplayChars(strChars)

    End Sub

    Private Sub cboCharacterSets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadDropDownListGroupBy.SelectedIndexChanged
        Call Me.SetCharacters()
    End Sub

    Private Sub RadGridView1_ViewRowFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.RowFormattingEventArgs) Handles RadGridView1.ViewRowFormatting
        e.RowElement.RowInfo.MinHeight = 30
    End Sub

    Private Sub RadGridView1_CellClick(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellClick
        Dim cell As GridCellElement = DirectCast(sender, GridCellElement)
        Dim strResult As String = CStr(cell.Value)
        ' A blank cell holds an empty string, so clicking it appends nothing.
        Me.RadTextBoxSelection.Text = Me.RadTextBoxSelection.Text & strResult
    End Sub

    Private Sub RadGridView1_ViewCellFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.CellFormattingEventArgs) Handles RadGridView1.ViewCellFormatting
        e.CellElement.Font = m_myGridCellFont
    End Sub
End Class
