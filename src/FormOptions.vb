' Loads the application's options into this dialog's controls when it opens, lets the user edit
' them, and writes them back to RadFormWorkspace.AppSettings and MyGlobalVariables in the Closing
' handler, but only when the dialog closes with DialogResult.OK. The Load handler keeps
' m_blockEventsOnLoad set while it fills the controls, so the numbering-script handlers do not
' overwrite loaded values. The reset checkboxes delete settings and exercise files from the
' application data folder before the remaining values are copied back. Three public flags are
' raised during closing when a change calls for the current item or the document to be redrawn.
Imports System.ComponentModel
Imports System.IO
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Data
Imports Telerik.WinControls


Public Class FormOptions

    ''' <summary>
    ''' Set only by the clipart browse button (on OK) and the default clipart button; Closing stores
    ''' the clipart folder only when this is True, so an untouched clipart box is never written
    ''' back.
    ''' </summary>
    Private m_clipartFolderHasChanged As Boolean
    ''' <summary>
    ''' Starts True and is cleared as the last step of Load. While it is True, the numbering-script
    ''' selection handler and SaveCustomScripts return at once, so setting the dropdown text during
    ''' Load neither replaces the saved letters with a preset alphabet nor writes to a custom slot.
    ''' </summary>
    Private m_blockEventsOnLoad As Boolean = True
    ''' <summary>
    ''' Raised in Closing when the right-to-left setting, the text processing mode, or the numbering
    ''' script letters or language change, and also by SaveCustomScripts when a custom slot's
    ''' letters differ.
    ''' </summary>
    Private _documentRefreshRequired As Boolean
    ''' <summary>
    ''' Raised only together with DocumentRefreshRequired, when the right-to-left setting or the
    ''' text processing mode actually changes.
    ''' </summary>
    Private _currentItemUpdateRequired As Boolean
    ''' <summary>
    ''' Raised only when the auto-spellcheck setting differs from the stored value.
    ''' </summary>
    Private _itemUpdateRequiredForAutoSpellChange As Boolean

    Public Property DocumentRefreshRequired() As Boolean
        Get
            Return Me._documentRefreshRequired
        End Get
        Set(ByVal value As Boolean)
            Me._documentRefreshRequired = value
        End Set
    End Property

    Public Property CurrentItemUpdateRequired() As Boolean
        Get
            Return Me._currentItemUpdateRequired
        End Get
        Set(ByVal value As Boolean)
            Me._currentItemUpdateRequired = value
        End Set
    End Property

    Public Property ItemUpdateRequiredForAutoSpellChange() As Boolean
        Get
            Return Me._itemUpdateRequiredForAutoSpellChange
        End Get
        Set(ByVal value As Boolean)
            Me._itemUpdateRequiredForAutoSpellChange = value
        End Set
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Dim MyFont As System.Drawing.Font = System.Drawing.SystemFonts.MessageBoxFont
        ' Runs after InitializeComponent, so these fonts replace whatever the designer assigned:
        ' the body uses the system message box font at 9 points, the section titles use it at
        ' 11.25, and the numbering script box uses it at 9.75.
        Me.Font = New Font(MyFont.Name, 9.0, MyFont.Style)
        LabelTitle1.Font = New Font(MyFont.Name, 11.25, MyFont.Style)
        LabelTitle2.Font = New Font(MyFont.Name, 11.25, MyFont.Style)
        LabelTitle3.Font = New Font(MyFont.Name, 11.25, MyFont.Style)
        LabelTitle4.Font = New Font(MyFont.Name, 11.25, MyFont.Style)
        LabelTitle5.Font = New Font(MyFont.Name, 11.25, MyFont.Style)
        LabelTitle6.Font = New Font(MyFont.Name, 11.25, MyFont.Style)
        LabelTitle7.Font = New Font(MyFont.Name, 11.25, MyFont.Style)
        LabelTitle8.Font = New Font(MyFont.Name, 11.25, MyFont.Style)
        RadLabelTitle9.Font = New Font(MyFont.Name, 11.25, MyFont.Style)
        RadLabelTitle10.Font = New Font(MyFont.Name, 11.25, MyFont.Style)
        RadLabelTitle11.Font = New Font(MyFont.Name, 11.25, MyFont.Style)
        CType(RadTextBoxNumberingScript, RadTextBoxBase).Font = New Font(MyFont.Name, 9.75, MyFont.Style)

    End Sub

    ''' <summary>
    ''' The help file path is formed by appending RadFormWorkspace.HelpFile directly to
    ''' Application.StartupPath, with no separator added, so HelpFile must begin with its own path
    ''' separator.
    ''' </summary>
    Private Sub FormOptions_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.HelpButtonClicked

        'stop the normal event passing.
        e.Cancel = True

        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & RadFormWorkspace.HelpFile, "ProgramOptions.htm")
    End Sub


    ''' <summary>
    ''' F1 opens the same help topic as the title-bar help button.
    ''' </summary>
    Private Sub FormOptions_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & RadFormWorkspace.HelpFile, "ProgramOptions.htm")

    End Sub

    Private Sub FormOptions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The item order is the stored value: SaveReminder is an index, where 0 is no reminder and
        ' 1 to 3 are 5, 10 and 15 minutes. Closing writes SelectedIndex back and passes it to
        ' SetSaveReminderInterval, so reordering or inserting items changes the meaning of saved
        ' settings.
        RadDropDownListBackupInterval.Items.Add("No Reminder")
        RadDropDownListBackupInterval.Items.Add("5 Minutes")
        RadDropDownListBackupInterval.Items.Add("10 Minutes")
        RadDropDownListBackupInterval.Items.Add("15 Minutes")

        RadDropDownListBackupInterval.SelectedIndex = RadFormWorkspace.AppSettings.SaveReminder

        ' These names must stay in the same order as the cases in ApplyTheme. Index 0 (Ocean) maps
        ' to Fluent, and index 6 (Fog) maps to FluentFog2.
        RadDropDownListThemes.Items.Add("Ocean")
        RadDropDownListThemes.Items.Add("Marine")
        RadDropDownListThemes.Items.Add("Shamrock")
        RadDropDownListThemes.Items.Add("Plum")
        RadDropDownListThemes.Items.Add("Pumpkin")
        RadDropDownListThemes.Items.Add("Stone")
        RadDropDownListThemes.Items.Add("Fog")

        ' The theme handler is not gated by m_blockEventsOnLoad, so if this assignment changes the
        ' index, ApplyTheme runs and paints the preview panels during Load.
        RadDropDownListThemes.SelectedIndex = RadFormWorkspace.AppSettings.CurrentTheme
        RadDropDownListThemes.DropDownHeight = 126

        ' No items are added to this dropdown here. The stored schedule is used directly as an
        ' index, and Closing saves SelectedIndex back the same way.
        RadDropDownListUpdates.SelectedIndex = RadFormWorkspace.AppSettings.CheckForUpdatesSchedule
        RadCheckBoxOnlyAlertIfUpdate.Checked = RadFormWorkspace.AppSettings.AlertOnlyIfUpdateAvailable

        CheckBoxAutoCheck.Checked = RadFormWorkspace.AppSettings.AutoSpellcheck

        ' Binds the dictionary list before the rest of the form is filled. Closing later saves
        ' whatever text the dropdown shows.
        LoadDictionaries()

        ' Each folder box also gets a tooltip holding the same path, so a path too long for the
        ' box can still be read.
        RadTextBoxDocuments.Text = FileUtilities.AcquireTestsFolder(True)
        ToolTip1.SetToolTip(RadTextBoxDocuments, RadTextBoxDocuments.Text)

        RadTextBoxExport.Text = FileUtilities.AcquireExportFolder(True)
        ToolTip1.SetToolTip(RadTextBoxExport, RadTextBoxExport.Text)

        RadTextBoxTemplates.Text = FileUtilities.AcquireTemplatesFolder(True)
        ToolTip1.SetToolTip(RadTextBoxTemplates, RadTextBoxTemplates.Text)

        RadTextBoxReports.Text = FileUtilities.AcquireReportFolder(True)
        ToolTip1.SetToolTip(RadTextBoxReports, RadTextBoxReports.Text)

        ' The clipart box is filled only when a non-blank folder comes back. Otherwise it keeps
        ' its existing text.
        Dim clipartFolder = FileUtilities.AcquireClipartFolder()
        If clipartFolder.Trim <> String.Empty Then
            RadTextBoxClipart.Text = clipartFolder
            ToolTip1.SetToolTip(RadTextBoxClipart, RadTextBoxClipart.Text)
        End If

        ' The resolution is set through Text rather than by index, so it works by matching the
        ' stored string.
        RadDropDownListResolution.Text = RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageResolution
        NumericUpDefaultSize.Value = RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageImportSize
        CheckBoxApplyResToSaved.Checked = RadFormWorkspace.AppSettings.MyPictureEditorSettings.ApplyDefaultImageResolutionToSaved

        ' The last three entries, Custom 1 to Custom 3, are matched by their exact text in the
        ' selection handler and in SaveCustomScripts, so renaming them breaks both.
        RadDropDownListNumberingScript.Items.Add("English")
        RadDropDownListNumberingScript.Items.Add("French")
        RadDropDownListNumberingScript.Items.Add("Spanish")
        RadDropDownListNumberingScript.Items.Add("German")
        RadDropDownListNumberingScript.Items.Add("Italian")
        RadDropDownListNumberingScript.Items.Add("Danish")
        RadDropDownListNumberingScript.Items.Add("Swedish")
        RadDropDownListNumberingScript.Items.Add("Portuguese")
        RadDropDownListNumberingScript.Items.Add("Dutch")
        RadDropDownListNumberingScript.Items.Add("Finnish")
        RadDropDownListNumberingScript.Items.Add("Greek")
        RadDropDownListNumberingScript.Items.Add("Bulgarian")
        RadDropDownListNumberingScript.Items.Add("Hebrew")
        RadDropDownListNumberingScript.Items.Add("Custom 1")
        RadDropDownListNumberingScript.Items.Add("Custom 2")
        RadDropDownListNumberingScript.Items.Add("Custom 3")

        ' Setting Text selects the matching entry and may raise SelectedIndexChanged. Because
        ' m_blockEventsOnLoad is still True, that handler returns, and the next line can load the
        ' saved letters instead of the preset alphabet.
        RadDropDownListNumberingScript.Text = RadFormWorkspace.AppSettings.MyLanguageScripts.CurrentNumberingScript.Language
        RadTextBoxNumberingScript.Text = RadFormWorkspace.AppSettings.MyLanguageScripts.CurrentNumberingScript.Letters

        RadCheckBoxUseRtl.Checked = MyGlobalVariables.IsRightToLeft

        ' Only the values 0 to 2 check a radio button. Any other value leaves all three unchecked,
        ' and Closing then treats that state as mode 0 through its Case Else.
        Select Case MyGlobalVariables.AlternateTextProcessing
            Case 0
                RadRadioButtonAlternate0.IsChecked = True
            Case 1
                RadRadioButtonAlternate1.IsChecked = True
            Case 2
                RadRadioButtonAlternate2.IsChecked = True
        End Select

        RadCheckBoxAutoReferences.Checked = RadFormWorkspace.AppSettings.AutoReferenceSelection

        PrepareButtonsAndLabels()

        ' Cleared last, so that user changes from this point on run the numbering-script handlers
        ' normally.
        m_blockEventsOnLoad = False

    End Sub

    Private Sub FormOptions_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing


        ' Every write below happens only on OK. The one exception is SaveCustomScripts, which the
        ' textbox Leave handler can already have run, so those custom letters are stored even if
        ' the dialog is cancelled.
        If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then

            ' The Finally block restores the cursor even if a reset or save throws. An exception
            ' still propagates out of Closing.
            Try
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                ' The resets run before the settings are copied back. After ResetApplication
                ' deletes the settings file and sets BlockSaveAppSettings, the in-memory
                ' AppSettings below are still updated.
                If CheckBoxResetApplication.Checked Then
                    ResetApplication()
                End If

                If RadCheckBoxResetPositionSize.Checked Then
                    ResetPositionSize()
                End If

                If CheckBoxResetExerciseSets.Checked Then
                    ResetExerciseSets()
                End If

                If CheckBoxResetMessages.Checked Then
                    RadFormWorkspace.AppSettings.MyInfoPops.ResetInfoPops()
                End If

                ' The global, the stored setting and both refresh flags change only when the
                ' checkbox differs from the current global value.
                If Not RadCheckBoxUseRtl.Checked = MyGlobalVariables.IsRightToLeft Then
                    MyGlobalVariables.IsRightToLeft = RadCheckBoxUseRtl.Checked
                    RadFormWorkspace.AppSettings.RtlLayout = RadCheckBoxUseRtl.Checked
                    Me.CurrentItemUpdateRequired = True
                    Me.DocumentRefreshRequired = True
                End If

                ' Select Case True takes the first checked radio button. When neither Alternate1
                ' nor Alternate2 is checked, the mode becomes 0, which includes the case where no
                ' button is checked at all.
                Select Case True
                    Case RadRadioButtonAlternate1.IsChecked
                        If MyGlobalVariables.AlternateTextProcessing <> 1 Then
                            MyGlobalVariables.AlternateTextProcessing = 1
                            RadFormWorkspace.AppSettings.AlternateTextProcessing = 1
                            Me.CurrentItemUpdateRequired = True
                            Me.DocumentRefreshRequired = True
                        End If
                    Case RadRadioButtonAlternate2.IsChecked
                        If MyGlobalVariables.AlternateTextProcessing <> 2 Then
                            MyGlobalVariables.AlternateTextProcessing = 2
                            RadFormWorkspace.AppSettings.AlternateTextProcessing = 2
                            Me.CurrentItemUpdateRequired = True
                            Me.DocumentRefreshRequired = True
                        End If
                    Case Else
                        If MyGlobalVariables.AlternateTextProcessing <> 0 Then
                            MyGlobalVariables.AlternateTextProcessing = 0
                            RadFormWorkspace.AppSettings.AlternateTextProcessing = 0
                            Me.CurrentItemUpdateRequired = True
                            Me.DocumentRefreshRequired = True
                        End If
                End Select

                ' Written on every OK, whether or not the interval changed.
                RadFormWorkspace.AppSettings.SaveReminder = RadDropDownListBackupInterval.SelectedIndex
                RadFormWorkspace.SetSaveReminderInterval(RadDropDownListBackupInterval.SelectedIndex)

                If RadFormWorkspace.AppSettings.AutoSpellcheck <> CheckBoxAutoCheck.Checked Then
                    RadFormWorkspace.AppSettings.AutoSpellcheck = CheckBoxAutoCheck.Checked
                    Me.ItemUpdateRequiredForAutoSpellChange = True
                End If

                ' The dictionary name is saved and the spellchecker reloaded on every OK, even
                ' when the selection is unchanged.
                RadFormWorkspace.AppSettings.SpellingDictionaryName = RadDropDownListDictionaries.Text
                RadFormWorkspace.LoadSpellchecker()


                ' A folder is saved only when the box is non-blank and the directory exists.
                ' Otherwise the previous folder stays in effect with no message. The existence
                ' check uses the untrimmed text.
                If RadTextBoxDocuments.Text.Trim <> String.Empty Then
                    If System.IO.Directory.Exists(RadTextBoxDocuments.Text) Then
                        RadFormWorkspace.AppSettings.MyDefaultFolders.TestsFolder = RadTextBoxDocuments.Text
                    End If
                End If

                ' Unlike the other folders, the existence check here uses the trimmed text, while
                ' the untrimmed text is what gets stored. RadFormWorkspace.ClipartFolderHasChanged
                ' is raised only when the folder is actually saved.
                If m_clipartFolderHasChanged Then
                    If RadTextBoxClipart.Text.Trim <> String.Empty Then
                        If System.IO.Directory.Exists(RadTextBoxClipart.Text.Trim) Then
                            RadFormWorkspace.AppSettings.MyDefaultFolders.ClipartFolder = RadTextBoxClipart.Text
                            RadFormWorkspace.ClipartFolderHasChanged = True
                        End If
                    End If
                End If

                If RadTextBoxTemplates.Text.Trim <> String.Empty Then
                    If System.IO.Directory.Exists(RadTextBoxTemplates.Text) Then
                        RadFormWorkspace.AppSettings.MyDefaultFolders.TemplatesFolder = RadTextBoxTemplates.Text
                    End If
                End If

                If RadTextBoxExport.Text.Trim <> String.Empty Then
                    If System.IO.Directory.Exists(RadTextBoxExport.Text) Then
                        RadFormWorkspace.AppSettings.MyDefaultFolders.ExportFolder = RadTextBoxExport.Text
                    End If
                End If

                If RadTextBoxReports.Text.Trim <> String.Empty Then
                    If System.IO.Directory.Exists(RadTextBoxReports.Text) Then
                        RadFormWorkspace.AppSettings.MyDefaultFolders.ReportFolder = RadTextBoxReports.Text
                    End If
                End If

                ' Only here does the theme choice reach the settings. Until then, ApplyTheme has
                ' changed just the preview panels.
                RadFormWorkspace.AppSettings.CurrentTheme = RadDropDownListThemes.SelectedIndex

                RadFormWorkspace.AppSettings.CheckForUpdatesSchedule = RadDropDownListUpdates.SelectedIndex
                RadFormWorkspace.AppSettings.AlertOnlyIfUpdateAvailable = RadCheckBoxOnlyAlertIfUpdate.Checked

                RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageResolution = RadDropDownListResolution.Text
                ' Convert.ToInt32 on a Decimal rounds half to even, so 2.5 becomes 2 and 3.5
                ' becomes 4.
                RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageImportSize = Convert.ToInt32(NumericUpDefaultSize.Value)
                RadFormWorkspace.AppSettings.MyPictureEditorSettings.ApplyDefaultImageResolutionToSaved = CheckBoxApplyResToSaved.Checked

                ' Runs first, so that a custom script edited without the textbox losing focus is
                ' still stored.
                SaveCustomScripts()

                ' The comparison uses the trimmed text before it is lowercased. For example,
                ' typing "ABC" when "abc" is stored raises DocumentRefreshRequired, even though
                ' the stored result is the same.
                If RadFormWorkspace.AppSettings.MyLanguageScripts.CurrentNumberingScript.Letters <> RadTextBoxNumberingScript.Text.Trim Then DocumentRefreshRequired = True
                If RadFormWorkspace.AppSettings.MyLanguageScripts.CurrentNumberingScript.Language <> RadDropDownListNumberingScript.Text Then DocumentRefreshRequired = True
                ' A blank box falls back to the 26-letter Latin alphabet instead of storing an
                ' empty script.
                If RadTextBoxNumberingScript.Text.Trim = String.Empty Then
                    RadFormWorkspace.AppSettings.MyLanguageScripts.CurrentNumberingScript.Letters = "abcdefghijklmnopqrstuvwxyz"
                Else
                    RadFormWorkspace.AppSettings.MyLanguageScripts.CurrentNumberingScript.Letters = RadTextBoxNumberingScript.Text.Trim.ToLower(System.Globalization.CultureInfo.CurrentCulture)
                End If
                RadFormWorkspace.AppSettings.MyLanguageScripts.CurrentNumberingScript.Language = RadDropDownListNumberingScript.Text

                RadFormWorkspace.AppSettings.AutoReferenceSelection = RadCheckBoxAutoReferences.Checked

            Finally
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Called once, at the end of Load.
    ''' </summary>
    Private Sub PrepareButtonsAndLabels()
        AddScreenTipsAndShortcuts()
        GetScaledImages()
    End Sub

    ''' <summary>
    ''' Builds a screen tip for the alternate text processing label that describes the three modes
    ''' (0 Primary, 1 Alternate I, 2 Alternate II), matching the radio buttons read in Closing.
    ''' </summary>
    Private Sub AddScreenTipsAndShortcuts()
        Dim altScreenTip As RadOffice2007ScreenTipElement = Nothing

        altScreenTip = New RadOffice2007ScreenTipElement

        altScreenTip.CaptionLabel.Text = "Alternate Text Processing"
        altScreenTip.MainTextLabel.Text = "Alternate text processing may be required for some languages. Some experimentation may be required to find the best fit. The options are:" & vbNewLine & vbNewLine & _
            "Primary: This is the default setting and works well for most languages. The processing engine is character based." & vbNewLine & vbNewLine & _
            "Alternate I: The first alternate text processing engine is word based. " & _
            "As a result it does not allow for font changes on a per character basis. It can, though, handle multi-language situations such as English text with words or phrases in a RTL language. The Fill-in-the-Blanks question type is not currently functional." & vbNewLine & vbNewLine & _
            "Alternate II: The second alternate text processing engine is line based. As a result it does not allow for font changes on a per character or per word basis. Use this option if the primary or alternate I options do not provide satisfactory results. The Fill-in-the-Blanks question type is not currently functional."

        RadExtensions.PrepareRadScreenTip(altScreenTip, Me.Font)

        RadLabelAlternateTextProcessing.LabelElement.ScreenTip = altScreenTip

    End Sub

    Private Sub GetScaledImages()

    End Sub

    ''' <summary>
    ''' Binds the available dictionaries as the data source. The saved dictionary is selected only
    ''' if IsValidDictionary accepts it; otherwise the dropdown keeps the selection the binding
    ''' gives it.
    ''' </summary>
    Sub LoadDictionaries()
        Dim dictionaries As ArrayList = SpellingUtilities.GetAvailableSpellCheckDictionaries
        RadDropDownListDictionaries.DataSource = dictionaries

        If SpellingUtilities.IsValidDictionary(RadFormWorkspace.AppSettings.SpellingDictionaryName) Then
            RadDropDownListDictionaries.Text = RadFormWorkspace.AppSettings.SpellingDictionaryName
        End If

    End Sub

    ''' <summary>
    ''' Deletes appsettings.xml from the application data folder if it exists, then sets
    ''' BlockSaveAppSettings. The flag is set even when the file was already absent.
    ''' </summary>
    Private Shared Sub ResetApplication()
        Dim appFile As String = String.Empty
        appFile = FileUtilities.AcquireApplicationDataFolder(False) + "\appsettings.xml"

        If File.Exists(appFile) Then
            System.IO.File.Delete(appFile)
        End If
        RadFormWorkspace.BlockSaveAppSettings = True
    End Sub

    ''' <summary>
    ''' Same pattern as ResetApplication, applied to positionsizesettings.xml, and it also sets
    ''' BlockSaveAppSettings.
    ''' </summary>
    Private Shared Sub ResetPositionSize()
        Dim appFile As String = String.Empty
        appFile = FileUtilities.AcquireApplicationDataFolder(False) + "\positionsizesettings.xml"

        If File.Exists(appFile) Then
            System.IO.File.Delete(appFile)
        End If
        RadFormWorkspace.BlockSaveAppSettings = True
    End Sub

    ''' <summary>
    ''' Deletes exercise files from the application data folder. If listing the folder raises a
    ''' security, null-argument or directory-not-found exception, the method returns having deleted
    ''' nothing. Exceptions from the individual Delete calls are not caught.
    ''' </summary>
    Private Shared Sub ResetExerciseSets()
        Dim syllabusFolder As New DirectoryInfo(FileUtilities.AcquireApplicationDataFolder(False))

        Dim syllabusFiles() As FileInfo

        Try
            syllabusFiles = syllabusFolder.GetFiles()
        Catch excSecurity As System.Security.SecurityException
            Exit Sub
        Catch excArgument As System.ArgumentNullException
            Exit Sub
        Catch excPathNotFound As System.IO.DirectoryNotFoundException
            Exit Sub
        End Try

        Dim excerciseFile As FileInfo
        For Each excerciseFile In syllabusFiles
            ' The extension and name comparisons are case-sensitive, so a file ending in ".XML" is
            ' kept. Every other .xml file is removed, and that includes positionsizesettings.xml.
            ' And evaluates both sides.
            If excerciseFile.Extension = ".xml" And excerciseFile.Name <> "appsettings.xml" Then
                excerciseFile.Delete()
            End If
        Next excerciseFile
    End Sub

    ''' <summary>
    ''' Changes only the preview colours. The theme index is saved in Closing, on OK.
    ''' </summary>
    Private Sub RadDropDownListThemes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As PositionChangedEventArgs) Handles RadDropDownListThemes.SelectedIndexChanged

        ApplyTheme(RadDropDownListThemes.SelectedIndex)

    End Sub

    ''' <summary>
    ''' Expects an index from 0 to 6, matching the order of the theme dropdown. Any other value
    ''' leaves MyTheme2 as Nothing before FindRepository is called on it.
    ''' </summary>
    Private Sub ApplyTheme(ByVal myTheme As Integer)

        Dim MyTheme2 As Theme = Nothing

        Select Case myTheme
            Case 0
                MyTheme2 = ThemeResolutionService.GetTheme("Fluent")
            Case 1
                MyTheme2 = ThemeResolutionService.GetTheme("FluentBlue")
            Case 2
                MyTheme2 = ThemeResolutionService.GetTheme("FluentGreen")
            Case 3
                MyTheme2 = ThemeResolutionService.GetTheme("FluentPurple")
            Case 4
                MyTheme2 = ThemeResolutionService.GetTheme("FluentOrange")
            Case 5
                MyTheme2 = ThemeResolutionService.GetTheme("FluentStone")
            Case 6
                MyTheme2 = ThemeResolutionService.GetTheme("FluentFog2")
        End Select

        Dim myColor As StyleRepository = Nothing

        ' The second preview panel takes the back colour of the AccentPressedFill repository, and
        ' the first takes the fore colour of AccentHoverForeColor.
        myColor = MyTheme2.FindRepository("AccentPressedFill")
        PanelThemePreview2.BackColor = Utilities.GetThemeRepositoryBackColor(myColor)

        myColor = MyTheme2.FindRepository("AccentHoverForeColor")
        PanelThemePreview1.BackColor = Utilities.GetThemeRepositoryForeColor(myColor)

    End Sub

    ''' <summary>
    ''' Fills the textbox with a preset alphabet for the chosen language, or with the stored letters
    ''' for a custom slot. The textbox is not saved here; Closing compares and stores it.
    ''' </summary>
    Private Sub RadDropDownListNumberingScript_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As PositionChangedEventArgs) Handles RadDropDownListNumberingScript.SelectedIndexChanged

        If m_blockEventsOnLoad Then Exit Sub

        ' Forces left-to-right for every selection, including Hebrew.
        RadTextBoxNumberingScript.RightToLeft = RightToLeft.No

        Select Case RadDropDownListNumberingScript.Text
            Case "English"
                RadTextBoxNumberingScript.Text = "abcdefghijklmnopqrstuvwxyz"
            Case "French"
                RadTextBoxNumberingScript.Text = "abcdefghijklmnopqrstuvwxyz"
            Case "Spanish"
                RadTextBoxNumberingScript.Text = "abcdefghijklmnñopqrstuvwxyz"
            Case "German"
                RadTextBoxNumberingScript.Text = "abcdefghijklmnopqrstuvwxyz"
            Case "Italian"
                ' Presets can omit letters. The Italian set has 21 letters (no j, k, w, x or y),
                ' and the Portuguese set has 23.
                RadTextBoxNumberingScript.Text = "abcdefghilmnopqrstuvz"
            Case "Danish"
                RadTextBoxNumberingScript.Text = "abcdefghijklmnopqrstuvwxyzæøå"
            Case "Swedish"
                RadTextBoxNumberingScript.Text = "abcdefghijklmnopqrstuvwxyzåäö"
            Case "Portuguese"
                RadTextBoxNumberingScript.Text = "abcdefghijlmnopqrstuvxz"
            Case "Dutch"
                RadTextBoxNumberingScript.Text = "abcdefghijklmnopqrstuvwxyz"
            Case "Finnish"
                RadTextBoxNumberingScript.Text = "abcdefghijklmnopqrstuvwxyzåäö"
            Case "Greek"
                RadTextBoxNumberingScript.Text = "αβγδεζηθικλμνξοπρστυφχψω"
            Case "Bulgarian"
                RadTextBoxNumberingScript.Text = "абвгдежзийклмнопрстуфхцчшщъьюя"
            Case "Hebrew"
                RadTextBoxNumberingScript.Text = "אבגדהוזחטיכלמנסעפצקרשת"
            Case "Custom 1"
                ' The custom entries show the letters already stored for that slot, which
                ' SaveCustomScripts may have updated earlier in this session.
                RadTextBoxNumberingScript.Text = RadFormWorkspace.AppSettings.MyLanguageScripts.CustomNumberingScript1.Letters
            Case "Custom 2"
                RadTextBoxNumberingScript.Text = RadFormWorkspace.AppSettings.MyLanguageScripts.CustomNumberingScript2.Letters
            Case "Custom 3"
                RadTextBoxNumberingScript.Text = RadFormWorkspace.AppSettings.MyLanguageScripts.CustomNumberingScript3.Letters
        End Select

    End Sub

    ''' <summary>
    ''' Commits edits to the selected custom slot whenever focus leaves the box. This writes to
    ''' AppSettings immediately, before OK or Cancel.
    ''' </summary>
    Private Sub RadTextBoxNumberingScript_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadTextBoxNumberingScript.Leave

        SaveCustomScripts()

    End Sub

    ''' <summary>
    ''' Writes only to the slot whose name is selected, and does nothing for preset languages. The
    ''' stored letters are trimmed and lowercased in the current culture, while the refresh check
    ''' compares against the trimmed text before lowercasing.
    ''' </summary>
    Private Sub SaveCustomScripts()
        If m_blockEventsOnLoad Then Exit Sub

        If RadDropDownListNumberingScript.Text = "Custom 1" Then
            If RadFormWorkspace.AppSettings.MyLanguageScripts.CustomNumberingScript1.Letters <> RadTextBoxNumberingScript.Text.Trim Then DocumentRefreshRequired = True
            RadFormWorkspace.AppSettings.MyLanguageScripts.CustomNumberingScript1.Letters = RadTextBoxNumberingScript.Text.Trim.ToLower(System.Globalization.CultureInfo.CurrentCulture)
        End If
        If RadDropDownListNumberingScript.Text = "Custom 2" Then
            If RadFormWorkspace.AppSettings.MyLanguageScripts.CustomNumberingScript2.Letters <> RadTextBoxNumberingScript.Text.Trim Then DocumentRefreshRequired = True
            RadFormWorkspace.AppSettings.MyLanguageScripts.CustomNumberingScript2.Letters = RadTextBoxNumberingScript.Text.Trim.ToLower(System.Globalization.CultureInfo.CurrentCulture)
        End If
        If RadDropDownListNumberingScript.Text = "Custom 3" Then
            If RadFormWorkspace.AppSettings.MyLanguageScripts.CustomNumberingScript3.Letters <> RadTextBoxNumberingScript.Text.Trim Then DocumentRefreshRequired = True
            RadFormWorkspace.AppSettings.MyLanguageScripts.CustomNumberingScript3.Letters = RadTextBoxNumberingScript.Text.Trim.ToLower(System.Globalization.CultureInfo.CurrentCulture)
        End If

    End Sub

    ''' <summary>
    ''' The browser starts at the current box text, and only OK changes the box. Whether the folder
    ''' exists is checked later, in Closing.
    ''' </summary>
    Private Sub MyRadButtonDocuments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyRadButtonDocuments.Click
        Using objDlg As New System.Windows.Forms.FolderBrowserDialog()
            objDlg.SelectedPath = RadTextBoxDocuments.Text

            If objDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                RadTextBoxDocuments.Text = objDlg.SelectedPath
                ToolTip1.SetToolTip(RadTextBoxDocuments, RadTextBoxDocuments.Text)
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Acts immediately rather than waiting for OK, so cancelling the dialog does not undo it.
    ''' </summary>
    Private Sub MyRadButtonReplaceSamples_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyRadButtonReplaceSamples.Click

        FileUtilities.RefreshTestsFolder(True)

    End Sub

    ''' <summary>
    ''' Besides updating the box, this sets m_clipartFolderHasChanged, without which Closing ignores
    ''' the clipart box.
    ''' </summary>
    Private Sub MyRadButtonClipart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyRadButtonClipart.Click

        Using objDlg As New System.Windows.Forms.FolderBrowserDialog()
            objDlg.SelectedPath = RadTextBoxClipart.Text
            If objDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                RadTextBoxClipart.Text = objDlg.SelectedPath
                ToolTip1.SetToolTip(RadTextBoxClipart, RadTextBoxClipart.Text)
                m_clipartFolderHasChanged = True
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Restores the folder from AcquireOriginalClipartFolder and sets the change flag, so Closing
    ''' saves it if it exists.
    ''' </summary>
    Private Sub MyRadButtonDefaultClipart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyRadButtonDefaultClipart.Click

        RadTextBoxClipart.Text = FileUtilities.AcquireOriginalClipartFolder()
        ToolTip1.SetToolTip(RadTextBoxClipart, RadTextBoxClipart.Text)

        Me.m_clipartFolderHasChanged = True

    End Sub

    ''' <summary>
    ''' Same browse pattern as the documents folder. Closing saves the result only if the folder
    ''' exists.
    ''' </summary>
    Private Sub MyRadButtonReports_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyRadButtonReports.Click
        Using objDlg As New System.Windows.Forms.FolderBrowserDialog()
            objDlg.SelectedPath = RadTextBoxReports.Text

            If objDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                RadTextBoxReports.Text = objDlg.SelectedPath
                ToolTip1.SetToolTip(RadTextBoxReports, RadTextBoxReports.Text)
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Same browse pattern. Closing saves the templates folder only when it is non-blank and
    ''' exists.
    ''' </summary>
    Private Sub MyRadButtonTemplates_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyRadButtonTemplates.Click
        Using objDlg As New System.Windows.Forms.FolderBrowserDialog()
            objDlg.SelectedPath = RadTextBoxTemplates.Text

            If objDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                RadTextBoxTemplates.Text = objDlg.SelectedPath
                ToolTip1.SetToolTip(RadTextBoxTemplates, RadTextBoxTemplates.Text)
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Same browse pattern. Closing saves the export folder only when it is non-blank and exists.
    ''' </summary>
    Private Sub MyRadButtonExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyRadButtonExport.Click
        Using objDlg As New System.Windows.Forms.FolderBrowserDialog()
            objDlg.SelectedPath = RadTextBoxExport.Text

            If objDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                RadTextBoxExport.Text = objDlg.SelectedPath
                ToolTip1.SetToolTip(RadTextBoxExport, RadTextBoxExport.Text)
            End If

        End Using
    End Sub


    Private Sub RadRadioButtonAlternate_ToggleStateChanged(ByVal sender As System.Object, ByVal args As Telerik.WinControls.UI.StateChangedEventArgs) Handles RadRadioButtonAlternate0.ToggleStateChanged, RadRadioButtonAlternate1.ToggleStateChanged, RadRadioButtonAlternate2.ToggleStateChanged


    End Sub


End Class
