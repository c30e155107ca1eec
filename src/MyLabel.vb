' Holds a piece of text placed on a page and draws it through GDI+, scaled by a zoom factor and
' shifted by scroll offsets. Constructors clone the given font and size the label from
' StringUtilities measurements, while CreateMultiTextLines wraps the text in a hidden RichTextBox,
' stores each wrapped line in TextLines and sets Height from their count. The overriding Draw
' decides from the answer-key flags and its key argument whether DrawLabel paints the text. The
' five-argument Draw and DrawMultiTextLines are separate output paths, and the latter needs
' CreateMultiTextLines to have filled TextLines and TextLineHeight first.
Option Explicit On
Option Infer Off
Imports Telerik.WinControls.UI
Imports System.Text

Partial Public Class MyLabel
    Inherits Particle
    Implements ICloneable

#Region "Class Level Variable Declaration"
    ''' <summary>
    ''' Counter-scaled content height written by MyRichTextBox_ContentsResized and read by
    ''' CreateMultiTextLines straight after it raises that event.
    ''' </summary>
    Dim m_myRichTextBoxHeight As Integer
#End Region


#Region "Properties"
    Public Property Index() As Integer
    ''' <summary>
    ''' Matched by LabelCollection's string indexer and set by its keyed Add.
    ''' </summary>
    Public Property Key() As String = String.Empty
    Public Property Visible() As Boolean = True
    Public Property Text() As String = String.Empty
    Public Property Top() As Decimal
    Public Property Height() As Decimal
    Public Property Width() As Decimal
    Public Property Left() As Decimal
    Public Property MyFont() As Font
    Public Property Color() As Color = Drawing.Color.Black
    Public Property DrawInRectangle() As Boolean
    Public Property PageAlignment() As Integer
    Public Property Alignment() As StringAlignment = StringAlignment.Near
    Public Property LineAlignment() As StringAlignment = StringAlignment.Near
    Public Property IsMultiTextLine() As Boolean
    ''' <summary>
    ''' Wrapped lines filled by CreateMultiTextLines and drawn one per row by DrawMultiTextLines.
    ''' </summary>
    Public Property TextLines() As New MyCollections.TCollection(Of String)
    ''' <summary>
    ''' Height of one wrapped line, measured from "M" in the wrapping font; DrawMultiTextLines also
    ''' uses it as the row step.
    ''' </summary>
    Public Property TextLineHeight() As Decimal
#End Region

    Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Width is the unwrapped measured width and Height one line's height, so the label holds the
    ''' text on a single line.
    ''' </summary>
    Sub New(ByVal text As String, ByVal objFont As Font, ByVal objColor As Color)
        MyBase.New()

        ' The font is cloned so Dispose releases the label's own copy and never the caller's font.
        MyFont = CType(objFont.Clone, Font)
        Me.Text = text
        Color = objColor


        Dim myStringWidth As Decimal = StringUtilities.GetNonBufferedStringWidth(Me.Text, Me.MyFont)

        Me.Width = myStringWidth
        Me.Height = StringUtilities.GetSingleLineStringHeight(Me.Text, Me.MyFont)
    End Sub

    ''' <summary>
    ''' Width is capped at maximumWidth and height is measured with wrapping at the resulting width;
    ''' e.g. text measuring 300 with maximumWidth 200 gets Width 200 and a multi-line height, while
    ''' text measuring 150 keeps Width 150.
    ''' </summary>
    Sub New(ByVal text As String, ByVal objFont As Font, ByVal objColor As Color, ByVal maximumWidth As Integer)
        MyBase.New()

        MyFont = CType(objFont.Clone, Font)
        Me.Text = text
        Color = objColor

        Dim myStringWidth As Decimal = StringUtilities.GetNonBufferedStringWidth(Me.Text, Me.MyFont)

        If myStringWidth > maximumWidth Then
            Me.Width = maximumWidth
        Else
            Me.Width = myStringWidth
        End If
        Me.Height = StringUtilities.GetMultiLineStringHeight(Me.Text, Me.MyFont, Me.Width)
    End Sub

    ''' <summary>
    ''' Takes the size as given, with no measuring.
    ''' </summary>
    Sub New(ByVal text As String, ByVal width As Decimal, ByVal height As Decimal, ByVal objFont As Font, ByVal objColor As Color)
        MyBase.New()

        MyFont = CType(objFont.Clone, Font)
        Me.Text = text
        Color = objColor

        Me.Width = width
        Me.Height = height

    End Sub

