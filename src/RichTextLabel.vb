Imports System.ComponentModel
Imports System.Xml.XPath

''' <summary>
''' Rich text split into laid-out lines. The SetLocation overloads place those lines into page
''' columns and move to another column when a line will not fit.
''' </summary>
Public Class RichTextLabel
    Implements IDisposable

#Region "Variables And Properties"

    ''' <summary>
    ''' Set by RichTextLabelCollection.Add to the label's position at the time it was added.
    ''' </summary>
    Private _index As Integer
    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(ByVal value As Integer)
            _index = value
        End Set
    End Property

    Private _key As String = String.Empty
    Public Property Key() As String
        Get
            Return _key
        End Get
        Set(ByVal value As String)
            _key = value
        End Set
    End Property

    ''' <summary>
    ''' Replaced by the constructor. The read-only property stops callers swapping the collection
    ''' out; it does not stop them changing its contents.
    ''' </summary>
    Private _richTextLines As New RichTextLineCollection
    Public ReadOnly Property RichTextLines() As RichTextLineCollection
        Get
            Return _richTextLines
        End Get
    End Property

    Private _left As Decimal
    Public Property Left() As Decimal
        Get
            Return _left
        End Get
        Set(ByVal value As Decimal)
            _left = value
        End Set
    End Property

    Private _width As Decimal
    Public Property Width() As Decimal
        Get
            Return _width
        End Get
        Set(ByVal value As Decimal)
            _width = value
        End Set
    End Property

    Private _height As Decimal
    Public Property Height() As Decimal
        Get
            Return _height
        End Get
        Set(ByVal value As Decimal)
            _height = value
        End Set
    End Property

#End Region

#Region "Sub New"

    ''' <summary>
    ''' The order matters here. Width is stored, the rtf is validated, the lines are built, and
    ''' Height is then read from the lines. Line building uses the validated rtf, never the raw
    ''' argument.
    ''' </summary>
    Public Sub New(ByVal rtf As String, _
                   ByVal text As String, _
                   ByVal width As Decimal, _
                   Optional ByVal isAnswerKey As Boolean = False, _
                   Optional ByVal isHideOnKey As Boolean = False, _
                   Optional ByVal lineSpacing As Decimal = 0, _
                   Optional ByVal answerLineSpacing As Decimal = 0, _
                   Optional ByVal extraLines As Integer = 0, _
                   Optional ByVal keyColor As Color = Nothing, _
                   Optional ByVal hasUnderline As Boolean = False, _
                   Optional ByVal lineColor As Color = Nothing, _
                   Optional ByVal allowHiddenText As Boolean = False, _
                   Optional ByVal hiddenTextColor As Color = Nothing, _
                   Optional ByVal isEvaluationItem As Boolean = False, _
                   Optional ByVal hiddenTextLeader As String = "", _
                   Optional ByVal allowTrailingLineReturns As Boolean = False)
        Me.Width = width

        '' this step validates the rtf to ensure that other steps (like word wrap which depends on clear font) to succeed.
        rtf = RichTextUtilities.ValidateRtf(rtf, text)

        _richTextLines = RichTextLineCreation.CreateRichTextLines(rtf, _
                                                                  text, _
                                                                  width, _
                                                                  isAnswerKey, _
                                                                  isHideOnKey, _
                                                                  lineSpacing, _
                                                                  answerLineSpacing, _
                                                                  extraLines, _
                                                                  keyColor, _
                                                                  hasUnderline, _
                                                                  lineColor, _
                                                                  allowHiddenText, _
                                                                  hiddenTextColor, _
                                                                  isEvaluationItem, _
                                                                  hiddenTextLeader, _
                                                                  allowTrailingLineReturns)


        ' This is a copy taken once. Later changes to the lines or their widths do not update
        ' Height.
        Height = _richTextLines.Height
    End Sub

#End Region ' Sub New

