Namespace DesignElements
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPictureEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            'Release references to OriginalImage and ModifiedOriginalImage.
            If OriginalImage IsNot Nothing Then
                OriginalImage.Dispose()
                OriginalImage = Nothing
            End If
            If ModifiedOriginalImage IsNot Nothing Then
                ModifiedOriginalImage.Dispose()
                ModifiedOriginalImage = Nothing
            End If
            If PictureBoxPreview.Image IsNot Nothing Then
                PictureBoxPreview.Image.Dispose()
                PictureBoxPreview.Image = Nothing
            End If
            If m_myBitmap IsNot Nothing Then
                m_myBitmap.Dispose()
                m_myBitmap = Nothing
            End If
            If m_myImage IsNot Nothing Then
                m_myImage.Dispose()
                m_myImage = Nothing
            End If
            If m_myMetaFile IsNot Nothing Then
                m_myMetaFile.Dispose()
                m_myMetaFile = Nothing
            End If

            ListViewClipart.Items.Clear()
            System.GC.Collect()
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MyContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuItemCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuItemCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuItemPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuItemDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBoxPreview As System.Windows.Forms.PictureBox
    Friend WithEvents RadSplitContainer1 As MyRadSplitContainer
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents ListViewClipart As Telerik.WinControls.UI.RadListView
    Friend WithEvents RadPanelBase As MyRadPanel
    Friend WithEvents RadStatusStrip1 As Telerik.WinControls.UI.RadStatusStrip
    Friend WithEvents RadLabelElementWidth As Telerik.WinControls.UI.RadLabelElement
    Friend WithEvents RadLabelElementHeight As Telerik.WinControls.UI.RadLabelElement
    Friend WithEvents RadButtonCancel As MyRadButton
    Friend WithEvents RadButtonOK As MyRadButton
    Friend WithEvents RadPanelPictureBase As MyRadPanel
    Friend WithEvents RadRibbonBar1 As Telerik.WinControls.UI.RadRibbonBar
    Friend WithEvents RibbonTab1 As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents RadRibbonBarGroup1 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadButtonElementOpen As MyRibbonButtonElement
    Friend WithEvents RadButtonElementRefresh As MyRibbonButtonElement
    Friend WithEvents RadButtonElementReset As MyRibbonButtonElement
    Friend WithEvents RadRibbonBarGroup2 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadButtonElementPaste As MyRibbonButtonElement
    Friend WithEvents RadButtonElementCut As MyRibbonButtonElement
    Friend WithEvents RadButtonElementCopy As MyRibbonButtonElement
    Friend WithEvents RadButtonElementDelete As MyRibbonButtonElement
    Friend WithEvents RadRibbonBarGroup3 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadButtonElementIncrease As MyRibbonButtonElement
    Friend WithEvents RadButtonElementDecrease As MyRibbonButtonElement
    Friend WithEvents RadButtonElementEdit As MyRibbonButtonElement
    Friend WithEvents RadRibbonBarGroup4 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadButtonElementOptions As MyRibbonButtonElement
End Class
End Namespace
