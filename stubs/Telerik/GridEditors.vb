' Stand-in for Telerik UI for WinForms: the editors the grid opens over a cell.
Namespace Telerik.WinControls.UI

    ''' <summary>The editor of the cells of a decimal column: a spin editor element that may be left empty.</summary>
    Public Class GridSpinEditor
        Inherits BaseSpinEditor

        ''' <summary>The typed number; Nothing while the box is empty.</summary>
        Public Overrides Property Value As Object
            Get
                Dim spin = DirectCast(EditorElement, RadSpinElement)
                If spin.TextBoxControl.Text.Trim().Length = 0 Then Return Nothing
                spin.Validate()
                Return spin.Value
            End Get
            Set(value As Object)
                Dim spin = DirectCast(EditorElement, RadSpinElement)
                Dim number As Decimal
                If value IsNot Nothing AndAlso Decimal.TryParse(value.ToString(), number) Then
                    spin.Value = number
                Else
                    spin.NullableValue = Nothing
                End If
            End Set
        End Property
    End Class

    ''' <summary>The editor of a colour cell: a colour box whose button opens the colour dialog.</summary>
    Public Class GridColorPickerEditor
        Inherits BaseInputEditor

        Protected Overrides Function CreateEditorElement() As RadElement
            Dim element As New RadColorPickerEditorElement()
            AddHandler element.ValueChanged, Sub(sender, e) OnValueChanged()
            Return element
        End Function

        Public Overrides Property Value As Object
            Get
                Return DirectCast(EditorElement, RadColorBoxElement).Value
            End Get
            Set(value As Object)
                If TypeOf value Is Color Then DirectCast(EditorElement, RadColorBoxElement).Value = DirectCast(value, Color)
            End Set
        End Property

        Public Overrides ReadOnly Property DataType As Type
            Get
                Return GetType(Color)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' An editor open over one cell: the editor object the program sees (ActiveEditor), the
    ''' control placed over the cell, and the value it holds.
    ''' </summary>
    Friend Class CellEditor
        Private m_done As Action(Of Boolean)
        Private m_closed As Boolean
        Private ReadOnly m_textBox As TextBox

        Private Sub New(column As GridViewColumn, editor As BaseInputEditor)
            Me.Column = column
            Me.Editor = editor
            Dim element = editor.EditorElement
            If TypeOf element Is RadTextBoxElement Then m_textBox = DirectCast(element, RadTextBoxElement).TextBoxItem.TextBoxControl
            If TypeOf element Is RadSpinElement Then m_textBox = DirectCast(element, RadSpinElement).TextBoxControl
        End Sub

        Public ReadOnly Property Column As GridViewColumn
        Public ReadOnly Property Editor As BaseInputEditor
        ''' <summary>The row whose cell is edited.</summary>
        Public Property Row As GridViewRowInfo

        Public ReadOnly Property Control As Control
            Get
                Return Editor.EditorControl
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return Editor.Value
            End Get
        End Property

        ''' <summary>The editor that suits the column: spin for decimals, a drop-down list for combo boxes, text for the rest.</summary>
        Public Shared Function Create(column As GridViewColumn) As CellEditor
            Dim decimalColumn = TryCast(column, GridViewDecimalColumn)
            If decimalColumn IsNot Nothing Then
                Dim spin As New GridSpinEditor()
                spin.MinValue = decimalColumn.Minimum
                spin.MaxValue = decimalColumn.Maximum
                spin.DecimalPlaces = 2
                Return New CellEditor(column, spin)
            End If
            If TypeOf column Is GridViewComboBoxColumn Then Return New CellEditor(column, New RadDropDownListEditor())
            Return New CellEditor(column, New RadTextBoxEditor())
        End Function

        ''' <summary>Places the control over the cell with the value; done(True) commits, done(False) cancels.</summary>
        Public Sub Open(host As Control, bounds As Rectangle, owner As Object, value As Object, done As Action(Of Boolean))
            m_done = done
            Editor.Initialize(owner, value)
            Editor.EditorElement.Size = bounds.Size
            Control.Bounds = bounds
            host.Controls.Add(Control)
            Hook(Control)
            AddHandler Control.Leave, Sub(s, e)
                                          If Not m_closed AndAlso host.IsHandleCreated Then host.BeginInvoke(New MethodInvoker(Sub() Finish(True)))
                                      End Sub
            Editor.BeginEdit()
        End Sub

        ''' <summary>Puts the focus in the editor's text box (or its control), all text selected.</summary>
        Public Sub Focus()
            If m_textBox IsNot Nothing Then
                m_textBox.Focus()
                m_textBox.SelectAll()
            Else
                Control.Focus()
            End If
        End Sub

        Private Sub Hook(c As Control)
            AddHandler c.KeyDown, AddressOf Editor_KeyDown
            For Each child As Control In c.Controls
                Hook(child)
            Next
        End Sub

        Private Sub Editor_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Finish(True)
            ElseIf e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                Finish(False)
            End If
        End Sub

        Private Sub Finish(commit As Boolean)
            If m_closed Then Return
            m_done(commit)
        End Sub

        ''' <summary>The key that began the edit replaces the text.</summary>
        Public Sub TypeChar(c As Char)
            If m_textBox Is Nothing Then Return
            m_textBox.Text = c.ToString()
            m_textBox.SelectionStart = m_textBox.Text.Length
        End Sub

        ''' <summary>Ends (commit) or cancels the edit and takes the control off the table.</summary>
        Public Sub Close(commit As Boolean)
            If m_closed Then Return
            m_closed = True
            If commit Then Editor.EndEdit() Else Editor.CancelEdit()
            If Control.Parent IsNot Nothing Then Control.Parent.Controls.Remove(Control)
            Editor.Dispose()
        End Sub
    End Class

End Namespace