#Region "Methods"

    ''' <summary>
    ''' A line moves to a new column when its height minus its own spacing is more than the space
    ''' left, so the trailing spacing may hang past the column bottom. Example: height 20 with
    ''' spacing 6 still fits when 14 remain. With keepTogether True there is no break at all.
    ''' </summary>
    Friend Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal keepTogether As Boolean) As PageColumn

        Dim rollOutdent As Decimal
        Dim rollSubIndent As Decimal
        Dim rollNumberingLeft As Decimal

        '' set x and y positions for display order positions and page positions
        Dim newColumn As Boolean
        For Each currentLine As MyRichTextLine In RichTextLines
            If currentLine.Height - currentLine.LineSpacing > column.SpaceRemaining And keepTogether = False Then

                'get accumulated Indent width for right justifying text when changing columns
                Dim rollOut As Decimal = column.CurrentXPosition - column.PaddedLeft
                rollOutdent = column.Indent
                rollSubIndent = column.SubIndent
                rollNumberingLeft = column.NumberingLeft


                column = newColumnDelegate.Invoke(False, 0)
                column.CurrentXPosition += rollOut
                column.Indent = rollOutdent
                column.SubIndent = rollSubIndent
                column.NumberingLeft = rollNumberingLeft

                newColumn = True
            End If

            'make sure there isn't an extra line at the beginning of a line
            If newColumn = True Then
                ' This is an exact empty-string test, so whitespace-only lines are kept here.
                ' Extra lines are always kept.
                If currentLine.Text = String.Empty And currentLine.IsExtraLine = False Then
                    newColumn = False
                    Continue For
                End If
            End If

            'adjust current line positions based on current page location for display order positions and page positions
            currentLine.IncrementX(column.CurrentXPosition)
            currentLine.PositionY(column.CurrentYPosition)

            'add to the appropriate column
            column.Particles.Add(currentLine)

            'increment the yPosition of the current column
            column.CurrentYPosition += currentLine.Height
        Next

        ' This may be a different column from the one passed in. Callers must carry on with the
        ' returned column.
        Return column

    End Function

    ''' <summary>
    ''' Like the first overload, but the carried offset is Indent plus SubIndent rather than the
    ''' measured X distance.
    ''' </summary>
    Friend Function SetLocation(ByVal column As PageColumn, _
                                ByVal newColumnDelegate As DelegateNewDocumentColumn, _
                                ByVal keepTogether As Boolean, _
                                ByVal textWidth As Decimal) As PageColumn

        Dim rollOutdent As Decimal
        Dim rollSubIndent As Decimal
        Dim rollNumberingLeft As Decimal

        '' set x and y positions for display order positions and page positions
        Dim newColumn As Boolean
        Dim textStartingPoint As Decimal = column.CurrentXPosition
        For Each currentLine As MyRichTextLine In RichTextLines
            If currentLine.Height - currentLine.LineSpacing > column.SpaceRemaining And keepTogether = False Then

                ''get accumulated Indent width for right justifying text when changing columns
                rollOutdent = column.Indent
                rollSubIndent = column.SubIndent
                rollNumberingLeft = column.NumberingLeft


                column = newColumnDelegate.Invoke(False, 0)
                ' Example: Indent 20 and SubIndent 10 move the new column's X right by 30.
                column.CurrentXPosition += rollOutdent
                column.CurrentXPosition += rollSubIndent
                column.Indent = rollOutdent
                column.SubIndent = rollSubIndent
                column.NumberingLeft = rollNumberingLeft

                newColumn = True
            End If

            'make sure there isn't an extra line at the beginning of a line
            If newColumn = True Then
                If currentLine.Text = String.Empty And currentLine.IsExtraLine = False Then
                    newColumn = False
                    Continue For
                End If
            End If

            'adjust current line positions based on current page location for display order positions and page positions
            currentLine.IncrementX(column.CurrentXPosition)
            currentLine.PositionY(column.CurrentYPosition)

            'add to the appropriate column
            column.Particles.Add(currentLine)

            'increment the yPosition of the current column
            column.CurrentYPosition += currentLine.Height
        Next

        Return column

    End Function

    ''' <summary>
    ''' Answer-sheet version. The new column comes from a delegate with no arguments. Indent and
    ''' NumberingLeft are carried over; SubIndent is not.
    ''' </summary>
    Friend Function SetLocation(ByVal column As PageColumn, _
                                ByVal newColumnDelegate As DelegateNewAnswerSheetColumn, _
                                ByVal keepTogether As Boolean, _
                                ByVal textWidth As Decimal) As PageColumn

        '' set x and y positions for display order positions and page positions
        Dim newColumn As Boolean
        For Each currentLine As MyRichTextLine In RichTextLines
            If currentLine.Height - currentLine.LineSpacing > column.SpaceRemaining And keepTogether = False Then

                Dim accumulatedIndent As Decimal = column.Indent
                Dim rollNumberingLeft As Decimal = column.NumberingLeft

                column = newColumnDelegate.Invoke()
                column.Indent = accumulatedIndent
                column.NumberingLeft = rollNumberingLeft

                ' For right-to-left pages, X is moved left by the text width and the indent so the
                ' text ends at the indented edge. Example: X 500, textWidth 200, indent 20 gives
                ' 280.
                If MyGlobalVariables.IsRightToLeft Then
                    column.CurrentXPosition -= textWidth
                    column.CurrentXPosition -= accumulatedIndent
                Else
                    column.CurrentXPosition += accumulatedIndent
                End If
                newColumn = True
            End If

            'make sure there isn't an extra line at the beginning of a line
            If newColumn = True Then
                ' Trim makes whitespace-only lines count as blank here, unlike the document
                ' overloads.
                If currentLine.Text.Trim() = String.Empty AndAlso currentLine.IsExtraLine = False Then
                    newColumn = False
                    Continue For
                End If
            End If

            'adjust current line positions based on current page location for display order positions and page positions
            currentLine.IncrementX(column.CurrentXPosition)
            currentLine.PositionY(column.CurrentYPosition)

            'add to the appropriate column
            column.Particles.Add(currentLine)

            'increment the yPosition of the current column
            column.CurrentYPosition += currentLine.Height
        Next

        Return column

    End Function

    ''' <summary>
    ''' Reuses existing columns, found by page and column index, instead of creating new ones. Only
    ''' Indent is carried over, and X is left as the fetched column has it.
    ''' </summary>
    Friend Function SetLocation(ByVal column As PageColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn, ByVal keepTogether As Boolean) As PageColumn

        Dim pageColumnIndex As Integer = column.Index
        Dim pageIndex As Integer = column.PageIndex
        Dim rollOutdent As Decimal

        '' set x and y positions for display order positions and page positions
        Dim newColumn As Boolean
        For Each currentLine As MyRichTextLine In RichTextLines

            If currentLine.Height - currentLine.LineSpacing > column.SpaceRemaining And keepTogether = False Then

                'get accumulated Indent width for right justifying text when changing columns
                rollOutdent = column.Indent

                ' Moves to the next column on the same page. After the last column it wraps to
                ' column 0 of the next page.
                If column.Index + 1 < column.NumberOfColumns Then
                    pageColumnIndex += 1
                    pageIndex = column.PageIndex
                    column = previousColumnDelegate.Invoke(pageIndex, pageColumnIndex)
                Else
                    pageColumnIndex = 0
                    pageIndex += 1
                    column = previousColumnDelegate.Invoke(pageIndex, pageColumnIndex)
                End If
                ' Y is reset to the padded top whatever the fetched column's current Y was.
                column.CurrentYPosition = column.PaddedTop
                column.Indent = rollOutdent

                newColumn = True
            End If

            'make sure there isn't an extra line at the beginning of a line
            If newColumn = True Then
                If currentLine.Text = String.Empty And currentLine.IsExtraLine = False Then
                    newColumn = False
                    Continue For
                End If
            End If

            'adjust current line positions based on current page location for display order positions and page positions
            currentLine.IncrementX(column.CurrentXPosition)
            currentLine.PositionY(column.CurrentYPosition)

            'add to the appropriate column
            column.Particles.Add(currentLine)

            'increment the yPosition of the current column
            column.CurrentYPosition += currentLine.Height
        Next

        Return column

    End Function

    ''' <summary>
    ''' Breaks whenever a line does not fit, since there is no keepTogether option. Indent is
    ''' carried over and added to X; SubIndent is not.
    ''' </summary>
    Friend Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn) As PageColumn

        Dim rollOutdent As Decimal
        Dim rollNumberingLeft As Decimal

        '' set x and y positions for display order positions and page positions
        Dim newColumn As Boolean
        For Each currentLine As MyRichTextLine In RichTextLines
            If currentLine.Height - currentLine.LineSpacing > column.SpaceRemaining Then

                rollOutdent = column.Indent

                rollNumberingLeft = column.NumberingLeft

                column = newColumnDelegate.Invoke(False, 0)
                column.CurrentXPosition += rollOutdent
                column.Indent = rollOutdent
                column.NumberingLeft = rollNumberingLeft

                newColumn = True
            End If

            'make sure there isn't an extra line at the beginning of a line
            If newColumn = True Then
                If currentLine.Text.Trim() = String.Empty AndAlso currentLine.IsExtraLine = False Then
                    newColumn = False
                    Continue For
                End If
            End If

            'adjust current line positions based on current page location for display order positions and page positions
            currentLine.IncrementX(column.CurrentXPosition)
            currentLine.PositionY(column.CurrentYPosition)

            'add to the appropriate column
            column.Particles.Add(currentLine)

            'increment the yPosition of the current column
            column.CurrentYPosition += currentLine.Height

        Next

        Return column

    End Function

    ''' <summary>
    ''' Never breaks, so lines can run past the column bottom.
    ''' </summary>
    Friend Function SetLocation(ByVal column As PageColumn) As PageColumn

        '' set x and y positions for display order positions and page positions
        For Each currentLine As MyRichTextLine In RichTextLines

            'adjust current line positions based on current page location for display order positions and page positions
            currentLine.IncrementX(column.CurrentXPosition)
            currentLine.PositionY(column.CurrentYPosition)

            'add to the appropriate column
            column.Particles.Add(currentLine)

            'increment the yPosition of the current column
            column.CurrentYPosition += currentLine.Height

        Next

        Return column

    End Function

    ''' <summary>
    ''' Y is advanced before the Add, but the line's position is already set, so the order does not
    ''' affect it.
    ''' </summary>
    Friend Function SetLocationForDocWordBank(ByVal column As PageColumn) As PageColumn

        '' set x and y positions for display order positions and page positions
        For Each currentLine As MyRichTextLine In RichTextLines

            'adjust current line positions based on current page location for display order positions and page positions
            currentLine.IncrementX(column.CurrentXPosition)
            currentLine.PositionY(column.CurrentYPosition)

            'increment the yPosition of the current column
            column.CurrentYPosition += currentLine.Height

            'add to the appropriate column
            column.Particles.Add(currentLine)

        Next

        Return column

    End Function

    Friend Function SetLocationForAnswerSheet(ByVal column As PageColumn) As PageColumn

        '' set x and y positions for display order positions and page positions
        For Each currentLine As MyRichTextLine In RichTextLines

            'adjust current line positions based on current page location for display order positions and page positions
            currentLine.IncrementX(column.CurrentXPosition)
            currentLine.PositionY(column.CurrentYPosition)

            'add to the appropriate column
            column.Particles.Add(currentLine)

            'increment the yPosition of the current column
            column.CurrentYPosition += currentLine.Height

        Next

        Return column

    End Function

    ''' <summary>
    ''' Breaks whenever a line does not fit. Indent and SubNumberingWidth are both added to the X
    ''' offset in the new column.
    ''' </summary>
    Friend Function SetLocationForAnswerSheet(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn

        '' set x and y positions for display order positions and page positions
        Dim newColumn As Boolean
        For Each currentLine As MyRichTextLine In RichTextLines
            If currentLine.Height - currentLine.LineSpacing > column.SpaceRemaining Then

                Dim accumulatedIndent As Decimal = column.Indent

                Dim accumulatedNumberingLeft As Decimal = column.NumberingLeft
                Dim subNumberingWidth As Decimal = column.SubNumberingWidth

                column = newColumnDelegate.Invoke()
                column.SubNumberingWidth = subNumberingWidth
                column.Indent = accumulatedIndent
                ' Example for right-to-left: X 500, indent 20, subNumberingWidth 15 and line width
                ' 200 give 265. The line's own width is subtracted so that its right edge sits at
                ' the indented position.
                If MyGlobalVariables.IsRightToLeft Then
                    column.CurrentXPosition -= (accumulatedIndent + subNumberingWidth + currentLine.Width)
                Else
                    column.CurrentXPosition += (accumulatedIndent + subNumberingWidth)
                End If
                column.NumberingLeft = accumulatedNumberingLeft

                newColumn = True

            End If

            'make sure there isn't an extra line at the beginning of a line
            If newColumn = True Then
                If currentLine.Text.Trim() = String.Empty AndAlso currentLine.IsExtraLine = False Then
                    newColumn = False
                    Continue For
                End If
            End If

            'adjust current line positions based on current page location for display order positions and page positions
            currentLine.IncrementX(column.CurrentXPosition)
            currentLine.PositionY(column.CurrentYPosition)

            'add to the appropriate column
            column.Particles.Add(currentLine)

            'increment the yPosition of the current column
            column.CurrentYPosition += currentLine.Height

        Next

        Return column

    End Function

    ''' <summary>
    ''' Returns 0 when there are no lines, the default for an Integer function that ends without
    ''' Return.
    ''' </summary>
    Friend Function AcquireFirstLineTextWidth() As Integer

        If RichTextLines.Count > 0 Then
            Return RichTextLines(0).GetActualTextWidth
        End If

    End Function

    ''' <summary>
    ''' Returns 0 when there are no lines.
    ''' </summary>
    Friend Function AcquireFirstLineWidth() As Decimal

        If RichTextLines.Count > 0 Then
            Return RichTextLines(0).Width
        End If

    End Function

    ''' <summary>
    ''' Changes only the widths. Positions set by SetLocation are not recalculated.
    ''' </summary>
    Friend Sub AdjustRichTextLineWidth(ByVal newWidth As Integer)

        For Each currentLine As MyRichTextLine In RichTextLines
            currentLine.Width = newWidth
        Next

    End Sub

    ''' <summary>
    ''' Returns 0 when empty. Converting a Decimal to Integer rounds half to even, so 12.5 becomes
    ''' 12.
    ''' </summary>
    Function AcquireFirstLineHeight() As Integer

        If RichTextLines.Count > 0 Then

            Return RichTextLines(0).Height

        End If

    End Function

    ''' <summary>
    ''' Spacing is left out only when there is more than one line; a single line's full height is
    ''' returned.
    ''' </summary>
    Function AcquireFirstLineHeightSansSpacing() As Integer

        If RichTextLines.Count > 0 Then

            If RichTextLines.Count > 1 Then
                Return RichTextLines(0).Height - RichTextLines(0).LineSpacing
            Else
                Return RichTextLines(0).Height
            End If

        End If

    End Function

    ''' <summary>
    ''' Applies the same value to every line.
    ''' </summary>
    Public Sub SetIsHideOnKey(ByVal isHideOnKey As Boolean)

        For Each currentLine As MyRichTextLine In RichTextLines
            currentLine.IsHideOnKey = isHideOnKey
        Next

    End Sub

#End Region '' Methods

#Region "Sub Dispose"

    ' To detect redundant calls
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The label owns its lines and disposes them. The lines must not be used after this.
        If Not Me.disposedValue Then
            If disposing Then
                If _richTextLines IsNot Nothing Then
                    _richTextLines.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code. Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region ''Region "Sub Dispose"

End Class
