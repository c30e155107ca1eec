<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class RadFormWorkspace
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem("&File")
        Me.MenuNew = New System.Windows.Forms.ToolStripMenuItem("&New") With {.ShortcutKeys = Keys.Control Or Keys.N}
        Me.MenuOpen = New System.Windows.Forms.ToolStripMenuItem("&Open...") With {.ShortcutKeys = Keys.Control Or Keys.O}
        Me.MenuRecent = New System.Windows.Forms.ToolStripMenuItem("&Recent Tests")
        Me.MenuSave = New System.Windows.Forms.ToolStripMenuItem("&Save") With {.ShortcutKeys = Keys.Control Or Keys.S}
        Me.MenuSaveAs = New System.Windows.Forms.ToolStripMenuItem("Save &As...")
        Me.MenuSaveAsTemplate = New System.Windows.Forms.ToolStripMenuItem("Save as &Template...")
        Me.MenuClose = New System.Windows.Forms.ToolStripMenuItem("&Close") With {.ShortcutKeys = Keys.Control Or Keys.W}
        Me.MenuPrint = New System.Windows.Forms.ToolStripMenuItem("&Print...") With {.ShortcutKeys = Keys.Control Or Keys.P}
        Me.MenuPageSetup = New System.Windows.Forms.ToolStripMenuItem("Page Set&up...")
        Me.MenuCheckPrinter = New System.Windows.Forms.ToolStripMenuItem("Printer &Details...")
        Me.MenuOptions = New System.Windows.Forms.ToolStripMenuItem("Op&tions...")
        Me.MenuExit = New System.Windows.Forms.ToolStripMenuItem("E&xit")
        Me.MenuEdit = New System.Windows.Forms.ToolStripMenuItem("&Edit")
        Me.MenuUndo = New System.Windows.Forms.ToolStripMenuItem("&Undo")
        Me.MenuRedo = New System.Windows.Forms.ToolStripMenuItem("&Redo")
        Me.MenuCut = New System.Windows.Forms.ToolStripMenuItem("Cu&t Item")
        Me.MenuCopy = New System.Windows.Forms.ToolStripMenuItem("&Copy Item")
        Me.MenuPaste = New System.Windows.Forms.ToolStripMenuItem("&Paste Item")
        Me.MenuRemove = New System.Windows.Forms.ToolStripMenuItem("Re&move Item")
        Me.MenuMoveUp = New System.Windows.Forms.ToolStripMenuItem("Move Item U&p")
        Me.MenuMoveDown = New System.Windows.Forms.ToolStripMenuItem("Move Item Do&wn")
        Me.MenuView = New System.Windows.Forms.ToolStripMenuItem("&View")
        Me.MenuDesignView = New System.Windows.Forms.ToolStripMenuItem("&Design View") With {.ShortcutKeys = Keys.F5}
        Me.MenuDocumentView = New System.Windows.Forms.ToolStripMenuItem("D&ocument View") With {.ShortcutKeys = Keys.F6}
        Me.MenuAnswerSheetView = New System.Windows.Forms.ToolStripMenuItem("&Answer Sheet View") With {.ShortcutKeys = Keys.F7}
        Me.MenuSolutionView = New System.Windows.Forms.ToolStripMenuItem("&Solution View") With {.ShortcutKeys = Keys.F8}
        Me.MenuTools = New System.Windows.Forms.ToolStripMenuItem("&Tools")
        Me.MenuDesignEdit = New System.Windows.Forms.ToolStripMenuItem("Design &Editor...")
        Me.MenuRandomize = New System.Windows.Forms.ToolStripMenuItem("&Randomize...")
        Me.MenuSearch = New System.Windows.Forms.ToolStripMenuItem("&Find and Replace...") With {.ShortcutKeys = Keys.Control Or Keys.H}
        Me.MenuSpellcheck = New System.Windows.Forms.ToolStripMenuItem("&Spelling...") With {.ShortcutKeys = Keys.F7 Or Keys.Shift}
        Me.MenuChangeFont = New System.Windows.Forms.ToolStripMenuItem("Test &Fonts...")
        Me.MenuReorder = New System.Windows.Forms.ToolStripMenuItem("Reorder &Choices...")
        Me.MenuReport = New System.Windows.Forms.ToolStripMenuItem("Re&port...")
        Me.MenuImportData = New System.Windows.Forms.ToolStripMenuItem("&Question Bank...")
        Me.MenuImport = New System.Windows.Forms.ToolStripMenuItem("&Import...")
        Me.MenuExport = New System.Windows.Forms.ToolStripMenuItem("E&xport...")
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem("&Help")
        Me.MenuHelpContents = New System.Windows.Forms.ToolStripMenuItem("&Contents") With {.ShortcutKeys = Keys.F1}
        Me.TabControlTests = New System.Windows.Forms.TabControl()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabelInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabelZoom = New System.Windows.Forms.ToolStripStatusLabel("Zoom:")
        Me.ComboBoxZoom = New System.Windows.Forms.ToolStripComboBox()
        Me.TimerSaveReminder = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuFile.DropDownItems.AddRange(New ToolStripItem() {Me.MenuNew, Me.MenuOpen, Me.MenuRecent, New ToolStripSeparator(),
            Me.MenuSave, Me.MenuSaveAs, Me.MenuSaveAsTemplate, Me.MenuClose, New ToolStripSeparator(),
            Me.MenuPrint, Me.MenuPageSetup, Me.MenuCheckPrinter, New ToolStripSeparator(), Me.MenuOptions, Me.MenuExit})
        Me.MenuEdit.DropDownItems.AddRange(New ToolStripItem() {Me.MenuUndo, Me.MenuRedo, New ToolStripSeparator(),
            Me.MenuCut, Me.MenuCopy, Me.MenuPaste, Me.MenuRemove, New ToolStripSeparator(), Me.MenuMoveUp, Me.MenuMoveDown})
        Me.MenuView.DropDownItems.AddRange(New ToolStripItem() {Me.MenuDesignView, Me.MenuDocumentView, Me.MenuAnswerSheetView, Me.MenuSolutionView})
        Me.MenuTools.DropDownItems.AddRange(New ToolStripItem() {Me.MenuDesignEdit, Me.MenuRandomize, Me.MenuSearch, Me.MenuSpellcheck,
            Me.MenuChangeFont, Me.MenuReorder, Me.MenuReport, New ToolStripSeparator(), Me.MenuImportData, Me.MenuImport, Me.MenuExport})
        Me.MenuHelp.DropDownItems.AddRange(New ToolStripItem() {Me.MenuHelpContents})
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.MenuFile, Me.MenuEdit, Me.MenuView, Me.MenuTools, Me.MenuHelp})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'TabControlTests
        '
        Me.TabControlTests.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlTests.Name = "TabControlTests"
        '
        'StatusStrip1
        '
        Me.StatusLabelInfo.Spring = True
        Me.StatusLabelInfo.TextAlign = ContentAlignment.MiddleLeft
        Me.ComboBoxZoom.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxZoom.Items.AddRange(New Object() {"50", "60", "70", "80", "90", "100", "125", "150", "175", "200"})
        Me.ComboBoxZoom.Enabled = False
        Me.StatusStrip1.Items.AddRange(New ToolStripItem() {Me.StatusLabelInfo, Me.StatusLabelZoom, Me.ComboBoxZoom})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'RadFormWorkspace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.TabControlTests)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "RadFormWorkspace"
        Me.Text = "Test Designer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveAsTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCheckPrinter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDesignView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDocumentView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAnswerSheetView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSolutionView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDesignEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRandomize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSpellcheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuChangeFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuReorder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuImportData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControlTests As System.Windows.Forms.TabControl
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabelInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelZoom As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ComboBoxZoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TimerSaveReminder As System.Windows.Forms.Timer

End Class
