<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemFillBlank
    Inherits UQuestionItem2

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
                If _wordItems IsNot Nothing Then _wordItems.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As MyRadLabel
    Friend WithEvents Label3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ButtonPictureQuestion As MyRadButton
    Friend WithEvents Label5 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TextQuestion As MyAytRichTextBox
    Friend WithEvents PictureBoxQuestion As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonSelect As MyRadButton
    Friend WithEvents ButtonReset As MyRadButton
    Friend WithEvents ButtonClear As MyRadButton
    Friend WithEvents ContextMenuStripAnswer As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AnswerBoldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnswerItalicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnswerUnderlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnswerClearFormattingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadCheckBoxKeepTogetherFB As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadDropDownListAlignmentQuestion As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents TableLayoutQuestion As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelQuestion As MyRadPanel
    Friend WithEvents PanelPictureBoxQuestion As MyRadPanel
    Friend WithEvents RadListViewWords As Telerik.WinControls.UI.RadListView
    Friend WithEvents TableLayoutAnswer As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PanelTextAnswer As MyRadPanel
    Friend WithEvents TextAnswer As MyAytRichTextBox
    Friend WithEvents MyRadButtonRedo As MyRadButton
    Friend WithEvents MyRadButtonUndo As MyRadButton
    Friend WithEvents RadLabel3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadButtonEditQuestionText As MyRadButton
End Class
