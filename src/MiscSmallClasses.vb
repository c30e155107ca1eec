Imports Telerik.WinControls.UI
Imports ZallaLor.AYTRichTextBoxPrintControl

Public Class MyAytRichTextBox
    Inherits RichTextBoxControl

    Private _showBorder As Boolean = True
    Private _isAnswer As Boolean
    ''' <summary>
    ''' Roles start empty rather than Nothing, so callers can compare without a null check.
    ''' </summary>
    Private _textBoxRole As String = String.Empty

    Public Property ShowBorder() As Boolean
        Get
            Return Me._showBorder
        End Get
        Set(ByVal value As Boolean)
            Me._showBorder = value
        End Set
    End Property

    Public Property IsAnswer() As Boolean
        Get
            Return Me._isAnswer
        End Get
        Set(ByVal value As Boolean)
            Me._isAnswer = value
        End Set
    End Property

    Public Property TextBoxRole() As String
        Get
            Return Me._textBoxRole
        End Get
        Set(ByVal value As String)
            Me._textBoxRole = value
        End Set
    End Property

    'Still an issue coming from the PDF-XChange control, but this is not the appropriate location to resolve the issues caused by it.
    '   1) PDF-XChange modifies the window style (and more) of its PrintControl;
    '   2) This causes our standard message structure (m.WParam, m.LParam, etc.) to be misaligned, skipping elements that should be zero but are instead containing
    '      the component of the address of the PDF-XChange control itself.
    '   3) When the standard window procedure then processes these misaligned elements, elements which should contain null values cause errors when dereferenced.

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Only these three exception types are swallowed, so that message is dropped without
        ' further handling. Any other exception still propagates from base processing.
        Try
            MyBase.WndProc(m)
        Catch e As ArgumentException

        Catch e As NullReferenceException

        Catch e As ObjectDisposedException

        End Try
    End Sub

    '========================================================================================================================
    'We MUST override OnLostFocus and OnGotFocus because TabStops can CEASE to function otherwise!
    '========================================================================================================================
    'All that is seemingly needed in this SPECIFIC project is the ability to control the fore and back colors of the textbox,
    'AND of their parent panels.
    'Therefore do NOT make changes here that cause other behaviors; if it does not directly impact coloration, ignore it!

    Protected Overrides Sub OnLostFocus(e As EventArgs)
        MyBase.OnLostFocus(e)

        'Has Lost focus	Reset BG Color
        'Must take care, here, to delay resetting ONLY until after anti-flicker processing...
        DoAdditionalPainting()
    End Sub

    Protected Overrides Sub OnGotFocus(e As EventArgs)
        MyBase.OnGotFocus(e)

        DoAdditionalPainting()
    End Sub

    Protected Overrides Sub OnContextMenuStripChanged(ByVal e As EventArgs)
        Try
            MyBase.OnContextMenuStripChanged(e)
        Catch ex As ObjectDisposedException
            'sometimes gets thrown if one of these events occurs after form is closed
        End Try
    End Sub

    Private Sub DoAdditionalPainting()
        ' This runs after the base focus handler, so Focused already reflects the new state.
        If Me.Focused Then
            Me.DrawTextBoxBorderFocused()
        Else
            Me.DrawTextBoxBorder()
        End If
    End Sub

    Public Sub DrawTextBoxBorder()
        If Me.ShowBorder Then
            ' When ShowBorder is True, the parent must be a RadPanel. Any other parent makes
            ' DirectCast throw, and a missing parent fails on the BackColor assignment.
            Dim myRadPanel = DirectCast(Me.Parent, RadPanel)
            If Me.IsAnswer Then
                myRadPanel.BackColor = RadFormWorkspace.MyAnswerKeyColor
            Else
                myRadPanel.BackColor = RadFormWorkspace.MyThemeColorGray1
            End If
            myRadPanel.Padding = New Padding(ScalingUtilities.ScaleInterfaceValue(1))
            myRadPanel.Margin = New Padding(ScalingUtilities.ScaleInterfaceValue(3))
        End If
    End Sub

    Public Sub DrawTextBoxBorderFocused()
        If Me.ShowBorder Then
            Dim myRadPanel = DirectCast(Me.Parent, RadPanel)
            myRadPanel.BackColor = RadFormWorkspace.MyThemeColorHighlight1
            ' Padding plus margin stays at 4 scaled units in both states (1 + 3 unfocused, 2 +
            ' 2 focused). The panel's outer footprint stays the same, and only the coloured
            ' border thickens.
            myRadPanel.Padding = New Padding(ScalingUtilities.ScaleInterfaceValue(2))
            myRadPanel.Margin = New Padding(ScalingUtilities.ScaleInterfaceValue(2))
        End If
    End Sub


End Class


Public Class MyGridColorPickerEditor
    Inherits GridColorPickerEditor

    ''' <summary>
    ''' These flags belong to the editor instance, so loads are counted across every element it
    ''' creates.
    ''' </summary>
    Private m_firstLoad As Boolean = True
    Private m_secondLoad As Boolean = True

    Protected Overrides Function CreateEditorElement() As Telerik.WinControls.RadElement
        Dim element As Telerik.WinControls.RadElement = MyBase.CreateEditorElement()
        Dim colorPickerEditorElement As RadColorPickerEditorElement = CType(element, RadColorPickerEditorElement)
        Dim colorBoxElement As RadColorBoxElement = colorPickerEditorElement
        Dim myColorDialog As Telerik.WinControls.RadColorDialog = colorBoxElement.ColorDialog
        Dim radColorSelector = DirectCast(myColorDialog.ColorDialogForm.RadColorSelector, RadColorSelector)

        PrepareColorDialog(DirectCast(myColorDialog.ColorDialogForm, RadColorDialogForm))
        ' A handler is added on each call, and all of them share the same load flags.
        AddHandler radColorSelector.Load, AddressOf ColorSelector_Load
        Return element
    End Function
    Private Sub ColorSelector_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim myColorSelector As RadColorSelector = CType(sender, RadColorSelector)
        Dim mainColorDialogForm As RadColorDialogForm = CType(myColorSelector.ParentForm, RadColorDialogForm)

        'scale to 100%...
        'then re-descale the children of the RFD...

        If m_firstLoad Then
            m_firstLoad = False
        Else
            If m_secondLoad Then
                m_secondLoad = False
                ' Control.Scale multiplies the current bounds, so with a factor of 1.25 a 400
                ' px wide form becomes 500 px. Each later Load scales it again from its
                ' current size.
                mainColorDialogForm.Scale(New System.Drawing.SizeF(MyGlobalVariables.CurrentInterfaceScaleFactor, MyGlobalVariables.CurrentInterfaceScaleFactor))
                ' A factor of 1 leaves the selector unchanged on the second load.
                myColorSelector.Scale(New System.Drawing.SizeF(1, 1))
            Else
                mainColorDialogForm.Scale(New System.Drawing.SizeF(MyGlobalVariables.CurrentInterfaceScaleFactor, MyGlobalVariables.CurrentInterfaceScaleFactor))
                ' From the third load on, the selector also gets the counter factor on top of
                ' the form's scaling.
                myColorSelector.Scale(New System.Drawing.SizeF(MyGlobalVariables.CurrentInterfaceCounterScaleFactor, MyGlobalVariables.CurrentInterfaceCounterScaleFactor))
            End If
        End If
    End Sub
    Private Sub PrepareColorDialog(ByVal myColorDialogForm As RadColorDialogForm)
        myColorDialogForm.Text = "Color"
        myColorDialogForm.ShowWebColors = True
        myColorDialogForm.ShowProfessionalColors = False
        myColorDialogForm.ShowBasicColors = True
        myColorDialogForm.ShowSystemColors = False
        myColorDialogForm.ShowHEXColorValue = True
        myColorDialogForm.AllowColorPickFromScreen = False
        myColorDialogForm.ShowCustomColors = True
        myColorDialogForm.ActiveMode = Telerik.WinControls.ColorPickerActiveMode.Basic
    End Sub
End Class


Public Class MyRadLabel
    Inherits RadLabel
    ''' <summary>
    ''' Reporting RadLabel's name makes themes styled for RadLabel apply to this subclass. The
    ''' setter ignores any assigned value.
    ''' </summary>
    Public Overrides Property ThemeClassName As String
        Get
            Return GetType(RadLabel).FullName
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Sub New()
    End Sub
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        ' Only a label with an image is rescaled, using its current width. The alignment below
        ' is applied either way.
        If Image IsNot Nothing Then
            ScaledImages.GetLabelScaledImage(Me, Image.Size.Width)
        End If
        Me.ImageAlignment = Drawing.ContentAlignment.MiddleRight
    End Sub
End Class

Public Class MyRadTreeNode
    Inherits RadTreeNode
    Private _itemInternalName As String = String.Empty

    Public Property ItemInternalName As String
        Get
            Return Me._itemInternalName
        End Get
        Set(ByVal value As String)
            Me._itemInternalName = value
        End Set
    End Property

    Public Sub New(ByVal name As String)
        ' The name becomes the node's text. ItemInternalName is separate and starts empty.
        MyBase.New(name)
    End Sub
End Class
