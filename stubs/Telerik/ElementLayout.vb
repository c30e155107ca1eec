' Stand-in for Telerik UI for WinForms (which can't be had here): helpers shared by the command bar,
' ribbon and docking stand-ins to measure, lay out and paint elements and to show item drop-downs.
Imports System.Collections.ObjectModel
Imports Telerik.WinControls.Primitives

Namespace Telerik.WinControls.UI

    ''' <summary>
    ''' A typed list of elements that are the children of one host element, in the list's order, so
    ''' they are painted and found under the mouse with the host's tree.
    ''' </summary>
    Public Class RadElementHostCollection(Of T As RadElement)
        Inherits Collection(Of T)

        Private ReadOnly m_host As RadElement
        Private ReadOnly m_onInsert As Action(Of T)

        ''' <param name="onInsert">Prepares each element added, for the host's look.</param>
        Public Sub New(host As RadElement, Optional onInsert As Action(Of T) = Nothing)
            m_host = host
            m_onInsert = onInsert
        End Sub

        Public Sub AddRange(ParamArray items As T())
            For Each element In items
                Add(element)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            m_host.Children.Insert(index, item)
            If m_onInsert IsNot Nothing Then m_onInsert(item)
            ElementLayout.Relayout(m_host)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            m_host.Children(index) = item
            ElementLayout.Relayout(m_host)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            m_host.Children.RemoveAt(index)
            ElementLayout.Relayout(m_host)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_host.Children.Clear()
            ElementLayout.Relayout(m_host)
        End Sub
    End Class

    Friend Module ElementLayout

        ''' <summary>Asks the control that owns the element's tree to lay out and paint again.</summary>
        Public Sub Relayout(element As RadElement)
            Dim tree = element.ElementTree
            If tree IsNot Nothing AndAlso tree.Control IsNot Nothing Then
                tree.Control.PerformLayout()
                tree.Control.Invalidate()
            End If
        End Sub

        Public Function Deflate(bounds As Rectangle, padding As Padding) As Rectangle
            Return Rectangle.FromLTRB(bounds.Left + padding.Left, bounds.Top + padding.Top,
                                      Math.Max(bounds.Left + padding.Left, bounds.Right - padding.Right),
                                      Math.Max(bounds.Top + padding.Top, bounds.Bottom - padding.Bottom))
        End Function

        ''' <summary>A size kept within a minimum and a maximum (a maximum of 0 means no limit).</summary>
        Public Function Clamp(size As Size, min As Size, max As Size) As Size
            Dim w = Math.Max(size.Width, min.Width)
            Dim h = Math.Max(size.Height, min.Height)
            If max.Width > 0 Then w = Math.Min(w, max.Width)
            If max.Height > 0 Then h = Math.Min(h, max.Height)
            Return New Size(w, h)
        End Function

        ''' <summary>The size an element needs for its image and text, with its padding, within its limits.</summary>
        Public Function Measure(element As RadElement) As Size
            Dim size As Size
            Dim visual = TryCast(element, LightVisualElement)
            Dim textPrimitive = TryCast(element, TextPrimitive)
            If visual IsNot Nothing Then
                Dim imageSize = If(visual.Image Is Nothing, Size.Empty, visual.Image.Size)
                Dim textSize = Size.Empty
                If visual.DrawText AndAlso Not String.IsNullOrEmpty(visual.Text) Then
                    textSize = TextRenderer.MeasureText(visual.Text, visual.Font)
                End If
                Dim gap = If(imageSize.IsEmpty OrElse textSize.IsEmpty, 0, 2)
                Select Case visual.TextImageRelation
                    Case TextImageRelation.ImageAboveText, TextImageRelation.TextAboveImage
                        size = New Size(Math.Max(imageSize.Width, textSize.Width), imageSize.Height + gap + textSize.Height)
                    Case TextImageRelation.Overlay
                        size = New Size(Math.Max(imageSize.Width, textSize.Width), Math.Max(imageSize.Height, textSize.Height))
                    Case Else
                        size = New Size(imageSize.Width + gap + textSize.Width, Math.Max(imageSize.Height, textSize.Height))
                End Select
            ElseIf textPrimitive IsNot Nothing Then
                size = If(textPrimitive.Text.Length = 0, Size.Empty, TextRenderer.MeasureText(textPrimitive.Text, textPrimitive.Font))
            End If
            size = New Size(size.Width + element.Padding.Horizontal, size.Height + element.Padding.Vertical)
            Return Clamp(size, element.MinSize, element.MaxSize)
        End Function

        ''' <summary>Paints an element into a rectangle, or marks it as not shown when it is collapsed.</summary>
        Public Sub PaintChild(element As RadElement, g As Graphics, bounds As Rectangle)
            If element.Visibility = ElementVisibility.Visible Then
                element.PaintElement(g, bounds)
            Else
                element.Bounds = Rectangle.Empty
            End If
        End Sub

        ''' <summary>Draws the light frame of an item under the mouse, pressed or checked.</summary>
        Public Sub PaintHighlight(g As Graphics, bounds As Rectangle, strong As Boolean)
            If bounds.Width <= 1 OrElse bounds.Height <= 1 Then Return
            Using brush As New SolidBrush(If(strong, Color.FromArgb(255, 204, 228, 247), Color.FromArgb(255, 229, 243, 255)))
                g.FillRectangle(brush, bounds)
            End Using
            Using pen As New Pen(If(strong, Color.FromArgb(255, 153, 209, 255), Color.FromArgb(255, 204, 232, 255)))
                g.DrawRectangle(pen, bounds.Left, bounds.Top, bounds.Width - 1, bounds.Height - 1)
            End Using
        End Sub

        ''' <summary>Draws a small arrow pointing down, centred in a rectangle.</summary>
        Public Sub PaintArrow(g As Graphics, bounds As Rectangle, color As Color)
            Dim cx = bounds.Left + bounds.Width \ 2
            Dim cy = bounds.Top + bounds.Height \ 2
            Using brush As New SolidBrush(color)
                g.FillPolygon(brush, {New Point(cx - 3, cy - 1), New Point(cx + 4, cy - 1), New Point(cx, cy + 3)})
            End Using
        End Sub

        ''' <summary>
        ''' Shows the items as a drop-down menu under a rectangle of the control; choosing an entry
        ''' clicks its item.
        ''' </summary>
        Public Sub ShowDropDown(items As IEnumerable(Of RadItem), owner As Control, bounds As Rectangle)
            If owner Is Nothing Then Return
            Dim menu As New ContextMenuStrip()
            RadDropDownMenu.AddItems(menu.Items, items)
            If menu.Items.Count = 0 Then
                menu.Dispose()
                Return
            End If
            AddHandler menu.Closed, Sub() owner.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(owner, New Point(bounds.Left, bounds.Bottom))
        End Sub
    End Module

End Namespace
