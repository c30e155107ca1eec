' Designer-managed part of the text editor form: it holds the toolbar buttons, paste menu items,
' timer, zoom track bar and labels, footer panel and as-you-type spell checker as WithEvents
' fields, plus a few private state fields, and overrides Dispose to release the component
' container before the base form.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports System.Threading
Imports System.ComponentModel
Imports Telerik.WinControls.Elements
Imports System.Media
Imports System.Drawing.Printing
Imports RichTextBoxPrintControl

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormTextEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' Only an explicit Dispose call (disposing True) releases the container, and the null
            ' check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the rest of the partial class attach to these controls,
    ''' and assigning a new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents CommandBarButtonOptions As MyCommandBarButton
    Friend WithEvents CommandBarButtonReplace As MyCommandBarButton
    Friend WithEvents CommandBarDropDownButtonPaste As MyCommandBarDropDownButton
    Friend WithEvents RadMenuItemPasteFormatted As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemPasteUnformatted As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarButtonHiddenText As MyCommandBarButton
    Friend WithEvents CommandBarSeparator9 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CommandBarButtonStrikeThrough As MyCommandBarToggleButton
    Friend WithEvents CommandBarToggleButtonHangingIndent As MyCommandBarToggleButton
    Friend WithEvents CommandBarSeparator10 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarButtonColor As MyCommandBarButton
    Friend WithEvents CommandBarRowElement2 As Telerik.WinControls.UI.CommandBarRowElement
    Friend WithEvents CommandBarSeparator11 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents RadTrackBar1 As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents RadLabelZoom As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabelZoomPercent As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MyRadPanelFooter As MyRadPanel
    Friend WithEvents RapidSpellAsYouType1 As Keyoti.RapidSpell.RapidSpellAsYouType

    ''' <summary>
    ''' At class level Dim declares private fields, so until assigned these hold Point (0,0), False
    ''' and 0.
    ''' </summary>
    Dim m_spellCheckLocation As Point
    Dim m_documentIsChanged As Boolean
    Dim m_textEditorZoom As Integer
    Private _autoSpellCheck As Boolean
    Private _spellCheckWordAdded As Boolean

End Class
