' Sets up a rich text editor form and carries it through load and close. The constructor fixes the
' form font, text direction, command bar images and dropdown heights. Load restores the saved
' window and spell-check positions and the zoom, runs the alignment, spelling, thesaurus and
' command bar setup, then starts Timer1. The timer's single tick loads MyRtf, or MyText if that
' fails, and fills the font dropdowns. Closing writes the positions and zoom back to the workspace
' settings.
Imports Keyoti.RapidSpell
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports System.ComponentModel

Partial Public Class FormTextEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True and is cleared only at the end of the Load handler, after the alignment,
    ''' spelling and command bar setup has run.
    ''' </summary>
    Private m_blockEvents As Boolean = True
    ''' <summary>
    ''' Stays True until the timer tick has loaded the text, filled both font dropdowns and reset
    ''' the Modified flag.
    ''' </summary>
    Private m_blockLoadTextEvents As Boolean = True
    Private m_currentFontName As String = "Arial"
    Private m_currentFontSize As Decimal = CDec(12)
    Private m_isInitialDropDownFont As Boolean = True
    Private m_isInitialDropDownSize As Boolean = True
    Private m_oldColor As Color = Color.Black

    Public Property AutoSpellCheck As Boolean
        Get
            Return _autoSpellCheck
        End Get
        Set(value As Boolean)
            _autoSpellCheck = value
        End Set
    End Property

    Public Property SpellCheckWordAdded As Boolean
        Get
            Return _spellCheckWordAdded
        End Get
        Set(value As Boolean)
            _spellCheckWordAdded = value
        End Set
    End Property
    Private _myRtf As String = String.Empty

    ''' <summary>
    ''' Read once, in the timer tick, and assigned to the editor's Rtf.
    ''' </summary>
    Public Property MyRtf As String
        Set(value As String)
            _myRtf = value
        End Set
        Get
            Return _myRtf
        End Get
    End Property

    Private _myText As String = String.Empty

    ''' <summary>
    ''' Used only as a fallback when assigning MyRtf to the editor throws ArgumentException.
    ''' </summary>
    Public Property MyText As String
        Set(value As String)
            _myText = value
        End Set
        Get
            Return _myText
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        Dim defaultFont = SystemFonts.MessageBoxFont
        ' Takes the name and style of the system message box font but fixes the size at 9 points.
        Me.Font = New Font(defaultFont.Name, 9, defaultFont.Style)

        AytRichTextBox1.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)

        ScaledImages.GetCommandBarScaledImages(RadCommandBar1)
        AddCommandBarOptionsScreenTipsAndShortcuts()

        ' ReSharper disable once HandlesSignatureMismatch
        AddHandler RadCommandBar1.CustomizeContextMenu.DropDownOpening, AddressOf CustomizeContextMenu_DropDownOpening
        CommandBarDropDownListFonts.DropDownHeight = 400
        CommandBarDropDownListFontSize.DropDownHeight = 200
    End Sub

    Private Sub FormTextEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ScalingUtilities.AdjustFormLocationSizeForScreen(RadFormWorkspace.MyPositionSize.TextEditorLocationSize, Me)

        ' The saved spell-check position is multiplied by the current interface scale factor, so
        ' with a factor of 1.5 a stored Left of 100 becomes 150.
        Dim leftCounter = Convert.ToInt32(RadFormWorkspace.MyPositionSize.TextEditorSpellCheckLocationSize.Left * MyGlobalVariables.CurrentInterfaceScaleFactor)
        Dim topCounter = Convert.ToInt32(RadFormWorkspace.MyPositionSize.TextEditorSpellCheckLocationSize.Top * MyGlobalVariables.CurrentInterfaceScaleFactor)
        m_spellCheckLocation = New Point(leftCounter, topCounter)
        m_textEditorZoom = RadFormWorkspace.AppSettings.TextEditorZoom


        UpdateAlignmentButtons()
        SpellingSetup()
        Thesaurus1.DialogFormProvider = New CustomThesaurusDialogProvider()
        AdjustCommandBar()

        m_blockEvents = False

        ' Loading the text is deferred to the timer tick, so it runs after Load has returned.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes the tick run only once.
        Timer1.Enabled = False

        Using New Hourglass
            AytRichTextBox1.SuspendLayout()
            Try
                ' Invalid RTF raises ArgumentException, and the plain text is loaded instead.
                AytRichTextBox1.Rtf = MyRtf
            Catch ex As ArgumentException
                AytRichTextBox1.Text = MyText
            End Try

            AytRichTextBox1.ResumeLayout()

            ' A stored zoom of 4 or less leaves the trackbar at its current value.
            If m_textEditorZoom > 4 Then
                RadTrackBar1.Value = m_textEditorZoom
            End If

            AddFontList()
            AddFontSizes()

            CommandBarDropDownListFonts.Text = AytRichTextBox1.Font.FontFamily.Name
            CommandBarDropDownListFontSize.Text = AytRichTextBox1.Font.Size
            ' Cleared after loading so that filling the editor does not count as an edit.
            AytRichTextBox1.Modified = False

            AytRichTextBox1.Focus()
            Try
                ' Selecting one character and then collapsing the selection leaves the caret at
                ' the start of the text; a range error here is ignored.
                AytRichTextBox1.Select(0, 1)
                AytRichTextBox1.Select(0, 0)
            Catch ex As ArgumentOutOfRangeException
                ' not a big deal
            End Try

            m_blockLoadTextEvents = False
        End Using
    End Sub


    Private Sub FormTextEditor_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ScalingUtilities.SaveFormLocationSize(RadFormWorkspace.MyPositionSize.TextEditorLocationSize, Me)
        ' Load multiplies by CurrentInterfaceScaleFactor, while saving uses
        ' CurrentInterfaceCounterScaleFactor; the two factors must stay paired so that a saved
        ' position reloads at the same place.
        RadFormWorkspace.MyPositionSize.TextEditorSpellCheckLocationSize.Left = Convert.ToInt32(m_spellCheckLocation.X * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
        RadFormWorkspace.MyPositionSize.TextEditorSpellCheckLocationSize.Top = Convert.ToInt32(m_spellCheckLocation.Y * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)

        RadFormWorkspace.AppSettings.TextEditorZoom = m_textEditorZoom
    End Sub
End Class
