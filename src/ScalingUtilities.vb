''' <summary>
''' Converts between the program's universal units and the current scale. Drawing values follow
''' CurrentDrawingScaleFactor (screen or printer), interface values follow the DPI of the screen
''' (CurrentInterfaceScaleFactor). Each counter-scale uses the inverse factor, so scaling and then
''' counter-scaling gives the original value back.
''' </summary>
Public Module ScalingUtilities

    Public Function ScaleDrawingValue(ByVal value As Integer) As Integer
        Return CInt(value * MyGlobalVariables.CurrentDrawingScaleFactor)
    End Function

    Public Function ScaleDrawingValue(ByVal value As Decimal) As Decimal
        Return value * MyGlobalVariables.CurrentDrawingScaleFactor
    End Function

    Public Function CounterScaleDrawingValue(ByVal value As Integer) As Integer
        Return CInt(value * MyGlobalVariables.CurrentDrawingCounterScaleFactor)
    End Function

    Public Function CounterScaleDrawingValue(ByVal value As Decimal) As Decimal
        Return value * MyGlobalVariables.CurrentDrawingCounterScaleFactor
    End Function

    Public Function ScaleInterfaceValue(ByVal value As Integer) As Integer
        Return CInt(value * MyGlobalVariables.CurrentInterfaceScaleFactor)
    End Function

    Public Function CounterScaleInterfaceValue(ByVal value As Integer) As Integer
        Return CInt(value * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
    End Function

    Public Function CounterScaleInterfaceValue(ByVal value As Decimal) As Decimal
        Return value * MyGlobalVariables.CurrentInterfaceCounterScaleFactor
    End Function

    ''' <summary>
    ''' Stores the form's normal (restored) bounds unscaled, so they can be restored at another
    ''' screen DPI.
    ''' </summary>
    Public Sub SaveFormLocationSize(ByVal locationSize As FormLocationSize, ByVal form As Form)
        Dim bounds As Rectangle = If(form.WindowState = FormWindowState.Normal, form.Bounds, form.RestoreBounds)
        locationSize.Left = CounterScaleInterfaceValue(bounds.Left)
        locationSize.Top = CounterScaleInterfaceValue(bounds.Top)
        locationSize.Width = CounterScaleInterfaceValue(bounds.Width)
        locationSize.Height = CounterScaleInterfaceValue(bounds.Height)
    End Sub

    ''' <summary>
    ''' Applies saved bounds, scaled to the current screen DPI. A Width or Height of 0 means nothing
    ''' was saved, and the form keeps its designed place and size. The bounds are shrunk and moved
    ''' as needed to lie within the working area of the screen they fall on.
    ''' </summary>
    Public Sub AdjustFormLocationSizeForScreen(ByVal locationSize As FormLocationSize, ByVal form As Form)
        If locationSize.Width <= 0 OrElse locationSize.Height <= 0 Then Exit Sub

        Dim bounds As New Rectangle(ScaleInterfaceValue(locationSize.Left), ScaleInterfaceValue(locationSize.Top),
                                    ScaleInterfaceValue(locationSize.Width), ScaleInterfaceValue(locationSize.Height))
        Dim workingArea As Rectangle = Screen.FromRectangle(bounds).WorkingArea

        bounds.Width = Math.Min(bounds.Width, workingArea.Width)
        bounds.Height = Math.Min(bounds.Height, workingArea.Height)
        bounds.X = Math.Max(workingArea.Left, Math.Min(bounds.X, workingArea.Right - bounds.Width))
        bounds.Y = Math.Max(workingArea.Top, Math.Min(bounds.Y, workingArea.Bottom - bounds.Height))

        form.StartPosition = FormStartPosition.Manual
        form.Bounds = bounds
    End Sub

End Module
