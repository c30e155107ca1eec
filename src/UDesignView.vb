' Partial half of a Windows Forms user control that declares its Telerik menu and command-bar
' parts, its state fields and its public events, and defines how it is torn down. Dispose releases
' the change-all item, unhooks the seven handlers the control holds on the current UTestItem,
' disposes the designer components, and finally calls the base Dispose. The counters, search and
' spell-check positions and redraw flags declared here are state for the control's other methods.
Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.RalleFen.EventArguments

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UDesignView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if releasing one of the parts below
        ' throws.
        Try
            ' Managed parts are released only on an explicit Dispose (disposing True); on a
            ' finalizer call only the base class cleanup runs.
            If disposing Then
                If m_changeAllItem IsNot Nothing Then m_changeAllItem.Dispose()
                ' The null check is on the backing field, so nothing is unhooked when no item was
                ' ever assigned. Removing each handler means that events raised later by the item
                ' no longer call into this disposed control.
                If _currentUTestItem IsNot Nothing Then
                    RemoveHandler CurrentUTestItem.UpdateItem, AddressOf UpdateItem
                    RemoveHandler CurrentUTestItem.UpdateMarks, AddressOf UpdateMarks
                    RemoveHandler CurrentUTestItem.ItemChanged, AddressOf ItemChanged
                    RemoveHandler CurrentUTestItem.PictureChanged, AddressOf PictureChanged
                    RemoveHandler CurrentUTestItem.AnswerPictureChanged, AddressOf AnswerPictureChanged
                    RemoveHandler CurrentUTestItem.RunSpellcheck, AddressOf RunSpellCheck
                    RemoveHandler CurrentUTestItem.UpdateNumbering, AddressOf UpdateNumbering
                End If
                ' Components is Nothing when the designer added no components needing disposal,
                ' hence the guard.
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RadPanelDesignOptionsGrid As Telerik.WinControls.UI.RadPanel
    Friend WithEvents RadPanelDesignOptions As Telerik.WinControls.UI.RadPanel
    Friend WithEvents CommandBarDropDownButtonColumns As MyCommandBarDropDownButton
    Friend WithEvents RadMenuItemShowAll As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemHideEmpty As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemSpecify As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarSeparator2 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarSeparator3 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarButtonShowEval As MyCommandBarButton
    Friend WithEvents CommandBarButtonHideEval As MyCommandBarButton

    ''' <summary>
    ''' Friend rather than Private, so code elsewhere in the assembly can set this flag.
    ''' </summary>
    Friend BlockEventsOnClose As Boolean
    Private m_blockGridItemCheck As Boolean
    Private m_blockShowItem As Boolean
    Private m_allowGridEdit As Boolean
    Private m_delaySelectionUpdates As Boolean
    Private m_currentRowIndex As Integer
    ''' <summary>
    ''' Integer tallies, one field per named kind, that start at zero with the control.
    ''' </summary>
    Private m_fillInTheBlanksCount As Integer
    Private m_listCount As Integer
    Private m_listWithPromptsCount As Integer
    Private m_longAnswerCount As Integer
    Private m_matchingCount As Integer
    Private m_multiPartCount As Integer
    Private m_multipleChoiceCount As Integer
    Private m_orderCount As Integer
    Private m_shortAnswerCount As Integer
    Private m_trueFalseCount As Integer
    Private m_statementsCount As Integer
    Private m_checkListCount As Integer
    Private m_tableDesignCount As Integer
    Private m_tableQuestionCount As Integer
    Private m_diagramCount As Integer
    Private m_dividerCount As Integer
    Private m_spacingCount As Integer
    Private m_instructionsCount As Integer
    Private m_pictureCount As Integer
    Private m_textBlockCount As Integer
    Private m_textBlockBorderCount As Integer
    Private m_sectionTitleCount As Integer
    Private m_pageBreakCount As Integer
    Private m_numberingCount As Integer
    Private m_beginGroupCount As Integer
    Private m_endGroupCount As Integer
    Private m_startSearchPosition As Integer
    ''' <summary>
    ''' A typed collection of the control's rich text boxes, kept together with the index, position
    ''' and length fields below.
    ''' </summary>
    Private m_currentTextBoxes As TCollection(Of MyAytRichTextBox)
    Private m_currentItemIndex As Integer
    Private m_currentTextBox As Integer
    Private m_currentTextBoxPosition As Integer
    Private m_currentTextLength As Integer
    Private m_preventSearchDropdownClose As Boolean
    Private m_preventItemTypesDropdownClose As Boolean
    ''' <summary>
    ''' Spell-check state: the text box being checked, its item and box indexes, a start position,
    ''' and the range of the current bad word.
    ''' </summary>
    Private m_currentSpellCheckTextBox As MyAytRichTextBox
    Private m_currentSpellCheckItemIndex As Integer
    Private m_currentSpellCheckTextBoxIndex As Integer
    Private m_currentSpellCheckTextBoxStartPosition As Integer
    Private m_startSpellCheckItemIndex As Integer
    Private m_spellCheckCompleted As Boolean
    Private m_badWordStartPosition As Integer
    Private m_badWordLength As Integer
    Private m_currentStatus As Integer
    ''' <summary>
    ''' Two tree-node references for a previous node and a selected node, both Nothing until
    ''' assigned.
    ''' </summary>
    Private m_previousTreeNode As Telerik.WinControls.UI.RadTreeNode
    Private m_selectedTreeNode As Telerik.WinControls.UI.RadTreeNode
    Private m_isHideEmptyColumns As Boolean
    Private m_dropDownListEditorElement As Telerik.WinControls.UI.RadDropDownListEditorElement

#Region "Events"

    ''' <summary>
    ''' Each font event carries an UpdateFontsEventArgs, and a subscriber outside the control
    ''' receives it through its EventHandler.
    ''' </summary>
    Public Event OnDocumentNumberingFontChanged As EventHandler(Of UpdateFontsEventArgs)

    Public Event OnAnswerSheetNumberingFontChanged As EventHandler(Of UpdateFontsEventArgs)

    Public Event OnMarksFontChanged As EventHandler(Of UpdateFontsEventArgs)

    Public Event OnWordBanksFontChanged As EventHandler(Of UpdateFontsEventArgs)

    ''' <summary>
    ''' Carries a MyEventArgs rather than an UpdateFontsEventArgs, unlike the four font events
    ''' above.
    ''' </summary>
    Public Event OnDesignChanged As EventHandler(Of MyEventArgs)

#End Region

    ''' <summary>
    ''' Backing field of the current item; Dispose tests it before unhooking that item's handlers.
    ''' </summary>
    Private _currentUTestItem As UTestItem
    Private _currentDataItemIndex As Integer
    ''' <summary>
    ''' Separate redraw flags for the document, the answer sheet and the solution, so each can be
    ''' marked stale on its own.
    ''' </summary>
    Private _documentMustRedraw As Boolean
    Private _answerSheetMustRedraw As Boolean
    Private _solutionMustRedraw As Boolean
    Private _blockAddUndo As Boolean
    ''' <summary>
    ''' Decimal keeps fractional mark totals exact when summed, e.g. 0.1 added ten times gives
    ''' exactly 1.
    ''' </summary>
    Private _totalMarks As Decimal
    Private _numberOfItems As Integer
    Private _numberOfQuestions As Integer

End Class
