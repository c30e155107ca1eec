' Shows the global randomization options as a dialog, backed by the shared
' AppSettings.MyRandomizeSettings object on RadFormWorkspace. Load copies every stored value into
' the radio buttons and checkboxes, then sets which dependent groups are enabled and prepares
' screen tips and scaled images. Settings are written back only in FormClosing, and only when the
' dialog result is OK, so cancelling leaves them unchanged. A one-shot timer started at the end of
' Load shows edition and info pop-ups after Load has returned. The master checkbox handlers keep
' the dependent controls enabled or disabled to match.
Option Explicit On
Option Infer Off

Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.Utilities

Public Class FormRandomize

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim f As Font = SystemFonts.MessageBoxFont
        ' Keeps the system message box font family and style but fixes the size at 9 points. This
        ' runs after InitializeComponent, so it replaces the designer font, and the screen tips
        ' built later take Me.Font as their font.
        Me.Font = New Font(f.Name, 9, f.Style)
    End Sub

    Private Sub FormDesignEditRandomize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The stored selection is an index: 0 for all items, 1 for selected items and 2 for active
        ' items. Any other stored value, such as 7, falls through to All Items. FormClosing writes
        ' back the same mapping.
        Select Case My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection

            Case 0
                RadRadioButtonAllItems.IsChecked = True
            Case 1
                RadRadioButtonSelectedItems.IsChecked = True
            Case 2
                RadRadioButtonActiveItems.IsChecked = True
            Case Else 'set to default
                RadRadioButtonAllItems.IsChecked = True
        End Select

        ' Each checkbox mirrors one settings field, and FormClosing writes the same fields back in
        ' the same pairing. A new option must be added in both places or it will never load or
        ' never be saved.
        CheckBoxRandomizeQuestions.Checked = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeQuestionPosition
        CheckBoxIncludeDesignItems.Checked = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.IncludeDesignItems
        CheckBoxRandomizeWithinGroups.Checked = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeWithinGroups
        CheckBoxRandomizeQuestionElements.Checked = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeQuestionElements
        CheckBoxChecklist.Checked = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Checklist
        CheckBoxMatching.Checked = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Matching
        CheckBoxMultipleChoice.Checked = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.MultipleChoice
        CheckBoxOrder.Checked = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Order
        CheckBoxStatements.Checked = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Statements
        RadCheckBoxIncrementVersion.Checked = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.IncrementVersionAfterRandomize
        RadCheckBoxIncrementSerialNumber.Checked = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.IncrementSerialNumberAfterRandomize

        ' These run after the checkboxes are loaded so the enabled state matches the loaded
        ' values. They are called directly because the change handlers do not fire when a loaded
        ' value equals the designer's initial state.
        EnableRandomizeElementsGroup()
        EnableRandomizeQuestionsGroup()

        PrepareButtonsAndLabels()

        ' The tick runs only after Load has returned, so the pop-ups in Timer1_Tick come after the
        ' form's initial setup.
        Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' The timer is disabled first so the tick body runs only once per showing of the form.
        Timer1.Enabled = False
        PauseForEvents(200)

        Dim editionName As String = String.Empty
        ' Select Case True takes the first flag that is True, so if several edition flags are set,
        ' Starter wins over Basic, and Basic wins over MultipleChoice. If none is set, editionName
        ' stays empty, but the condition below is then False and the name is never used.
        Select Case True
            Case MyGlobalVariables.Starter
                editionName = "Starter Edition"
            Case MyGlobalVariables.Basic
                editionName = "Basic Edition"
            Case MyGlobalVariables.MultipleChoice
                editionName = "Multiple Choice Edition"
        End Select

        ' In these editions the dialog can still be viewed and edited, but ButtonOk is disabled.
        ' The pop-up's message is built from editionName.
        If MyGlobalVariables.Starter OrElse MyGlobalVariables.Basic OrElse MyGlobalVariables.MultipleChoice Then
            ButtonOk.Enabled = False
            My.Forms.RadFormWorkspace.ShowEditionsPop("The Global Randomization dialog can be viewed for evaluation purposes in the " & editionName & " of Schoolhouse Test. However, please be aware that randomization cannot be applied to the current test. Global Randomization is fully functional in the Professional edition.",
                                                       "Global Randomization Limitation", True)
        End If

        ' The info pop appears only while the stored hide flag is False. The value ShowInfoPop
        ' returns becomes the new flag, so that return value decides whether the pop appears the
        ' next time the form opens.
        If Not My.Forms.RadFormWorkspace.AppSettings.MyInfoPops.HideGroupsRandomize Then
            My.Forms.RadFormWorkspace.AppSettings.MyInfoPops.HideGroupsRandomize = My.Forms.RadFormWorkspace.ShowInfoPop(My.Resources.Resources.TextFileGroupsRandomize, "Grouping and Randomization", False)
        End If

    End Sub

    ''' <summary>
    ''' Called once from Load, after the settings have been copied into the controls.
    ''' </summary>
    Private Sub PrepareButtonsAndLabels()

        AddScreenTipsAndShortcuts()
        GetScaledImages()

    End Sub

    ''' <summary>
    ''' A single variable is reused, but each tip is a new element, so every control gets its own
    ''' screen tip instance. PrepareRadScreenTip receives Me.Font, which gives the tips the 9-point
    ''' font set in the constructor.
    ''' </summary>
    Private Sub AddScreenTipsAndShortcuts()

        Dim ScreenTip As Telerik.WinControls.UI.RadOffice2007ScreenTipElement = Nothing

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement

        ScreenTip.CaptionLabel.Text = "Include Design Items in Randomize"
        ScreenTip.MainTextLabel.Text = "If checked, the position of design items in the test will be randomized along with the questions. If unchecked, design items will maintain their current position within the test. Generally, this option should remain unchecked." & vbCrLf & vbCrLf & "Randomization of design items within a group will be based on the randomization options for that group as set in the Begin Group item."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Me.Font)
        CheckBoxIncludeDesignItems.ButtonElement.ScreenTip = ScreenTip

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement

        ScreenTip.CaptionLabel.Text = "Randomize Within Groups"
        ScreenTip.MainTextLabel.Text = "If checked, items will be randomized within each group based on randomization options that have been set for that group in the Begin Group item. If unchecked, all groups will be excluded from randomization." & vbCrLf & vbCrLf & "In either case, items within groups will never be randomized out of the group."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Me.Font)
        CheckBoxRandomizeWithinGroups.ButtonElement.ScreenTip = ScreenTip

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement

        ScreenTip.CaptionLabel.Text = "Randomize Elements with Questions"
        ScreenTip.MainTextLabel.Text = "If checked, question elements such as the choices belonging to a multiple choice question will be randomized. Check the type of questions for which elements should be randomized. If unchecked, question elements will not be randomized." & vbCrLf & vbCrLf & "If a question belongs to a group, the randomization of elements for that question will be determined by the randomization options set for that group in the Begin Group item."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Me.Font)
        CheckBoxRandomizeQuestionElements.ButtonElement.ScreenTip = ScreenTip

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement

        ScreenTip.CaptionLabel.Text = "Increment Test Version After Randomization"
        ScreenTip.MainTextLabel.Text = "Increment the test version after randomization completes. The version number can be displayed on the test document and answer sheet by adding the version tag <v> to a header, footer, or title group field." & vbCrLf & vbCrLf & "Best practice is to append an incremented version number to a non-incremented serial number (e.g. SN:<sn>-<v>) to create a unique identification value."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Me.Font)
        RadCheckBoxIncrementVersion.ButtonElement.ScreenTip = ScreenTip

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement

        ScreenTip.CaptionLabel.Text = "Increment Test Serial Number After Randomization"
        ScreenTip.MainTextLabel.Text = "Increment the test serial number after randomization completes. The serial number can be displayed on the test document and answer sheet by adding the serial number tag <sn> to a header, footer, or title group field." & vbCrLf & vbCrLf & "Best practice is to append an incremented version number to a non-incremented serial number (e.g. SN:<sn>-<v>) to create a unique identification value."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Me.Font)
        RadCheckBoxIncrementSerialNumber.ButtonElement.ScreenTip = ScreenTip

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement

        ScreenTip.CaptionLabel.Text = "Item Selection"
        ScreenTip.MainTextLabel.Text = "Item selection other than All Items can be made in Design View. Items for randomization can be selected (highlighted) or activated in the Design Layout panel."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Me.Font)
        ' This tip is attached to RadLabel1 rather than to the radio buttons, so it explains the
        ' whole item selection area.
        RadLabel1.LabelElement.ScreenTip = ScreenTip

    End Sub

    ''' <summary>
    ''' Only direct children of the three containers are scanned; checkboxes nested deeper are not
    ''' reached. A control is passed to GetCheckBoxScaledImage with 16 only when it is a RadCheckBox
    ''' that already has an image. Controls of other types, and checkboxes without an image, are
    ''' skipped by the TryCast and Nothing checks.
    ''' </summary>
    Private Sub GetScaledImages()

        For Each ctrl As Control In RadPanel1.Controls
            Dim rcb As RadCheckBox = TryCast(ctrl, RadCheckBox)
            If rcb IsNot Nothing Then
                If rcb.Image IsNot Nothing Then
                    ScaledImages.GetCheckBoxScaledImage(rcb, 16)
                End If
            End If
        Next

        For Each ctrl As Control In GroupBoxQuestionElements.Controls
            Dim rcb As RadCheckBox = TryCast(ctrl, RadCheckBox)
            If rcb IsNot Nothing Then
                If rcb.Image IsNot Nothing Then
                    ScaledImages.GetCheckBoxScaledImage(rcb, 16)
                End If
            End If
        Next

        For Each ctrl As Control In GroupBoxQuestions.Controls
            Dim rcb As RadCheckBox = TryCast(ctrl, RadCheckBox)
            If rcb IsNot Nothing Then
                If rcb.Image IsNot Nothing Then
                    ScaledImages.GetCheckBoxScaledImage(rcb, 16)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Any result other than OK, such as Cancel or closing the window, skips every write, so the
    ''' shared settings keep their previous values.
    ''' </summary>
    Private Sub FormDesignEditRandomize_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then

            ' Select Case True stores the index of the first checked radio button, using the same
            ' 0, 1, 2 mapping that Load reads. If none is checked, Case Else stores 0, matching
            ' the Load default.
            Select Case True

                Case RadRadioButtonAllItems.IsChecked
                    My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection = 0

                Case RadRadioButtonSelectedItems.IsChecked
                    My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection = 1

                Case RadRadioButtonActiveItems.IsChecked
                    My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection = 2

                Case Else
                    My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection = 0

            End Select


            My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeQuestionPosition = CheckBoxRandomizeQuestions.Checked
            My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.IncludeDesignItems = CheckBoxIncludeDesignItems.Checked
            My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeWithinGroups = CheckBoxRandomizeWithinGroups.Checked
            My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeQuestionElements = CheckBoxRandomizeQuestionElements.Checked
            My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Checklist = CheckBoxChecklist.Checked
            My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Matching = CheckBoxMatching.Checked
            My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.MultipleChoice = CheckBoxMultipleChoice.Checked
            My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Order = CheckBoxOrder.Checked
            My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Statements = CheckBoxStatements.Checked
            My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.IncrementVersionAfterRandomize = RadCheckBoxIncrementVersion.Checked
            My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.IncrementSerialNumberAfterRandomize = RadCheckBoxIncrementSerialNumber.Checked

        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to CheckStateChanged.
    ''' </summary>
    Private Sub CheckBoxRandomizeQuestions_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxRandomizeQuestions.CheckStateChanged

        EnableRandomizeQuestionsGroup()

    End Sub

    ''' <summary>
    ''' Every control in GroupBoxQuestions except the master checkbox follows the master's Checked
    ''' state. The master is excluded so the user can still turn the group back on.
    ''' </summary>
    Private Sub EnableRandomizeQuestionsGroup()

        For Each ctrl As Control In GroupBoxQuestions.Controls
            If ctrl IsNot CheckBoxRandomizeQuestions Then
                ' An exception from one control is swallowed so the loop still updates the
                ' remaining controls.
                Try
                    ctrl.Enabled = CheckBoxRandomizeQuestions.Checked
                Catch ex As Exception
                    'Just ignore it and test other controls.
                End Try
            End If
        Next

    End Sub

    Private Sub CheckBoxRandomizeQuestionElements_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxRandomizeQuestionElements.CheckStateChanged

        EnableRandomizeElementsGroup()

    End Sub

    ''' <summary>
    ''' Does the same as EnableRandomizeQuestionsGroup, but for GroupBoxQuestionElements and its
    ''' master checkbox, CheckBoxRandomizeQuestionElements.
    ''' </summary>
    Private Sub EnableRandomizeElementsGroup()

        For Each ctrl As Control In GroupBoxQuestionElements.Controls
            If ctrl IsNot CheckBoxRandomizeQuestionElements Then
                Try
                    ctrl.Enabled = CheckBoxRandomizeQuestionElements.Checked
                Catch ex As Exception
                    'Just ignore it and test other controls.
                End Try
            End If
        Next

    End Sub

    ''' <summary>
    ''' The link is one-way: CheckBoxAll pushes its state to the five question-type checkboxes, but
    ''' changing one of them does not update CheckBoxAll. CheckBoxAll itself is neither loaded from
    ''' nor saved to the settings, so only the five individual values persist.
    ''' </summary>
    Private Sub CheckBoxAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxAll.CheckStateChanged

        CheckBoxChecklist.Checked = CheckBoxAll.Checked
        CheckBoxMatching.Checked = CheckBoxAll.Checked
        CheckBoxMultipleChoice.Checked = CheckBoxAll.Checked
        CheckBoxOrder.Checked = CheckBoxAll.Checked
        CheckBoxStatements.Checked = CheckBoxAll.Checked

    End Sub

End Class
