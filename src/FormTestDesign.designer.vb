Imports System.Drawing.Printing

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTestDesign
	Inherits System.Windows.Forms.Form

	'---------------------------------------
	'Required by the Windows Form Designer.
	Private components As System.ComponentModel.IContainer
	'---------------------------------------
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
				If m_filterCategories IsNot Nothing Then
					m_filterCategories.Dispose()
				End If
				If m_filterGroups IsNot Nothing Then
					m_filterGroups.Dispose()
				End If
				If m_filterLevels IsNot Nothing Then
					m_filterLevels.Dispose()
				End If
				If m_filterObjectives IsNot Nothing Then
					m_filterObjectives.Dispose()
				End If
				If m_filterStandards IsNot Nothing Then
					m_filterStandards.Dispose()
				End If
				If m_filterTags1 IsNot Nothing Then
					m_filterTags1.Dispose()
				End If
				If m_filterTags2 IsNot Nothing Then
					m_filterTags2.Dispose()
				End If
				If m_filterTags3 IsNot Nothing Then
					m_filterTags3.Dispose()
				End If
				If m_filterTypes IsNot Nothing Then
					m_filterTypes.Dispose()
				End If
				If m_filterActive IsNot Nothing Then
					m_filterActive.Dispose()
				End If
				If m_filterStatus IsNot Nothing Then
					m_filterStatus.Dispose()
				End If
				If _originalTestItems IsNot Nothing Then
					_originalTestItems.Dispose()
				End If
				If _modifiedTestItems IsNot Nothing Then
					_modifiedTestItems.Dispose()
				End If
				If _dataItems IsNot Nothing Then
					_dataItems.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'---------------------------------------
	Friend WithEvents RadPanelGridBase As MyRadPanel
	Friend WithEvents RadGridView1 As Telerik.WinControls.UI.RadGridView
	Friend WithEvents RadButtonApply As MyRadButton
	Friend WithEvents RadButtonCancel As MyRadButton
	Friend WithEvents RadRibbonBar1 As Telerik.WinControls.UI.RadRibbonBar
	Friend WithEvents RibbonTab1 As Telerik.WinControls.UI.RibbonTab
	Friend WithEvents RadRibbonBarGroup1 As Telerik.WinControls.UI.RadRibbonBarGroup
	Friend WithEvents RadButtonElementClearFilters As MyRibbonButtonElement
	Friend WithEvents RadButtonElementClearSorting As MyRibbonButtonElement
	Friend WithEvents RadRibbonBarGroup2 As Telerik.WinControls.UI.RadRibbonBarGroup
	Friend WithEvents RadButtonElementCustomActivation As MyRibbonButtonElement
	Friend WithEvents RadButtonElementRandomize As MyRibbonButtonElement
	Friend WithEvents RadRibbonBarGroup4 As Telerik.WinControls.UI.RadRibbonBarGroup
	Friend WithEvents RadButtonElementFillDown As MyRibbonButtonElement
	Friend WithEvents RadButtonElementFillUp As MyRibbonButtonElement
	Friend WithEvents RadRibbonBarGroup5 As Telerik.WinControls.UI.RadRibbonBarGroup
	Friend WithEvents RadButtonElementMoveUp As MyRibbonButtonElement
	Friend WithEvents RadButtonElementMoveDown As MyRibbonButtonElement
	Friend WithEvents RadRibbonBarGroup6 As Telerik.WinControls.UI.RadRibbonBarGroup
	Friend WithEvents RadButtonElementCutRows As MyRibbonButtonElement
	Friend WithEvents RadButtonElementCopyRows As MyRibbonButtonElement
	Friend WithEvents RadButtonElementInsertRows As MyRibbonButtonElement
	Friend WithEvents RadButtonElementDeleteRows As MyRibbonButtonElement
	Friend WithEvents RadRibbonBarGroup7 As Telerik.WinControls.UI.RadRibbonBarGroup
	Friend WithEvents RadButtonElementUndo As MyRibbonButtonElement
	Friend WithEvents RadButtonElementRedo As MyRibbonButtonElement
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents RadDropDownButtonElementColumns As Telerik.WinControls.UI.RadDropDownButtonElement
	Friend WithEvents RadMenuItemShowAll As Telerik.WinControls.UI.RadMenuItem
	Friend WithEvents RadMenuItemHideEmpty As Telerik.WinControls.UI.RadMenuItem
	Friend WithEvents RadMenuItemSpecify As Telerik.WinControls.UI.RadMenuItem
	Friend WithEvents RadButtonElementClearGroups As Telerik.WinControls.UI.RadButtonElement
	Friend WithEvents RadButtonElementRenumber As Telerik.WinControls.UI.RadButtonElement
	Friend WithEvents Timer2 As System.Windows.Forms.Timer
	'---------------------------------------
	Private m_myGridCellFont As System.Drawing.Font
	Private m_myGridHeaderFont As System.Drawing.Font
	Private m_allowGridEdit As Boolean
	Private m_isChanged As Boolean
	Private m_isLoading As Boolean
	Private m_blockIndividualItemActivation As Boolean
	Private m_blockOnItemsActivation As Boolean
	Private m_blockGridItemCheck As Boolean
	Private m_fillInTheBlanksCount As Integer
	Private m_listCount As Integer
	Private m_checklistCount As Integer
	Private m_statementsCount As Integer
	Private m_listWithPromptsCount As Integer
	Private m_longAnswerCount As Integer
	Private m_matchingCount As Integer
	Private m_multipleChoiceCount As Integer
	Private m_multiPartCount As Integer
	Private m_orderCount As Integer
	Private m_shortAnswerCount As Integer
	Private m_trueFalseCount As Integer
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
	Private m_groupStartCount As Integer
	Private m_groupEndCount As Integer
	Private m_dropDownListEditorElement As Telerik.WinControls.UI.RadDropDownListEditorElement
	Private m_isHideEmptyColumns As Boolean
	Private m_lineColor As System.Drawing.Color
	Private m_gridSelectedRowColor As System.Drawing.Color
	Private _originalTestItems As TestItemCollection
	Private _isRandomized As Boolean
End Class
