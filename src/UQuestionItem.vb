' A question editor control that extends the text-item editor with a marks spin editor and a
' sample check box. On load it attaches screen tips to the marks and sample labels. SetValues lets
' the base class fill the text controls first, then loads the marks and the sample flag while two
' flags suppress their change handlers, so loading a question is not treated as a user edit. User
' changes to either control go through EventUpdateMarks, and checking the sample box first forces
' the marks to 0.
Option Explicit On
Option Strict On

Imports Telerik.WinControls.UI

Public Class UQuestionItem
    Inherits UTextItem

    ''' <summary>
    ''' Set only while SetValues assigns the check box, so CheckBoxSample_CheckedChanged returns at
    ''' once instead of zeroing marks and calling EventUpdateMarks for a value that came from the
    ''' data item.
    ''' </summary>
    Private m_blockCheckBoxSampleCheckedEvent As Boolean
    ''' <summary>
    ''' Set while SetValues writes the marks value, so RadSpinEditorMarks_ValueChanged ignores that
    ''' programmatic change.
    ''' </summary>
    Private m_blockSpinEditorEvent As Boolean

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

#Region " Initialization "

    '************************************************************************
    Private Sub UQuestionItem_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.PrepareButtonsAndLabels()
    End Sub

    '************************************************************************
    Private Sub PrepareButtonsAndLabels()
        Me.AddScreenTipsAndShortcuts()
        Me.GetScaledImages()
    End Sub

    '************************************************************************
    Private Sub AddScreenTipsAndShortcuts()

        Dim objOffice2007ScreenTipElement As RadOffice2007ScreenTipElement = Nothing

        '
        'Marks
        '
        objOffice2007ScreenTipElement = New RadOffice2007ScreenTipElement
        ' Each tip gets a new RadOffice2007ScreenTipElement, because one element is assigned to a
        ' single label's ScreenTip.
        objOffice2007ScreenTipElement.CaptionLabel.Text = "Marks"
        objOffice2007ScreenTipElement.MainTextLabel.Text = "By default the marks value is set to 1. The available range is 0 to 100. Display options for marks are available in the document view. " & _
        ControlChars.NewLine & ControlChars.NewLine & _
        "Marks can be added during question creation or later in Design View or Design Edit."
        RadExtensions.PrepareRadScreenTip(objOffice2007ScreenTipElement, Me.Font)
        Me.RadLabelMarks.LabelElement.ScreenTip = objOffice2007ScreenTipElement

        '
        'Sample
        '
        objOffice2007ScreenTipElement = New RadOffice2007ScreenTipElement
        objOffice2007ScreenTipElement.CaptionLabel.Text = "Sample"
        objOffice2007ScreenTipElement.MainTextLabel.Text = "If checked, the question will be treated as a sample question and will not be numbered on the test document or answer sheet and assigned marks will not be counted. " & _
        ControlChars.NewLine & ControlChars.NewLine & _
        "NOTE: When checked, marks are automatically set to 0 though remain editable."
        RadExtensions.PrepareRadScreenTip(objOffice2007ScreenTipElement, Me.Font)
        Me.RadLabelSample.LabelElement.ScreenTip = objOffice2007ScreenTipElement

    End Sub

    '************************************************************************
    Private Sub GetScaledImages()
    End Sub

#End Region

#Region " Set Values "

    Friend Overrides Sub SetValues(objDataItem As TestItem)

        Dim intWidth As Integer

        intWidth = Me.RadPanelBase.Width

        ' This will initialize the text box controls so that the text box size can be calculated in UpdateControlSizeAndPosition().
        MyBase.SetValues(objDataItem)

        Try
            Me.m_blockSpinEditorEvent = True
            ' A sample question always shows 0 marks, whatever MarksValue holds. Otherwise only
            ' values from 0 to 1000 are applied: a MarksValue of 1500 or -2 leaves the spin editor
            ' showing its previous value.
            If objDataItem.IsSample Then
                Me.RadSpinEditorMarks.Value = CDec(0)
            ElseIf (objDataItem.MarksValue <= CDec(1000)) AndAlso (objDataItem.MarksValue >= CDec(0)) Then
                Me.RadSpinEditorMarks.Value = objDataItem.MarksValue
            End If
            Me.m_blockSpinEditorEvent = False

        Catch ex As ArgumentOutOfRangeException

        End Try

        ' No need to call control size and position method because control is being refreshed after values are set

        Me.m_blockCheckBoxSampleCheckedEvent = True
        ' Assigned after the marks so that the blocked handler cannot overwrite the marks just
        ' loaded.
        Me.RadCheckBoxSample.Checked = objDataItem.IsSample
        Me.m_blockCheckBoxSampleCheckedEvent = False
    End Sub

    '************************************************************************
    Friend Overrides Sub SetTabIndexes()
        MyBase.SetTabIndexes()
    End Sub

    '************************************************************************
    Friend Overrides Sub SetFocus()
        MyBase.SetFocus()
        ' The marks editor is enabled only after the base class has set focus.
        Me.RadSpinEditorMarks.Enabled = True
    End Sub

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Wired to CheckStateChanged, so it runs on every change of check state.
    ''' </summary>
    Private Sub CheckBoxSample_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadCheckBoxSample.CheckStateChanged
        If Me.m_blockCheckBoxSampleCheckedEvent Then Exit Sub

        ' set marks spin editor to 0
        If Me.RadCheckBoxSample.Checked Then
            Me.BlockChangeEvent = True
            Me.RadSpinEditorMarks.Value = CDec(0)
            Me.BlockChangeEvent = False
        End If

        ' update values, autosize and update CT changes; set dirty
        Me.EventUpdateMarks()
    End Sub

    Private Sub RadSpinEditorMarks_ValueChanged(sender As System.Object, e As System.EventArgs) Handles RadSpinEditorMarks.ValueChanged
        ' Returns early only during SetValues. Any other change to the value, whether typed or
        ' spun by the user, is passed to EventUpdateMarks.
        If Me.m_blockSpinEditorEvent Then Exit Sub

        ' update values;autosize and update CT changes; set dirty
        Me.EventUpdateMarks()
    End Sub

#End Region

    Private Sub UQuestionItem_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

    End Sub
End Class
