' Stand-in for Telerik UI for WinForms (which can't be had here): the status strip at the bottom of a
' form, its items side by side, with a sizing grip at the right.
Namespace Telerik.WinControls.UI

    Public Class RadStatusStrip
        Inherits RadControl

        Private m_panel As RadElement
        Private m_items As RadElementHostCollection(Of RadItem)

        Public Sub New()
            Dock = DockStyle.Bottom
            Height = Font.Height + 10
        End Sub

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_panel = New StatusStripItemsPanel()
            parent.Children.Add(m_panel)
            m_items = New RadElementHostCollection(Of RadItem)(m_panel)
        End Sub

        Public ReadOnly Property Items As RadElementHostCollection(Of RadItem)
            Get
                Return m_items
            End Get
        End Property

        Public Property SizingGrip As Boolean = True

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim form = FindForm()
            If SizingGrip AndAlso form IsNot Nothing AndAlso form.FormBorderStyle = FormBorderStyle.Sizable Then
                ControlPaint.DrawSizeGrip(e.Graphics, BackColor, ClientSize.Width - 16, ClientSize.Height - 16, 16, 16)
            End If
        End Sub
    End Class

    ''' <summary>Lays the items of a status strip out from the left, each as wide as it needs.</summary>
    Friend Class StatusStripItemsPanel
        Inherits RadElement

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim x = bounds.Left + 2
            For Each item In Children
                If item.Visibility = ElementVisibility.Collapsed Then
                    item.Bounds = Rectangle.Empty
                    Continue For
                End If
                Dim w = ElementLayout.Measure(item).Width + 8
                ElementLayout.PaintChild(item, g, New Rectangle(x + item.Margin.Left, bounds.Top + 2, w, bounds.Height - 4))
                x += w + item.Margin.Horizontal
            Next
        End Sub
    End Class

End Namespace
