' Holds the position and size of a page as plain decimal properties, with the standard dispose
' pattern in which disposing releases nothing and only sets a flag.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports System.Drawing.Drawing2D

Public Class PageDimensions

    Implements IDisposable

    Public Property Top As Decimal
    Public Property Height As Decimal
    Public Property Width As Decimal
    Public Property Left As Decimal
    Public Property Right As Decimal

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)

        If Not Me.disposedValue Then

            If disposing Then

            End If

        End If

        ' The flag is set on every call, including repeat calls, which have no other effect.
        Me.disposedValue = True

    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose

        Me.Dispose(True)
        GC.SuppressFinalize(Me)

    End Sub

End Class
