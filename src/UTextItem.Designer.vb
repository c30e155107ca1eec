<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class UTextItem
    Inherits UTestItem

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultDialogFormProvider1 As New Keyoti.Thesaurus.Windows.DefaultDialogFormProvider()
        Dim DefaultThesaurusControlProvider1 As New Keyoti.Thesaurus.Windows.DefaultThesaurusControlProvider()
        Me.Thesaurus1 = New Keyoti.Thesaurus.Windows.Thesaurus(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TextEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HiddenTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteFormattedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteUnformattedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.FormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItalicsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnderlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrikethroughToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubscriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuperscriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemAlignLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemAlignCenter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemAlignRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearFormattingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuickSymbolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CharacterMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        '
        'Thesaurus1
        '
        Me.Thesaurus1.DialogFormProvider = DefaultDialogFormProvider1
        Me.Thesaurus1.TextBoxBase = Nothing
        Me.Thesaurus1.TextBoxBases = Nothing
        Me.Thesaurus1.ThesaurusControlProvider = DefaultThesaurusControlProvider1
        Me.Thesaurus1.ThirdPartyTextComponent = Nothing
        Me.Thesaurus1.ThirdPartyTextComponents = Nothing
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextEditToolStripMenuItem, Me.HiddenTextToolStripMenuItem, Me.ToolStripSeparator8, Me.ToolStripMenuItemUndo, Me.ToolStripMenuItemRedo, Me.ToolStripSeparator1, Me.SelectAllToolStripMenuItem, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteFormattedToolStripMenuItem, Me.PasteUnformattedToolStripMenuItem, Me.ToolStripSeparator6, Me.FormatToolStripMenuItem, Me.ToolStripSeparator3, Me.SymbolToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(247, 270)
        '
        'TextEditToolStripMenuItem
        '
        Me.TextEditToolStripMenuItem.Image = My.Resources.Resources.Notebook_Edit_16x16_scale_100
        Me.TextEditToolStripMenuItem.Name = "TextEditToolStripMenuItem"
        Me.TextEditToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.TextEditToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.TextEditToolStripMenuItem.Tag = "TextEdit"
        Me.TextEditToolStripMenuItem.Text = "Text Edit ..."
        '
        'HiddenTextToolStripMenuItem
        '
        Me.HiddenTextToolStripMenuItem.Image = My.Resources.Resources.Text_Tool_Blue_16x16_scale_100
        Me.HiddenTextToolStripMenuItem.Name = "HiddenTextToolStripMenuItem"
        Me.HiddenTextToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.HiddenTextToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.HiddenTextToolStripMenuItem.Tag = "TextToolBlue"
        Me.HiddenTextToolStripMenuItem.Text = "Add Hidden Text ..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(243, 6)
        '
        'ToolStripMenuItemUndo
        '
        Me.ToolStripMenuItemUndo.Enabled = False
        Me.ToolStripMenuItemUndo.Image = My.Resources.Resources.Undo_16x16_scale_100
        Me.ToolStripMenuItemUndo.Name = "ToolStripMenuItemUndo"
        Me.ToolStripMenuItemUndo.Size = New System.Drawing.Size(246, 22)
        Me.ToolStripMenuItemUndo.Tag = "Undo"
        Me.ToolStripMenuItemUndo.Text = "&Undo"
        '
        'ToolStripMenuItemRedo
        '
        Me.ToolStripMenuItemRedo.Enabled = False
        Me.ToolStripMenuItemRedo.Image = My.Resources.Resources.Redo_16x16_scale_100
        Me.ToolStripMenuItemRedo.Name = "ToolStripMenuItemRedo"
        Me.ToolStripMenuItemRedo.Size = New System.Drawing.Size(246, 22)
        Me.ToolStripMenuItemRedo.Tag = "Redo"
        Me.ToolStripMenuItemRedo.Text = "&Redo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(243, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Image = My.Resources.Resources.Select_All_16x16_scale_100
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.SelectAllToolStripMenuItem.Tag = "SelectAll"
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = My.Resources.Resources.Cut_16x16_scale_100
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.CutToolStripMenuItem.Tag = "Cut"
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = My.Resources.Resources.Copy_16x16_scale_100
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.CopyToolStripMenuItem.Tag = "Copy"
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteFormattedToolStripMenuItem
        '
        Me.PasteFormattedToolStripMenuItem.Image = My.Resources.Resources.Paste_16x16_scale_100
        Me.PasteFormattedToolStripMenuItem.Name = "PasteFormattedToolStripMenuItem"
        Me.PasteFormattedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteFormattedToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.PasteFormattedToolStripMenuItem.Tag = "Paste"
        Me.PasteFormattedToolStripMenuItem.Text = "Paste Formatted"
        '
        'PasteUnformattedToolStripMenuItem
        '
        Me.PasteUnformattedToolStripMenuItem.Image = My.Resources.Resources.Paste_16x16_scale_100
        Me.PasteUnformattedToolStripMenuItem.Name = "PasteUnformattedToolStripMenuItem"
        Me.PasteUnformattedToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteUnformattedToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.PasteUnformattedToolStripMenuItem.Tag = "Paste"
        Me.PasteUnformattedToolStripMenuItem.Text = "Paste Unformatted"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(243, 6)
        '
        'FormatToolStripMenuItem
        '
        Me.FormatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FontToolStripMenuItem, Me.BoldToolStripMenuItem, Me.ItalicsToolStripMenuItem, Me.UnderlineToolStripMenuItem, Me.StrikethroughToolStripMenuItem, Me.SubscriptToolStripMenuItem, Me.SuperscriptToolStripMenuItem, Me.ToolStripSeparator9, Me.ToolStripMenuItemAlignLeft, Me.ToolStripMenuItemAlignCenter, Me.ToolStripMenuItemAlignRight, Me.ToolStripSeparator10, Me.ClearFormattingToolStripMenuItem})
        Me.FormatToolStripMenuItem.Name = "FormatToolStripMenuItem"
        Me.FormatToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.FormatToolStripMenuItem.Text = "&Format"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.Image = My.Resources.Resources.Font_16x16_scale_100
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.FontToolStripMenuItem.Tag = "Font"
        Me.FontToolStripMenuItem.Text = "&Font"
        '
        'BoldToolStripMenuItem
        '
        Me.BoldToolStripMenuItem.CheckOnClick = True
        Me.BoldToolStripMenuItem.Image = My.Resources.Resources.Bold_16x16_scale_100
        Me.BoldToolStripMenuItem.Name = "BoldToolStripMenuItem"
        Me.BoldToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BoldToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.BoldToolStripMenuItem.Tag = "Bold"
        Me.BoldToolStripMenuItem.Text = "Bold"
        '
        'ItalicsToolStripMenuItem
        '
        Me.ItalicsToolStripMenuItem.Image = My.Resources.Resources.Italic_16x16_scale_100
        Me.ItalicsToolStripMenuItem.Name = "ItalicsToolStripMenuItem"
        Me.ItalicsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ItalicsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ItalicsToolStripMenuItem.Tag = "Italic"
        Me.ItalicsToolStripMenuItem.Text = "Italics"
        '
        'UnderlineToolStripMenuItem
        '
        Me.UnderlineToolStripMenuItem.Image = My.Resources.Resources.Underline_16x16_scale_100
        Me.UnderlineToolStripMenuItem.Name = "UnderlineToolStripMenuItem"
        Me.UnderlineToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.UnderlineToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.UnderlineToolStripMenuItem.Tag = "Underline"
        Me.UnderlineToolStripMenuItem.Text = "Underline"
        '
        'StrikethroughToolStripMenuItem
        '
        Me.StrikethroughToolStripMenuItem.Image = My.Resources.Resources.Strikethrough_16x16_scale_100
        Me.StrikethroughToolStripMenuItem.Name = "StrikethroughToolStripMenuItem"
        Me.StrikethroughToolStripMenuItem.ShowShortcutKeys = False
        Me.StrikethroughToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.StrikethroughToolStripMenuItem.Tag = "Strikethrough"
        Me.StrikethroughToolStripMenuItem.Text = "Strikethrough"
        '
        'SubscriptToolStripMenuItem
        '
        Me.SubscriptToolStripMenuItem.Image = My.Resources.Resources.Subscript_16x16_scale_100
        Me.SubscriptToolStripMenuItem.Name = "SubscriptToolStripMenuItem"
        Me.SubscriptToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+="
        Me.SubscriptToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Oemplus), System.Windows.Forms.Keys)
        Me.SubscriptToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.SubscriptToolStripMenuItem.Tag = "Subscript"
        Me.SubscriptToolStripMenuItem.Text = "Subscript"
        '
        'SuperscriptToolStripMenuItem
        '
        Me.SuperscriptToolStripMenuItem.Image = My.Resources.Resources.Superscript_16x16_scale_100
        Me.SuperscriptToolStripMenuItem.Name = "SuperscriptToolStripMenuItem"
        Me.SuperscriptToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+Shift++"
        Me.SuperscriptToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Oemplus), System.Windows.Forms.Keys)
        Me.SuperscriptToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.SuperscriptToolStripMenuItem.Tag = "Superscript"
        Me.SuperscriptToolStripMenuItem.Text = "Superscript"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(204, 6)
        '
        'ToolStripMenuItemAlignLeft
        '
        Me.ToolStripMenuItemAlignLeft.Image = My.Resources.Resources.Align_Left_16x16_scale_100
        Me.ToolStripMenuItemAlignLeft.Name = "ToolStripMenuItemAlignLeft"
        Me.ToolStripMenuItemAlignLeft.Size = New System.Drawing.Size(207, 22)
        Me.ToolStripMenuItemAlignLeft.Tag = "AlignLeft"
        Me.ToolStripMenuItemAlignLeft.Text = "Align &Left"
        '
        'ToolStripMenuItemAlignCenter
        '
        Me.ToolStripMenuItemAlignCenter.Image = My.Resources.Resources.Align_Center_16x16_scale_100
        Me.ToolStripMenuItemAlignCenter.Name = "ToolStripMenuItemAlignCenter"
        Me.ToolStripMenuItemAlignCenter.Size = New System.Drawing.Size(207, 22)
        Me.ToolStripMenuItemAlignCenter.Tag = "AlignCenter"
        Me.ToolStripMenuItemAlignCenter.Text = "Align C&enter"
        '
        'ToolStripMenuItemAlignRight
        '
        Me.ToolStripMenuItemAlignRight.Image = My.Resources.Resources.Align_Right_16x16_scale_100
        Me.ToolStripMenuItemAlignRight.Name = "ToolStripMenuItemAlignRight"
        Me.ToolStripMenuItemAlignRight.Size = New System.Drawing.Size(207, 22)
        Me.ToolStripMenuItemAlignRight.Tag = "AlignRight"
        Me.ToolStripMenuItemAlignRight.Text = "Align Righ&t"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(204, 6)
        '
        'ClearFormattingToolStripMenuItem
        '
        Me.ClearFormattingToolStripMenuItem.Image = My.Resources.Resources.Formatting_Clear_16x16_scale_100
        Me.ClearFormattingToolStripMenuItem.Name = "ClearFormattingToolStripMenuItem"
        Me.ClearFormattingToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ClearFormattingToolStripMenuItem.Tag = "FormattingClear"
        Me.ClearFormattingToolStripMenuItem.Text = "&Clear Formatting"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(243, 6)
        '
        'SymbolToolStripMenuItem
        '
        Me.SymbolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuickSymbolsToolStripMenuItem, Me.CharacterMapToolStripMenuItem})
        Me.SymbolToolStripMenuItem.Image = My.Resources.Resources.Symbol_Insert_16x16_scale_100
        Me.SymbolToolStripMenuItem.Name = "SymbolToolStripMenuItem"
        Me.SymbolToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.SymbolToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.SymbolToolStripMenuItem.Tag = "SymbolInsert"
        Me.SymbolToolStripMenuItem.Text = "&Insert Symbol"
        '
        'QuickSymbolsToolStripMenuItem
        '
        Me.QuickSymbolsToolStripMenuItem.Image = My.Resources.Resources.Symbol_Insert_16x16_scale_100
        Me.QuickSymbolsToolStripMenuItem.Name = "QuickSymbolsToolStripMenuItem"
        Me.QuickSymbolsToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.QuickSymbolsToolStripMenuItem.Tag = "SymbolInsert"
        Me.QuickSymbolsToolStripMenuItem.Text = "&Quick Symbols..."
        '
        'CharacterMapToolStripMenuItem
        '
        Me.CharacterMapToolStripMenuItem.Image = My.Resources.Resources.Sum_16x16_scale_100
        Me.CharacterMapToolStripMenuItem.Name = "CharacterMapToolStripMenuItem"
        Me.CharacterMapToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CharacterMapToolStripMenuItem.Tag = "Sum"
        Me.CharacterMapToolStripMenuItem.Text = "Character &Map..."
        '
        'UTextItem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UTextItem"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Thesaurus1 As Keyoti.Thesaurus.Windows.Thesaurus
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteUnformattedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteFormattedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BoldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItalicsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnderlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SuperscriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubscriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearFormattingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuickSymbolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CharacterMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HiddenTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemAlignLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAlignCenter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAlignRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StrikethroughToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