#Region "Method:  CreateMultiTextLines - To accomodate multi-line text wrapping"

    ''' <summary>
    ''' Lays the text out in a hidden RichTextBox at the given width, reads back where each visual
    ''' line starts, and stores the lines in TextLines. Height is then replaced by line count times
    ''' TextLineHeight, so this must run before DrawMultiTextLines.
    ''' </summary>
    Friend Sub CreateMultiTextLines(ByVal width As Decimal, ByVal myFont As Font, ByVal text As String, ByVal myColor As Color)
        Dim bufferRichTextBox As RichTextBox = Nothing
        Try

            bufferRichTextBox = New RichTextBox
            bufferRichTextBox.CreateControl() ' Mono lays text out only in a box with a handle, at the width it has then
            AddHandler bufferRichTextBox.ContentsResized, AddressOf MyRichTextBox_ContentsResized
            bufferRichTextBox.ScrollBars = RichTextBoxScrollBars.None
            bufferRichTextBox.ShowSelectionMargin = False
            bufferRichTextBox.WordWrap = True
            ' The height the handler records is taken while the box is only 10 wide, which wraps
            ' the text into at least as many lines as the final, wider width.
            bufferRichTextBox.Width = 10
            bufferRichTextBox.Font = myFont
            bufferRichTextBox.Text = text
            MonoRichTextBox.SetRtf(bufferRichTextBox, bufferRichTextBox.Rtf)        'Expand the rich text box (Mono reads a final \par back as one more line)
            MonoRichTextBox.RaiseContentsResized(bufferRichTextBox) ' Mono's box raises no ContentsResized itself
            ' The final width converts the page width to drawing scale and takes off two scaled
            ' units; the height converts the recorded content height back to drawing scale, so the
            ' scan below covers every line.
            bufferRichTextBox.Width = CInt(width * MyGlobalVariables.CurrentDrawingPersistedScaleFactor) - ScalingUtilities.ScaleDrawingValue(2)
            bufferRichTextBox.Height = CInt(m_myRichTextBoxHeight * MyGlobalVariables.CurrentDrawingPersistedScaleFactor)
            If MyGlobalVariables.IsRightToLeft Then bufferRichTextBox.RightToLeft = Windows.Forms.RightToLeft.Yes
            Dim myString As String = String.Empty
            Me.TextLines.Clear()
            Dim myPoint As Point
            Dim myIndex As Integer
            Dim myStartIndex As Integer
            Dim myLine As Integer
            Dim myStartLine As Integer
            ' Walks every pixel row of the client area, its last row included, and reads the
            ' character at the left edge, or the right edge for right-to-left text, so each row
            ' maps to a line number.
            For ii As Integer = 0 To bufferRichTextBox.ClientRectangle.Height
                If MyGlobalVariables.IsRightToLeft Then
                    myPoint = New Point(bufferRichTextBox.ClientRectangle.Width, ii)
                Else
                    myPoint = New Point(0, ii)
                End If
                myIndex = bufferRichTextBox.GetCharIndexFromPosition(myPoint)
                myLine = bufferRichTextBox.GetLineFromCharIndex(myIndex)
                If myLine <> myStartLine Then
                    myStartLine = myLine
                    bufferRichTextBox.Select(myStartIndex, 0) ' Mono's box may empty a selection ending at a line start on the line where the last one ended
                    bufferRichTextBox.Select(myStartIndex, myIndex - myStartIndex)
                    myString = bufferRichTextBox.SelectedText
                    myStartIndex = myIndex
                    Me.TextLines.Add(CStr(myString.Clone))
                End If
            Next
            ' The text from the last line start to the end becomes the final entry, so TextLines
            ' always gets one more entry than the number of line changes found, even for empty
            ' text.
            If myStartIndex < 0 Then myStartIndex = 0
            bufferRichTextBox.Select(myStartIndex, bufferRichTextBox.TextLength - myStartIndex)
            myString = bufferRichTextBox.SelectedText
            Me.TextLines.Add(CStr(myString.Clone))
            Me.TextLineHeight = StringUtilities.GetSingleLineStringHeight("M", myFont)

            ' E.g. 3 lines with a TextLineHeight of 14.5 give a Height of 43.5.
            Me.Height = CType(CUInt(Me.TextLines.Count) * Me.TextLineHeight, Decimal)
        Finally
            ' The box is released in Finally, so it does not outlive a failed layout.
            If Not bufferRichTextBox Is Nothing Then
                If Not bufferRichTextBox.IsDisposed Then
                    RemoveHandler bufferRichTextBox.ContentsResized, AddressOf MyRichTextBox_ContentsResized
                    bufferRichTextBox.Rtf = String.Empty
                    bufferRichTextBox.Dispose()
                End If

            End If
        End Try
    End Sub

#End Region

#Region "Method:  MyRichTextBox_ContentsResized"
    Private Sub MyRichTextBox_ContentsResized(ByVal sender As Object, ByVal e As System.Windows.Forms.ContentsResizedEventArgs)
        ' Stores the new content height in unscaled units, which CreateMultiTextLines later scales
        ' back up.
        m_myRichTextBoxHeight = ScalingUtilities.CounterScaleDrawingValue(e.NewRectangle.Height)
    End Sub
#End Region

#Region "Method:  Draw (Used in Output)"
    ''' <summary>
    ''' Output path for a single text block: it uses 96% of the label's width and always centers the
    ''' text vertically, whatever LineAlignment holds.
    ''' </summary>
    Friend Overloads Sub Draw(ByVal myGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As StringFormat)


        If Me.Visible = False Then Exit Sub
        ' E.g. Width 200 at zoom 1.5 gives a rectangle 288 wide rather than 300.
        Dim myX As Decimal = CType(CType(CType(Me.Width, Double) * 0.96, Decimal), Decimal)

        Dim myRectangleX As Decimal = (Me.Left * zoom) - leftOffset
        Dim myRectangleY As Decimal = (Me.Top * zoom) - topOffset

        Dim myRectangleW As Decimal = myX * zoom
        Dim myRectangleH As Decimal = Me.Height * zoom

        Dim myFont As Font = Nothing
        Dim myBrush As SolidBrush = Nothing
        Dim myStringFormat As StringFormat = Nothing

        Try
            If Not Me.MyFont Is Nothing Then
                Try
                    ' The font size is scaled by zoom, e.g. 10pt at zoom 1.5 draws at 15pt; a
                    ' missing font falls back to a default size-9 font.
                    myFont = New Font(CType(Me.MyFont.Name, String), Me.MyFont.Size * CType(zoom, Single), Me.MyFont.Style)
                Catch ex As NullReferenceException
                    myFont = FontUtilities.GetInitialDefaultFont(9)
                End Try
            Else
                myFont = FontUtilities.GetInitialDefaultFont(9)
            End If
            myBrush = New SolidBrush(Me.Color)

            Dim myRect As New RectangleF(CType(myRectangleX, Single), CType(myRectangleY, Single), CType(myRectangleW, Single), CType(myRectangleH, Single))


            ' The caller's format is cloned so the settings below, and its disposal in Finally,
            ' leave the shared StringFormat untouched.
            myStringFormat = CType(objStringFormat.Clone, Drawing.StringFormat)

            myStringFormat.Alignment = Me.Alignment
            myStringFormat.LineAlignment = StringAlignment.Center
            myStringFormat.Trimming = StringTrimming.None
            ' FormatFlags is reassigned here, so adding the right-to-left flag next cannot count
            ' it twice.
            myStringFormat.FormatFlags = StringFormatFlags.FitBlackBox + StringFormatFlags.NoClip

            If MyGlobalVariables.IsRightToLeft Then myStringFormat.FormatFlags += StringFormatFlags.DirectionRightToLeft


            ' The rectangle form positions the text inside the label's box by alignment, while the
            ' point form aligns it around the top-left corner.
            If Me.DrawInRectangle = True Then
                myGraphics.DrawString(Me.Text, myFont, myBrush, myRect, myStringFormat)
            Else
                myGraphics.DrawString(Me.Text, myFont, myBrush, CType(myRectangleX, Single), CType(myRectangleY, Single), myStringFormat)
            End If
        Finally
            If Not myBrush Is Nothing Then myBrush.Dispose()
            If Not myFont Is Nothing Then
                myFont.Dispose()
            End If
            If Not myStringFormat Is Nothing Then
                myStringFormat.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region "Method:  GetCharacterCode - Gets the character code number"
    ''' <summary>
    ''' UTF-32 encodes the character as four bytes, which are read back as one Int32; on a
    ''' little-endian machine this is the character's code point, e.g. 65 for "A".
    ''' </summary>
    Function GetCharacterCode(ByVal character As Char) As Integer
        Dim b As New UTF32Encoding()
        Dim encodedBytes As Byte() = b.GetBytes(character.ToString.ToCharArray)
        Return BitConverter.ToInt32(encodedBytes, 0)
    End Function

#End Region

#Region "Method:  DrawMultiTextLines (Used in Output)"

    ''' <summary>
    ''' Draws each entry of TextLines on its own row, one line height apart, and works on whatever
    ''' CreateMultiTextLines last stored.
    ''' </summary>
    Friend Sub DrawMultiTextLines(ByVal myGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As StringFormat)

        If Me.Visible = False Then Exit Sub
        Dim myRectangleX As Decimal
        If MyGlobalVariables.IsRightToLeft Then
            ' For right-to-left text the x anchor is the label's right edge, so lines start from
            ' that side.
            myRectangleX = ((Me.Left + Me.Width) * zoom) - leftOffset
        Else
            myRectangleX = (Me.Left * zoom) - leftOffset
        End If
        Dim myRectangleY As Decimal = (Me.Top * zoom) - topOffset

        Dim myRectangleW As Decimal = Me.Width * zoom
        Dim myRectangleLineH As Decimal = Me.TextLineHeight * zoom

        Dim myFont As Font = Nothing
        Dim myBrush As SolidBrush = Nothing
        Dim myStringFormat As StringFormat = Nothing

        Try
            If Not Me.MyFont Is Nothing Then
                Try
                    myFont = New Font(CType(Me.MyFont.Name, String), Me.MyFont.Size * CType(zoom, Single), Me.MyFont.Style)
                Catch ex As NullReferenceException
                    myFont = FontUtilities.GetInitialDefaultFont(9)
                End Try
            Else
                myFont = FontUtilities.GetInitialDefaultFont(9)
            End If
            myBrush = New SolidBrush(Me.Color)
            myStringFormat = CType(objStringFormat.Clone, Drawing.StringFormat)
            myStringFormat.Alignment = StringAlignment.Near
            myStringFormat.LineAlignment = StringAlignment.Near
            myStringFormat.Trimming = StringTrimming.None
            myStringFormat.FormatFlags = StringFormatFlags.FitBlackBox + StringFormatFlags.NoClip
            If MyGlobalVariables.IsRightToLeft Then myStringFormat.FormatFlags += StringFormatFlags.DirectionRightToLeft

            Dim myDrawingText As String = String.Empty
            For ii As Integer = 0 To Me.TextLines.Count - 1
                myDrawingText = Me.TextLines(ii)
                myGraphics.DrawString(Me.TextLines(ii), myFont, myBrush, CType(myRectangleX, Single), CType(myRectangleY, Single), myStringFormat)
                ' E.g. Top 100, zoom 2, topOffset 0 and line height 12 put the rows at 200, 224
                ' and 248.
                myRectangleY += Me.TextLineHeight * zoom
            Next


        Finally
            If Not myBrush Is Nothing Then myBrush.Dispose()
            If Not myFont Is Nothing Then myFont.Dispose()
            If Not myStringFormat Is Nothing Then myStringFormat.Dispose()
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Draws text one character at a time, each at the x position a wide, non-wrapping RichTextBox
    ''' reports for it, converted back to page units and then zoomed. Layout uses the label's
    ''' MyFont, while drawing uses myTextFont. E.g. a box x of 40 with counter-scale 0.5, Left 10,
    ''' zoom 2 and offset 0 draws that character at 60.
    ''' </summary>
    Private Sub DrawTextLine(ByVal myGraphics As Graphics, ByVal myStringFormat As StringFormat, ByVal myText As String, ByVal myBrush As SolidBrush, ByVal myTop As Decimal, ByVal myWidth As Decimal, ByVal myTextFont As Font, ByVal zoom As Decimal, ByVal leftOffset As Integer)
        Dim myRichTextBox As RichTextBox = Nothing

        Try
            myRichTextBox = New RichTextBox
            myRichTextBox.Width = 2000
            myRichTextBox.WordWrap = False
            myRichTextBox.ScrollBars = RichTextBoxScrollBars.None
            myRichTextBox.Font = CType(MyFont, Font)
            myRichTextBox.Text = myText
            Dim myPoint As Point
            Dim myTempWidth As Decimal
            Dim myTempLeft As Decimal
            Dim myHeight As New Decimal(MyFont.GetHeight)


            For ii As Integer = 0 To myRichTextBox.TextLength - 1
                myRichTextBox.SelectionStart = ii
                myRichTextBox.SelectionLength = 1
                myPoint = myRichTextBox.GetPositionFromCharIndex(ii)
                myTempWidth = myPoint.X * MyGlobalVariables.CurrentDrawingCounterScaleFactor
                myTempLeft = ((Me.Left + myTempWidth) * zoom) - leftOffset
                myGraphics.DrawString(myRichTextBox.SelectedText, myTextFont, myBrush, CType(myTempLeft, Single), CType(myTop, Single), myStringFormat)
            Next
        Finally
            ' The brush and font passed in are disposed here, so callers must not use them after
            ' this returns.
            If Not myBrush Is Nothing Then
                myBrush.Dispose()
            End If
            If Not myTextFont Is Nothing Then
                myTextFont.Dispose()
            End If
            If Not myRichTextBox Is Nothing Then
                If Not myRichTextBox.IsDisposed Then
                    myRichTextBox.Rtf = String.Empty
                    myRichTextBox.Dispose()
                End If

            End If

        End Try
    End Sub

    ''' <summary>
    ''' At most one branch can match, so a label is drawn at most once: ordinary labels always,
    ''' answer-key labels only when key is True, and hide-on-key labels only when key is False.
    ''' </summary>
    Friend Overrides Sub Draw(ByVal myGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal myStringFormat As StringFormat, ByVal key As Boolean, ByVal drawToPrinter As Boolean)
        If Me.IsAnswerKey = False And Not Me.IsHideOnKey Then
            DrawLabel(myGraphics, zoom, leftOffset, topOffset, myStringFormat, key, drawToPrinter)
        End If
        If Me.IsAnswerKey = True And key = True Then
            DrawLabel(myGraphics, zoom, leftOffset, topOffset, myStringFormat, key, drawToPrinter)
        End If
        If Me.IsHideOnKey = True And key = False Then
            DrawLabel(myGraphics, zoom, leftOffset, topOffset, myStringFormat, key, drawToPrinter)
        End If
    End Sub

#Region "Method:  DrawLabel (For layer labels in GUI)"
    ''' <summary>
    ''' GUI drawing path that uses the full width and the label's own LineAlignment, unlike the
    ''' five-argument Draw.
    ''' </summary>
    Private Sub DrawLabel(ByVal myGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As StringFormat, ByVal key As Boolean, ByVal drawToPrinter As Boolean)


        If Me.Visible = False Then Exit Sub
        Dim myRectangleX As Decimal = (Me.Left * zoom) - leftOffset
        Dim myRectangleY As Decimal = (Me.Top * zoom) - topOffset

        Dim myRectangleW As Decimal = Me.Width * zoom
        Dim myRectangleH As Decimal = Me.Height * zoom


        Dim myFont As Font = Nothing
        Dim myBrush As SolidBrush = Nothing
        Dim myStringFormat As StringFormat = Nothing

        Try
            Try
                ' When MyFont is Nothing, reading its Name throws NullReferenceException, which
                ' falls back to the default size-9 font.
                myFont = New Font(CType(Me.MyFont.Name, String), Me.MyFont.Size * CType(zoom, Single), Me.MyFont.Style)
            Catch ex As NullReferenceException
                myFont = FontUtilities.GetInitialDefaultFont(9)
            End Try
            myBrush = New SolidBrush(Me.Color)

            Dim myRect As New RectangleF(CType(myRectangleX, Single), CType(myRectangleY, Single), CType(myRectangleW, Single), CType(myRectangleH, Single))

            myStringFormat = CType(objStringFormat.Clone, Drawing.StringFormat)
            myStringFormat.Alignment = Me.Alignment
            myStringFormat.LineAlignment = Me.LineAlignment
            myStringFormat.Trimming = StringTrimming.None
            myStringFormat.FormatFlags = StringFormatFlags.FitBlackBox + StringFormatFlags.NoClip
            If MyGlobalVariables.IsRightToLeft Then myStringFormat.FormatFlags += StringFormatFlags.DirectionRightToLeft

            If Me.DrawInRectangle = True Then
                myGraphics.DrawString(Me.Text, myFont, myBrush, myRect, myStringFormat)
            Else
                myGraphics.DrawString(Me.Text, myFont, myBrush, CType(myRectangleX, Single), CType(myRectangleY, Single), myStringFormat)
            End If
        Finally
            If Not myBrush Is Nothing Then myBrush.Dispose()
            If Not myFont Is Nothing Then myFont.Dispose()
            If Not myStringFormat Is Nothing Then myStringFormat.Dispose()
        End Try
    End Sub
#End Region

#Region "IDisposable Support"
    ' To detect redundant calls
    Private disposedValue As Boolean
    ''' <summary>
    ''' The base Dispose runs first; the flag keeps later calls from disposing the font again.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
        If Not Me.disposedValue Then
            If disposing Then
                If Me.MyFont IsNot Nothing Then
                    Me.MyFont.Dispose()

                End If


            End If
        End If
        Me.disposedValue = True
    End Sub
#End Region

#Region "Method:  Clone - Creates a copy of the MyLabel object"
    ''' <summary>
    ''' MemberwiseClone shares MyFont and TextLines with the original, so disposing either label
    ''' disposes the font the other draws with.
    ''' </summary>
    Function Clone() As Object Implements System.ICloneable.Clone
        Dim CloneObject As MyLabel = CType(MyBase.MemberwiseClone(), MyLabel)
        Return CloneObject
    End Function
#End Region

End Class
