' Stand-in for Telerik UI for WinForms (which can't be had here): menu items and drop-down (context) menus, shown as context menu strips.
Namespace Telerik.WinControls.UI

    ''' <summary>A menu entry: its text, image, check state and sub-items; a click raises Click.</summary>
    Public Class RadMenuItem
        Inherits RadItem

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public ReadOnly Property Items As New RadItemOwnerCollection()
        Public Property Image As Image
        Public Property IsChecked As Boolean
        Public Property CheckOnClick As Boolean

        Protected Overrides Sub OnClick(e As EventArgs)
            If CheckOnClick Then IsChecked = Not IsChecked
            MyBase.OnClick(e)
        End Sub
    End Class

    Public Class RadMenuSeparatorItem
        Inherits RadItem
    End Class

    ''' <summary>
    ''' A drop-down menu of items. Showing it raises DropDownOpening (which may cancel) and then
    ''' shows its visible items in a context menu strip.
    ''' </summary>
    Public Class RadDropDownMenu
        Implements IDisposable

        Private m_strip As ContextMenuStrip

        Public Event DropDownOpening As CancelEventHandler

        Public ReadOnly Property Items As New RadItemOwnerCollection()

        Public Sub Show(control As Control, location As Point)
            If Not RaiseOpening() Then Return
            If m_strip IsNot Nothing Then m_strip.Dispose()
            m_strip = New ContextMenuStrip()
            AddItems(m_strip.Items, Items)
            m_strip.Show(control, location)
        End Sub

        ''' <summary>Raises DropDownOpening; False when a handler cancels the opening.</summary>
        Friend Function RaiseOpening() As Boolean
            Dim args As New CancelEventArgs()
            RaiseEvent DropDownOpening(Me, args)
            Return Not args.Cancel
        End Function

        ''' <summary>Fills a tool strip collection with the visible items (and their sub-items).</summary>
        Friend Shared Sub AddItems(target As ToolStripItemCollection, source As IEnumerable(Of RadItem))
            For Each item In source
                If item.Visibility <> ElementVisibility.Visible Then Continue For
                If TypeOf item Is RadMenuSeparatorItem Then
                    target.Add(New ToolStripSeparator())
                    Continue For
                End If
                Dim entry As New ToolStripMenuItem(item.Text) With {.Enabled = item.Enabled}
                Dim menuItem = TryCast(item, RadMenuItem)
                If menuItem IsNot Nothing Then
                    entry.Image = menuItem.Image
                    entry.Checked = menuItem.IsChecked
                    AddItems(entry.DropDownItems, menuItem.Items)
                End If
                Dim source2 = item
                AddHandler entry.Click, Sub(sender, e) source2.PerformClick()
                target.Add(entry)
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If m_strip IsNot Nothing Then m_strip.Dispose()
        End Sub
    End Class

    Public Class RadContextMenu
        Inherits RadDropDownMenu
    End Class

End Namespace
