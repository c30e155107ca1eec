''' <summary>
''' Sets the tab order of a container's controls from where they stand, throughout its nested
''' containers.
''' </summary>
Public Class TabOrderManager

    ''' <summary>
    ''' AcrossFirst goes along each row, left to right, before the next row down; DownFirst goes
    ''' down each column before the next column to the right.
    ''' </summary>
    Public Enum TabScheme
        AcrossFirst
        DownFirst
    End Enum

    Private ReadOnly m_container As Control

    Public Sub New(ByVal container As Control)
        m_container = container
    End Sub

    Public Sub SetTabOrder(ByVal scheme As TabScheme)
        SetTabOrder(m_container, scheme)
    End Sub

    Private Shared Sub SetTabOrder(ByVal container As Control, ByVal scheme As TabScheme)
        Dim controls As List(Of Control) = container.Controls.Cast(Of Control)().ToList()
        If scheme = TabScheme.AcrossFirst Then
            controls = controls.OrderBy(Function(c) c.Top).ThenBy(Function(c) c.Left).ToList()
        Else
            controls = controls.OrderBy(Function(c) c.Left).ThenBy(Function(c) c.Top).ToList()
        End If
        For i As Integer = 0 To controls.Count - 1
            controls(i).TabIndex = i
            If controls(i).HasChildren Then SetTabOrder(controls(i), scheme)
        Next
    End Sub

End Class
