''' <summary>
''' Edits the default fonts of the test's parts. The design view passes a copy in
''' CurrentDefaultFonts and, on OK, takes NewDefaultFonts as the new defaults and applies to every
''' item the parts of each font marked here: face, size, style and colour. The marks are this
''' dialog's own: each font starts with none, and choosing a font or colour that differs marks
''' what differs. ApplyTo names each font as the items expect it ("Questions", "Elements",
''' "Tables", ...).
''' </summary>
Public Class FormGlobalFont

    Private m_fonts As DefaultFonts
    Private m_fontInfos As New List(Of FontInfo)
    Private m_loading As Boolean

    Public Property CurrentDefaultFonts As DefaultFonts
        Get
            Return m_fonts
        End Get
        Set(value As DefaultFonts)
            m_fonts = value
        End Set
    End Property

    Public ReadOnly Property NewDefaultFonts As DefaultFonts
        Get
            Return m_fonts
        End Get
    End Property

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        Dim messageFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(messageFont.Name, 9.0!, messageFont.Style)
    End Sub

    Private Sub FormGlobalFont_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The list shows the parts in the order of DefaultFonts, each under its ApplyTo name.
        Dim parts As New List(Of KeyValuePair(Of String, FontInfo)) From {
            New KeyValuePair(Of String, FontInfo)("DocumentNumbering", m_fonts.DocumentNumbering),
            New KeyValuePair(Of String, FontInfo)("AnswerSheetNumbering", m_fonts.AnswerSheetNumbering),
            New KeyValuePair(Of String, FontInfo)("Marks", m_fonts.Marks),
            New KeyValuePair(Of String, FontInfo)("Questions", m_fonts.Questions),
            New KeyValuePair(Of String, FontInfo)("Elements", m_fonts.Elements),
            New KeyValuePair(Of String, FontInfo)("Instructions", m_fonts.Instructions),
            New KeyValuePair(Of String, FontInfo)("SectionTitles", m_fonts.SectionTitles),
            New KeyValuePair(Of String, FontInfo)("PictureCaptions", m_fonts.PictureCaptions),
            New KeyValuePair(Of String, FontInfo)("TextBlocks", m_fonts.TextBlocks),
            New KeyValuePair(Of String, FontInfo)("Tables", m_fonts.Tables),
            New KeyValuePair(Of String, FontInfo)("WordBanks", m_fonts.WordBanks)}
        For Each part As KeyValuePair(Of String, FontInfo) In parts
            part.Value.ApplyTo = part.Key
            part.Value.FontChanged = False
            part.Value.ApplyFace = False
            part.Value.ApplySize = False
            part.Value.ApplyStyle = False
            part.Value.ApplyColor = False
            m_fontInfos.Add(part.Value)
        Next
        ListBoxParts.SelectedIndex = 0
    End Sub

    Private ReadOnly Property SelectedFontInfo As FontInfo
        Get
            Return m_fontInfos(ListBoxParts.SelectedIndex)
        End Get
    End Property

    Private Sub ShowSelectedFontInfo()
        m_loading = True
        With SelectedFontInfo
            LabelSample.Font = .Font
            LabelSample.ForeColor = .Color
            LabelFont.Text = FontUtilities.GetFontPropertyString(.Font)
            CheckBoxFace.Checked = .ApplyFace
            CheckBoxSize.Checked = .ApplySize
            CheckBoxStyle.Checked = .ApplyStyle
            CheckBoxColor.Checked = .ApplyColor
        End With
        m_loading = False
    End Sub

    Private Sub ListBoxParts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxParts.SelectedIndexChanged
        If ListBoxParts.SelectedIndex >= 0 Then ShowSelectedFontInfo()
    End Sub

    Private Sub CheckBoxApply_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxFace.CheckedChanged, CheckBoxSize.CheckedChanged, CheckBoxStyle.CheckedChanged, CheckBoxColor.CheckedChanged
        If m_loading Then Exit Sub
        With SelectedFontInfo
            .ApplyFace = CheckBoxFace.Checked
            .ApplySize = CheckBoxSize.Checked
            .ApplyStyle = CheckBoxStyle.Checked
            .ApplyColor = CheckBoxColor.Checked
        End With
    End Sub

    Private Sub ButtonFont_Click(sender As Object, e As EventArgs) Handles ButtonFont.Click
        Using dialog As New FontDialog
            dialog.Font = SelectedFontInfo.Font
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                With SelectedFontInfo
                    If dialog.Font.Name <> .Font.Name Then .ApplyFace = True
                    If dialog.Font.SizeInPoints <> .Font.SizeInPoints Then .ApplySize = True
                    If dialog.Font.Style <> .Font.Style Then .ApplyStyle = True
                    .Font = CType(dialog.Font.Clone, Font)
                End With
                ShowSelectedFontInfo()
            End If
        End Using
    End Sub

    Private Sub ButtonColor_Click(sender As Object, e As EventArgs) Handles ButtonColor.Click
        Using dialog As New ColorDialog
            dialog.Color = SelectedFontInfo.Color
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                If dialog.Color.ToArgb <> SelectedFontInfo.Color.ToArgb Then SelectedFontInfo.ApplyColor = True
                SelectedFontInfo.Color = dialog.Color
                ShowSelectedFontInfo()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' FontChanged tells the numbering, marks and word banks that their font changed.
    ''' </summary>
    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        For Each info As FontInfo In m_fontInfos
            info.FontChanged = FontUtilities.HasFontChange(info)
        Next
    End Sub

End Class
