' Stand-in for Telerik UI for WinForms (which can't be had here): the value editors that grids and property grids use.
Namespace Telerik.WinControls.UI

    ''' <summary>
    ''' Base of the editors: an editor element (made on first use by CreateEditorElement) that
    ''' edits a value. The owner calls Initialize, BeginEdit, then EndEdit (or CancelEdit) and
    ''' reads Value. An editor that works through a dialog shows it in BeginEdit.
    ''' </summary>
    Public MustInherit Class BaseInputEditor
        Implements IDisposable

        Private m_element As RadElement

        Public Event ValueChanged As EventHandler

        Protected MustOverride Function CreateEditorElement() As RadElement

        Public ReadOnly Property EditorElement As RadElement
            Get
                If m_element Is Nothing Then m_element = CreateEditorElement()
                Return m_element
            End Get
        End Property

        ''' <summary>The Windows Forms control the editor element edits with, if any.</summary>
        Public ReadOnly Property EditorControl As Control
            Get
                Dim element = TryCast(EditorElement, RadEditorElement)
                Return If(element Is Nothing, Nothing, element.EditorControl)
            End Get
        End Property

        Public MustOverride Property Value As Object

        Public Overridable ReadOnly Property DataType As Type
            Get
                Return GetType(Object)
            End Get
        End Property

        Public Overridable Sub Initialize(owner As Object, value As Object)
            Me.Value = value
        End Sub

        Public Overridable Sub BeginEdit()
            Dim control = EditorControl
            If control IsNot Nothing AndAlso control.CanFocus Then control.Focus()
        End Sub

        Public Overridable Function EndEdit() As Boolean
            Return True
        End Function

        Public Overridable Sub CancelEdit()
        End Sub

        Protected Sub OnValueChanged()
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Overridable Sub Dispose() Implements IDisposable.Dispose
            If m_element IsNot Nothing Then m_element.Dispose()
        End Sub
    End Class

    ''' <summary>Edits a text in a text box.</summary>
    Public Class RadTextBoxEditor
        Inherits BaseInputEditor

        Protected Overrides Function CreateEditorElement() As RadElement
            Dim element As New RadTextBoxEditorElement()
            AddHandler element.TextChanged, Sub(sender, e) OnValueChanged()
            Return element
        End Function

        Public Overrides Property Value As Object
            Get
                Return DirectCast(EditorElement, RadTextBoxElement).Text
            End Get
            Set(value As Object)
                DirectCast(EditorElement, RadTextBoxElement).Text = If(value Is Nothing, String.Empty, value.ToString())
            End Set
        End Property

        Public Overrides ReadOnly Property DataType As Type
            Get
                Return GetType(String)
            End Get
        End Property
    End Class

    ''' <summary>Edits a number in a spin element.</summary>
    Public Class BaseSpinEditor
        Inherits BaseInputEditor

        Protected Overrides Function CreateEditorElement() As RadElement
            Dim element As New RadSpinEditorElement()
            element.MinValue = Decimal.MinValue
            element.MaxValue = Decimal.MaxValue
            AddHandler element.ValueChanged, Sub(sender, e) OnValueChanged()
            Return element
        End Function

        Private ReadOnly Property SpinElement As RadSpinElement
            Get
                Return DirectCast(EditorElement, RadSpinElement)
            End Get
        End Property

        Public Overrides Property Value As Object
            Get
                Return SpinElement.Value
            End Get
            Set(value As Object)
                Dim number As Decimal
                If value IsNot Nothing AndAlso Decimal.TryParse(value.ToString(), number) Then SpinElement.Value = number
            End Set
        End Property

        Public Property MinValue As Decimal
            Get
                Return SpinElement.MinValue
            End Get
            Set(value As Decimal)
                SpinElement.MinValue = value
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return SpinElement.MaxValue
            End Get
            Set(value As Decimal)
                SpinElement.MaxValue = value
            End Set
        End Property

        Public Property [Step] As Decimal
            Get
                Return SpinElement.Step
            End Get
            Set(value As Decimal)
                SpinElement.Step = value
            End Set
        End Property

        Public Property DecimalPlaces As Integer
            Get
                Return SpinElement.DecimalPlaces
            End Get
            Set(value As Integer)
                SpinElement.DecimalPlaces = value
            End Set
        End Property

        Public Overrides ReadOnly Property DataType As Type
            Get
                Return GetType(Decimal)
            End Get
        End Property
    End Class

    ''' <summary>Edits a choice in a drop-down list.</summary>
    Public Class RadDropDownListEditor
        Inherits BaseInputEditor

        Protected Overrides Function CreateEditorElement() As RadElement
            Dim element As New RadDropDownListEditorElement()
            element.DropDownStyle = RadDropDownStyle.DropDownList
            AddHandler element.SelectedIndexChanged, Sub(sender, e) OnValueChanged()
            Return element
        End Function

        Public Overrides Property Value As Object
            Get
                Return DirectCast(EditorElement, RadDropDownListElement).Value
            End Get
            Set(value As Object)
                DirectCast(EditorElement, RadDropDownListElement).Value = value
            End Set
        End Property
    End Class

    Public Class PropertyGridTextBoxEditor
        Inherits RadTextBoxEditor
    End Class

    Public Class PropertyGridSpinEditor
        Inherits BaseSpinEditor

        Public ReadOnly Property TextBoxControl As TextBox
            Get
                Return DirectCast(EditorElement, RadSpinElement).TextBoxControl
            End Get
        End Property
    End Class

    Public Class PropertyGridDropDownListEditor
        Inherits RadDropDownListEditor
    End Class

End Namespace
