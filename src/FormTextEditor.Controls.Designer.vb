Partial Class FormTextEditor
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonCancel As MyRadButton
    Friend WithEvents ButtonOk As MyRadButton
    Friend WithEvents RadPanelTextBox As MyRadPanel
    Friend WithEvents AytRichTextBox1 As MyAytRichTextBox
    Friend WithEvents Thesaurus1 As Keyoti.Thesaurus.Windows.Thesaurus
    Friend WithEvents RadPanelBase As MyRadPanel
    Friend WithEvents RapidSpellDialog1 As Keyoti.RapidSpell.RapidSpellDialog
    Friend WithEvents RapidSpellDialogCoupler1 As Keyoti.RapidSpell.RapidSpellAYTDialogCoupler
    Friend WithEvents RadCommandBar1 As MyCommandBar
    Friend WithEvents CommandBarRowElement1 As Telerik.WinControls.UI.CommandBarRowElement
    Friend WithEvents CommandBarStripElement1 As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents CommandBarButtonCut As MyCommandBarButton
    Friend WithEvents CommandBarButtonCopy As MyCommandBarButton
    Friend WithEvents CommandBarSeparator1 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarDropDownListFonts As MyCommandBarDropDownList
    Friend WithEvents CommandBarDropDownListFontSize As MyCommandBarDropDownList
    Friend WithEvents CommandBarButtonBold As MyCommandBarToggleButton
    Friend WithEvents CommandBarButtonItalic As MyCommandBarToggleButton
    Friend WithEvents CommandBarButtonUnderline As MyCommandBarToggleButton
    Friend WithEvents CommandBarButtonSuperscript As MyCommandBarToggleButton
    Friend WithEvents CommandBarButtonSubscript As MyCommandBarToggleButton
    Friend WithEvents CommandBarButtonClearFormatting As MyCommandBarButton
    Friend WithEvents CommandBarStripElement2 As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents CommandBarButtonSelectAll As MyCommandBarButton
    Friend WithEvents CommandBarSeparator3 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarButtonUndo As MyCommandBarButton
    Friend WithEvents CommandBarButtonRedo As MyCommandBarButton
    Friend WithEvents CommandBarSeparator2 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarButtonBullets As MyCommandBarToggleButton
    Friend WithEvents CommandBarSeparator5 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarButtonDecreaseIndent As MyCommandBarButton
    Friend WithEvents CommandBarButtonIncreaseIndent As MyCommandBarButton
    Friend WithEvents CommandBarSeparator6 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarButtonAlignLeft As MyCommandBarToggleButton
    Friend WithEvents CommandBarButtonAlignCenter As MyCommandBarToggleButton
    Friend WithEvents CommandBarButtonAlignRight As MyCommandBarToggleButton
    Friend WithEvents CommandBarSeparator8 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarButtonSymbols As MyCommandBarButton
    Friend WithEvents CommandBarButtonCharacterMap As MyCommandBarButton
    Friend WithEvents CommandBarSeparator4 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarButtonSpellCheck As MyCommandBarButton
    Friend WithEvents CommandBarButtonThesaurus As MyCommandBarButton
    Friend WithEvents CommandBarButtonFind As MyCommandBarButton
    Friend WithEvents CommandBarSeparator7 As Telerik.WinControls.UI.CommandBarSeparator
End Class
