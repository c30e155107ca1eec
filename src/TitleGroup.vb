' Lays out and draws a title block for a page. The block holds up to six field labels in three
' rows (two side by side per row), a title, wrapped instructions, a rule under each used field row
' and under the title, an optional picture and an answer-key icon. Build must run before Draw: it
' sets Top, places the picture through BuildPicture, fits the label column beside it, then
' measures labels in BuildFields, places rules in BuildLines and sets Height. Text heights come
' from a throwaway RichTextBox whose ContentsResized handler writes into a shared field that
' AcquireTextHeight then returns. InsertTotalPageCount fills the "<tp>" tag after Build, and Clone
' swaps in cloned labels, lines and pictures.
Imports ZallaLor.RalleFen.Enumerations
Public Class TitleGroup
	Implements IDisposable
	Implements ICloneable

	''' <summary>
	''' After BuildFields this holds eight labels in fixed order: positions 0 to 5 are Field1 to
	''' Field6, 6 is the title and 7 the instructions; BuildLines reads them by those positions.
	''' </summary>
	Private m_labels As New LabelCollection
	''' <summary>
	''' After BuildLines this holds four rules: one under each of the three field rows, then one
	''' under the title.
	''' </summary>
	Private m_lines As New LineCollection

	''' <summary>
	''' Build sets this picture's position from the properties, and its display width decides how
	''' much room is left for the field labels.
	''' </summary>
	Public Property Picture() As Picture = New Picture
	''' <summary>
	''' Draw paints this icon only when its key argument is True; BuildPicture centres it on the
	''' picture when there is one, otherwise puts it at the top right.
	''' </summary>
	Public Property AnswerKeyImage As Picture = New Picture

       Private _height As Decimal
	''' <summary>
	''' Negative stored values read back as 0 while the setter stores them unchanged, so after
	''' setting -3 the getter returns 0 but _height still holds -3.
	''' </summary>
	Public Property Height() As decimal
		Get
			If _height < 0 Then
				Return 0
			Else
				Return _height
			End If
		End Get
		Set(value As Decimal)
			_height = value
		End Set
	End Property

       Private _top As Decimal
	''' <summary>
	''' Same clamping as Height: a negative stored Top reads as 0. BuildPicture and BuildFields read
	''' Top to place the picture, icon and first field row, so Build sets it before calling them.
	''' </summary>
	Public Property Top() As Decimal
		Get
			If _top < 0 Then
				Return 0
			Else
				Return _top
			End If
		End Get
		Set(ByVal Value As Decimal)
			_top = Value
		End Set
	End Property

       Private _visible As Boolean
	''' <summary>
	''' Build sets this from the properties; when False, Draw paints nothing at all.
	''' </summary>
	Public Property Visible() As Boolean
		Get
			Return _visible
		End Get
		Set(ByVal Value As Boolean)
			_visible = Value
		End Set
	End Property

       'This is used to find the height of text in a drawing
	Private m_myRichTextBoxHeight As Integer

       ''' <summary>
       ''' Throws ArgumentNullException when myProperties is Nothing, before any state changes. The
       ''' steps must run in this order because each one uses positions the previous one set.
       ''' </summary>
       Public Sub Build(ByVal left As Decimal, ByVal top As Decimal, ByVal width As Decimal, ByVal myProperties As TitleGroupProperties, ByVal myFileName As String, ByVal myVersion As String, ByVal mySerialNumber As String)
           'This method should be used when printing the test pages
           'Or the answer keys.
           If myProperties Is Nothing Then Throw New ArgumentNullException("myProperties")
           ' m_width and m_left are kept so BuildFields can pass them on when inserting the serial
           ' number tag.
           m_width = width
           m_left = left
           Me.Top = top

           ' A hidden block gets Height 0 so it takes no space; labels and lines from an earlier
           ' Build are left in place, but Draw skips them.
           If Not myProperties.Visible Then
               Me.Visible = False
               Me.Height = 0
           Else
               Me.Visible = True
               'Start by building the picture so that we know what the 
               'width is of the picture, if there is one.
               Dim hasImage As Boolean = BuildPicture(left, width, myProperties)

               ' Read after BuildPicture so they reflect the display size it scaled the picture
               ' to.
               Dim pictureWidth As Decimal = Me.Picture.DisplayWidth
               Dim pictureHeight As Decimal = Me.Picture.DisplayHeight

               Dim fieldLeft As Decimal
               Dim fieldWidth As Decimal
               ' Example: width 600, picture 120 and a scaled gap of 10 give fieldWidth 470; a
               ' left-aligned picture pushes the fields to left + 130, while a right-aligned one
               ' leaves them at left with the picture beside them on the right.
               If hasImage Then
                   fieldWidth = width - pictureWidth - ScalingUtilities.ScaleDrawingValue(10)
                   If Me.Picture.Alignment = "Left" Then
                       fieldLeft = left + pictureWidth + ScalingUtilities.ScaleDrawingValue(10)
                   Else
                       fieldLeft = left
                   End If

               Else
                   fieldLeft = left
                   ' With no picture the icon sits in the top right corner, so the fields are
                   ' narrowed by its width plus the gap to avoid drawing under it.
                   If Me.AnswerKeyImage.Visible Then
                       fieldWidth = width - Me.AnswerKeyImage.DisplayWidth - ScalingUtilities.ScaleDrawingValue(10)
                   Else
                       fieldWidth = width
                   End If

               End If

               Dim fieldGroupHeight As Decimal  'For field information

               ' BuildFields must run before BuildLines, because the rules are placed from the
               ' label Top and Height values it sets.
               fieldGroupHeight = BuildFields(hasImage, pictureWidth, pictureHeight, fieldLeft, fieldWidth, left, width, myProperties, myVersion, myFileName, mySerialNumber)

               BuildLines(fieldLeft, fieldWidth, myProperties)

               ' The block is as tall as its taller part; for example, a picture 150 high beside
               ' fields totalling 120 gives 150, before padding.
               If pictureHeight > fieldGroupHeight Then
                   'Then the free area is the height of the picture.
                   Me.Height = pictureHeight
               Else
                   'Otherwise the free area is the height of the fields.
                   Me.Height = fieldGroupHeight
               End If
               ' The scaled padding is added after choosing the larger height, so it applies once
               ' whichever part wins.
               Me.Height += ScalingUtilities.ScaleDrawingValue(myProperties.Padding)
           End If
       End Sub

       ''' <summary>
       ''' Copies the picture and icon visibility from the properties and, when the picture is
       ''' visible and has an image, scales and aligns it. Returns True only in that case; Build
       ''' uses the result to choose how the fields are laid out.
       ''' </summary>
       Private Function BuildPicture(ByVal left As Decimal, ByVal width As Decimal, ByVal myProperties As TitleGroupProperties) As Boolean
           'This method should be used when printing the test pages
           'Or the answer keys.
           AnswerKeyImage.Visible = myProperties.AnswerKeyImage
           Picture.Visible = myProperties.PictureVisible
           Dim pictureWidth As Decimal
           Dim pictureHeight As Decimal

           Dim hasImage As Boolean
           If Me.Picture.Visible Then
               If myProperties.MyImage Is Nothing Then
                   'Do nothing.
               Else
                   'Otherwise set the image.
                   hasImage = True
                   ' Clone gives the picture its own copy of the image instead of the one held by
                   ' the properties.
                   Me.Picture.Image = DirectCast(myProperties.MyImage.Clone(), Image)
                   ' The frame height is scaled by the current drawing factor and converted with
                   ' CInt, which rounds; for example, a frame of 100 at factor 1.5 gives 150.
                   Dim newHeight As Integer = CInt(myProperties.FrameHeight * MyGlobalVariables.CurrentDrawingScaleFactor)
                   Me.Picture.AdjustDisplayDimensionsForHeight(newHeight)
                   pictureWidth = Me.Picture.DisplayWidth
                   pictureHeight = Me.Picture.DisplayHeight

                   ' Any alignment other than Right is treated as left.
                   If myProperties.PictureAlign = Enumerations.AlignmentEnumeration.Right Then
                       'Then align it to the right.
                       Me.Picture.Alignment = "Right"
                       ' Example: left 50, width 600 and picture width 120 give a picture left of
                       ' 530, flush with the right edge of the block.
                       Me.Picture.Left = left + width - pictureWidth
                       Me.Picture.Top = Me.Top
                   Else
                       'Align it to the left.
                       Me.Picture.Alignment = "Left"
                       Me.Picture.Left = left
                       Me.Picture.Top = Me.Top
                   End If

                   ' With a picture, the icon is centred over it; for example, a picture 120 high
                   ' at Top 40 and an icon 60 high give an icon top of 40 + 30 = 70.
                   AnswerKeyImage.Image = ImageUtilities.GetClonedImage(My.Resources.AnswerKey64)
                   AnswerKeyImage.SetImageDisplayDimensions()
                   AnswerKeyImage.Top = CInt(Picture.Top + (pictureHeight - AnswerKeyImage.DisplayHeight) / 2)
                   AnswerKeyImage.Left = CInt(Picture.Left + (pictureWidth - AnswerKeyImage.DisplayWidth) / 2)
               End If
           End If

           'Also add the little answer key icon to the corner if
           'the answer key icon is visible.
           If Not hasImage Then
               ' With no picture, the icon only gets an image and a position here when it is
               ' visible, placed at the block's top edge and flush with its right edge.
               If Me.AnswerKeyImage.Visible Then
                   AnswerKeyImage.Image = ImageUtilities.GetClonedImage(My.Resources.AnswerKey64)
                   AnswerKeyImage.SetImageDisplayDimensions()
                   AnswerKeyImage.Top = Top
                   AnswerKeyImage.Left = left + width - AnswerKeyImage.DisplayWidth
                   pictureHeight = AnswerKeyImage.DisplayHeight
               End If
           End If

           Return hasImage
       End Function

       ''' <summary>
       ''' Rebuilds all eight labels from the properties and replaces the tags in them. It then
       ''' gives each label its font, colour and rectangle and measures its height. It returns the
       ''' sum of the three field row heights, the title height and the instructions height.
       ''' </summary>
       Private Function BuildFields(ByVal hasImage As Boolean, ByVal imageWidth As Decimal, ByVal imageHeight As Decimal, ByVal fieldLeft As Decimal, ByVal fieldWidth As Decimal,
                           ByVal left As Decimal, ByVal width As Decimal, ByVal myProperties As TitleGroupProperties, ByVal myVersion As String,
                           ByVal myFileName As String, ByVal mySerialNumber As String) As Decimal

           'This method should be used when printing the test pages
           'Or the answer keys.
           'Now insert the labels.
           m_labels.Clear()

           'Check for values.
           Dim row1TextExists As Boolean = False
           ' The row*TextExists, titleTextExists and instTextExists flags are only set in the loop
           ' below.
           Dim row2TextExists As Boolean = False
           Dim row3TextExists As Boolean = False
           Dim row4TextExists As Boolean = False
           Dim row5TextExists As Boolean = False
           Dim titleTextExists As Boolean = False
           Dim instTextExists As Boolean = False

           ' These are set when Field2, Field4 and Field6 have text. Each one halves the left-hand
           ' label of the first, second and third row, so the pair can share the row.
           Dim row1And2OnSameRow As Boolean = False
           Dim row3And4OnSameRow As Boolean = False
           Dim row5And6OnSameRow As Boolean = False

           ' Labels are added in the fixed order the later Select Case and BuildLines depend on;
           ' each starts with the field colour, which the title and instructions later replace
           ' with their own.
           For i As Integer = 0 To 7
               Dim label As New MyLabel

               label.Color = myProperties.FieldColor
               Select Case i
                   Case 0
                       label.Text = myProperties.Field1
                       If label.Text <> String.Empty Then row1TextExists = True
                   Case 1
                       label.Text = myProperties.Field2
                       If label.Text <> String.Empty Then
                           row1TextExists = True
                           row1And2OnSameRow = True
                       End If
                   Case 2
                       label.Text = myProperties.Field3
                       If label.Text <> String.Empty Then row2TextExists = True
                   Case 3
                       label.Text = myProperties.Field4
                       If label.Text <> String.Empty Then
                           row2TextExists = True
                           row3And4OnSameRow = True
                       End If
                   Case 4
                       label.Text = myProperties.Field5
                       If label.Text <> String.Empty Then row3TextExists = True
                   Case 5
                       label.Text = myProperties.Field6
                       If label.Text <> String.Empty Then
                           row3TextExists = True
                           row5And6OnSameRow = True
                       End If
                   Case 6
                       label.Text = myProperties.TitleText
                       If label.Text <> String.Empty Then titleTextExists = True
                   Case 7
                       label.Text = myProperties.InstructionsText
                       If label.Text <> String.Empty Then instTextExists = True
               End Select
               m_labels.Add(label)
           Next

           'For date formatting.
           StringUtilities.InsertDate("D", "<D>", m_labels)
           StringUtilities.InsertDate("d", "<d>", m_labels)

           'Insert the total marks into textboxes.
           'This is the sum of all of the question marks on this test.
           StringUtilities.TitleGroupInsertTagValue("<m>", myProperties.TotalMarks, m_labels)

           'This is a very time-expensive process that should only be done when needed
           myProperties.HasVersionTag = StringUtilities.HasVersionTag(m_labels)
           ' The tag checks are written back onto myProperties, so the caller can see which tags
           ' the labels contain; a value is only inserted when its tag is found.
           If myProperties.HasVersionTag Then StringUtilities.TitleGroupInsertTagValue("<v>", myVersion, m_labels)

           'This is a very time-expensive process that should only be done when needed
           myProperties.HasFileTag = StringUtilities.HasFileTag(m_labels)
           If myProperties.HasFileTag Then StringUtilities.TitleGroupInsertTagValue("<f>", myFileName, m_labels)

           'This is a very time-expensive process that should only be done when needed
           myProperties.HasSerialNumberTag = StringUtilities.HasSerialNumberTag(m_labels)
           ' The serial number uses the header and footer insertion, which takes the block width
           ' and left that Build stored before calling this.
           If myProperties.HasSerialNumberTag Then StringUtilities.HeaderFooterInsertTagValue("<sn>", mySerialNumber, m_labels, Me.m_width, Me.m_left)

           'Add dimension for title and instructions.
           Dim lineWidth As Integer = ScalingUtilities.ScaleDrawingValue(myProperties.LineWidth)
           ' The three fonts are built from the properties' name, size and style; each label gets
           ' its own Clone, and these originals are disposed after the loop.
           Dim fieldFont As New Font(myProperties.FieldFont.Name, myProperties.FieldFont.Size, myProperties.FieldFont.Style)

           Dim titleFont As New Font(myProperties.TitleFont.Name, myProperties.TitleFont.Size, myProperties.TitleFont.Style)

           Dim instructionsFont As New Font(myProperties.InstructionsFont.Name, myProperties.InstructionsFont.Size, myProperties.InstructionsFont.Style)

           ' Slots 0 to 2 hold the three field rows, slot 3 the title and slot 4 the instructions.
           ' Each top is the previous top plus the previous height, so an empty row, with height
           ' 0, collapses and the next row moves up; for example, Top 40 and a first row of 23 put
           ' the second row at 63.
           Dim heightArray(5) As Decimal
           Dim topArray(5) As Decimal

           For Each label As MyLabel In m_labels

               ' The cases rely on label.Index matching the order in which the labels were added
               ' above.
               Select Case label.Index
                   Case 0
                       label.MyFont = CType(fieldFont.Clone(), Font)
                       label.Color = myProperties.FieldColor
                       label.Left = fieldLeft
                       If row1And2OnSameRow Then
                           ' Example: fieldWidth 470 gives CInt(235) = 235 minus a scaled gap of
                           ' 8, so 227 for the left label, while the right label starts at
                           ' fieldLeft + 235 with width 235.
                           label.Width = CInt(fieldWidth / 2) - ScalingUtilities.ScaleDrawingValue(8)
                       Else
                           label.Width = fieldWidth
                       End If
                       label.DrawInRectangle = True
                       topArray(0) = Top
                       label.Top = topArray(0)
                       If label.Text <> String.Empty Then
                           label.Height = AcquireTextHeight(label.Width, label.MyFont, label.Text)
                           ' The row height is the text height plus 2 scaled units plus the line
                           ' width, so the rule under the row does not touch the next row.
                           heightArray(0) = label.Height + ScalingUtilities.ScaleDrawingValue(2) + lineWidth
                       Else
                           label.Height = 0
                           heightArray(0) = 0
                       End If
                   Case 1
                       label.MyFont = CType(fieldFont.Clone(), Font)
                       label.Color = myProperties.FieldColor
                       label.Left = CInt(fieldLeft + fieldWidth / 2)
                       label.Width = CInt(fieldWidth / 2)
                       label.DrawInRectangle = True
                       label.Top = topArray(0)
                       If label.Text <> String.Empty Then
                           label.Height = AcquireTextHeight(label.Width, label.MyFont, label.Text)
                       Else
                           label.Height = 0
                       End If
                       ' The right label only raises the row when it is taller than the stored row
                       ' height, which already includes the gap; for example, a left height of 20
                       ' with gap 3 stores 23, so a right height of 22 keeps 23 while 25 makes it
                       ' 28.
                       If label.Height > heightArray(0) Then heightArray(0) = label.Height + ScalingUtilities.ScaleDrawingValue(2) + lineWidth

                   Case 2
                       label.MyFont = CType(fieldFont.Clone(), Font)
                       label.Color = myProperties.FieldColor
                       label.Left = fieldLeft
                       If row3And4OnSameRow Then
                           label.Width = CInt(fieldWidth / 2) - ScalingUtilities.ScaleDrawingValue(8)
                       Else
                           label.Width = fieldWidth
                       End If
                       label.DrawInRectangle = True
                       ' The second field row starts where the first one ends, using the height
                       ' the first row finally settled on after both of its labels.
                       topArray(1) = topArray(0) + heightArray(0)
                       label.Top = topArray(1)
                       If label.Text <> String.Empty Then
                           label.Height = AcquireTextHeight(label.Width, label.MyFont, label.Text)
                           heightArray(1) = label.Height + ScalingUtilities.ScaleDrawingValue(2) + lineWidth
                       Else
                           label.Height = 0
                           heightArray(1) = 0
                       End If
                   Case 3
                       label.MyFont = CType(fieldFont.Clone(), Font)
                       label.Color = myProperties.FieldColor
                       label.Left = CInt(fieldLeft + fieldWidth / 2)
                       label.Width = CInt(fieldWidth / 2)
                       label.DrawInRectangle = True
                       label.Top = topArray(1)
                       If label.Text <> String.Empty Then
                           label.Height = AcquireTextHeight(label.Width, label.MyFont, label.Text)
                       Else
                           label.Height = 0
                       End If
                       If label.Height > heightArray(1) Then heightArray(1) = label.Height + ScalingUtilities.ScaleDrawingValue(2) + lineWidth

                   Case 4
                       label.MyFont = CType(fieldFont.Clone(), Font)
                       label.Color = myProperties.FieldColor
                       label.Left = fieldLeft
                       If row5And6OnSameRow Then
                           label.Width = CInt(fieldWidth / 2) - ScalingUtilities.ScaleDrawingValue(8)
                       Else
                           label.Width = fieldWidth
                       End If
                       label.DrawInRectangle = True
                       ' The third field row chains from the second in the same way.
                       topArray(2) = topArray(1) + heightArray(1)
                       label.Top = topArray(2)
                       If label.Text <> String.Empty Then
                           label.Height = AcquireTextHeight(label.Width, label.MyFont, label.Text)
                           heightArray(2) = label.Height + ScalingUtilities.ScaleDrawingValue(2) + lineWidth
                       Else
                           label.Height = 0
                           heightArray(2) = 0
                       End If
                   Case 5
                       label.MyFont = CType(fieldFont.Clone(), Font)
                       label.Color = myProperties.FieldColor
                       label.Left = CInt(fieldLeft + fieldWidth / 2)
                       label.Width = CInt(fieldWidth / 2)
                       label.DrawInRectangle = True
                       label.Top = topArray(2)
                       If label.Text <> String.Empty Then
                           label.Height = AcquireTextHeight(label.Width, label.MyFont, label.Text)
                       Else
                           label.Height = 0
                       End If
                       If label.Height > heightArray(2) Then heightArray(2) = label.Height + ScalingUtilities.ScaleDrawingValue(2) + lineWidth

                   Case 6
                       label.MyFont = CType(titleFont.Clone(), Font)
                       label.Color = myProperties.TitleColor
                       label.Left = fieldLeft
                       label.Width = fieldWidth
                       label.DrawInRectangle = True
                       ' The title starts below the third field row and gets a larger gap of 4
                       ' scaled units, plus the line width, for the rule under it.
                       topArray(3) = topArray(2) + heightArray(2)
                       label.Top = topArray(3)
                       If label.Text <> String.Empty Then
                           label.Height = AcquireTextHeight(label.Width, label.MyFont, label.Text)
                           heightArray(3) = label.Height + ScalingUtilities.ScaleDrawingValue(4) + lineWidth
                       Else
                           label.Height = 0
                           heightArray(3) = 0
                       End If
                   Case 7
                       'Special case for line breaking.
                       If Not myProperties.InstructionsVisible Then
                           label.Text = String.Empty
                       End If

                       label.IsMultiTextLine = True
                       ' The instructions wrap at 96% of the field width, for example 451.2 for a
                       ' width of 470. CreateMultiTextLines prepares the lines that Draw paints
                       ' through DrawMultiTextLines.
                       Dim maxBoundary As Decimal = CDec(CDbl(fieldWidth) * 0.96)
                       label.CreateMultiTextLines(maxBoundary, instructionsFont, label.Text, myProperties.InstructionsColor)

                       label.MyFont = CType(instructionsFont.Clone(), Font)
                       label.Color = myProperties.InstructionsColor
                       label.Left = fieldLeft
                       label.Width = maxBoundary
                       label.DrawInRectangle = True
                       topArray(4) = topArray(3) + heightArray(3)
                       label.Top = topArray(4)
                       If label.Text <> String.Empty Then
                           label.Height = AcquireTextHeight(label.Width, label.MyFont, label.Text)
                           ' No line width is added here because no rule is drawn under the
                           ' instructions.
                           heightArray(4) = label.Height + ScalingUtilities.ScaleDrawingValue(2)
                       Else
                           label.Height = 0
                           heightArray(4) = 0
                       End If
               End Select
           Next

           'Now for the total section of the fields, get the 
           'height needed.
           fieldFont.Dispose()
           titleFont.Dispose()
           instructionsFont.Dispose()

           Dim fieldGroupHeight As Decimal

           ' Example: field rows of 23, 0 and 23, a title of 30 and no instructions sum to 76.
           For i As Integer = 0 To 4
               fieldGroupHeight += heightArray(i)
           Next

           Return fieldGroupHeight
       End Function

	''' <summary>
	''' Creates the four rules with the configured visibility, width and colour, and hides any rule
	''' whose row has no text. A visible rule spans the whole field column and sits below the taller
	''' label of its pair, offset by half the line width so the stroke clears the text; for example,
	''' a label at Top 40 with height 20 and line width 2 puts the rule at 61.
	''' </summary>
	Private Sub BuildLines(ByVal fieldLeft As Decimal, ByVal fieldWidth As Decimal, ByVal myProperties As TitleGroupProperties)
		'Now that we have the height we can draw the lines.
		Dim lineWidth As Integer = ScalingUtilities.ScaleDrawingValue(myProperties.LineWidth)
		Dim lineOnTopNeeded As Boolean

		' Clearing first keeps repeated Builds from piling up extra lines.
		m_lines.Clear()

		For i As Integer = 0 To 3
			Dim line As New MyLine
			line.Visible = myProperties.LineVisible
			line.Width = lineWidth
			line.Color = myProperties.LineColor
			m_lines.Add(line)
		Next

		'Line 0---------------------------------------
		If (m_labels(0).Text <> String.Empty) Or _
			(m_labels(1).Text <> String.Empty) Then
			' Both ends span the full field column, so one rule runs under both halves of a split
			' row.
			m_lines(0).X1 = fieldLeft
			m_lines(0).X2 = fieldLeft + fieldWidth
               ' When the heights are equal, the left label's bottom is used.
               If m_labels(0).Height < m_labels(1).Height Then
                   m_lines(0).Y1 = CInt(m_labels(1).Top + m_labels(1).Height + m_lines(0).Width / 2)
                   m_lines(0).Y2 = CInt(m_labels(1).Top + m_labels(1).Height + m_lines(0).Width / 2)
               Else
                   m_lines(0).Y1 = CInt(m_labels(0).Top + m_labels(0).Height + m_lines(0).Width / 2)
                   m_lines(0).Y2 = CInt(m_labels(0).Top + m_labels(0).Height + m_lines(0).Width / 2)
               End If
           Else
			m_lines(0).Visible = False
		End If

		'Line 1---------------------------------------
		If (m_labels(2).Text <> String.Empty) Or
			(m_labels(3).Text <> String.Empty) Then
			m_lines(1).X1 = fieldLeft
			m_lines(1).X2 = fieldLeft + fieldWidth
               If m_labels(2).Height < m_labels(3).Height Then
                   m_lines(1).Y1 = CInt(m_labels(3).Top + m_labels(3).Height + m_lines(1).Width / 2)
                   m_lines(1).Y2 = CInt(m_labels(3).Top + m_labels(3).Height + m_lines(1).Width / 2)
               Else
                   m_lines(1).Y1 = CInt(m_labels(2).Top + m_labels(2).Height + m_lines(1).Width / 2)
                   m_lines(1).Y2 = CInt(m_labels(2).Top + m_labels(2).Height + m_lines(1).Width / 2)
               End If
           Else
			m_lines(1).Visible = False
		End If

		'Line 2---------------------------------------
		If (m_labels(4).Text <> String.Empty) Or
			(m_labels(5).Text <> String.Empty) Then
			m_lines(2).X1 = fieldLeft
			m_lines(2).X2 = fieldLeft + fieldWidth
               If m_labels(4).Height < m_labels(5).Height Then
                   m_lines(2).Y1 = CInt(m_labels(5).Top + m_labels(5).Height + m_lines(2).Width / 2)
                   m_lines(2).Y2 = CInt(m_labels(5).Top + m_labels(5).Height + m_lines(2).Width / 2)
               Else
                   m_lines(2).Y1 = CInt(m_labels(4).Top + m_labels(4).Height + m_lines(2).Width / 2)
                   m_lines(2).Y2 = CInt(m_labels(4).Top + m_labels(4).Height + m_lines(2).Width / 2)
               End If
           Else
			m_lines(2).Visible = False
		End If

		'Line 3 (under the title)-------------------
		If m_labels(6).Text <> String.Empty Then
			m_lines(3).X1 = fieldLeft
			m_lines(3).X2 = fieldLeft + fieldWidth
               m_lines(3).Y1 = CInt(m_labels(6).Top + m_labels(6).Height + m_lines(3).Width / 2)
               m_lines(3).Y2 = CInt(m_labels(6).Top + m_labels(6).Height + m_lines(3).Width / 2)
           Else
			m_lines(3).Visible = False
		End If
	End Sub
	Private m_width As Decimal
	Private m_left As Decimal

	''' <summary>
	''' Must follow Build, because Build clears and recreates the labels and would lose the inserted
	''' count; label heights are not measured again after the count goes in.
	''' </summary>
	Public Sub InsertTotalPageCount(ByVal pageCount As Integer)
           StringUtilities.TitleGroupInsertTagValue("<tp>", CStr(pageCount), m_labels)
       End Sub

	''' <summary>
	''' Measures wrapped text height by letting a RichTextBox lay the text out at the given width.
	''' The result arrives through MyRichTextBox_ContentsResized, which stores it in
	''' m_myRichTextBoxHeight; if no resize is reported, the value left from the previous
	''' measurement is returned.
	''' </summary>
	Private Function AcquireTextHeight(ByVal width As Decimal, ByVal myFont As Font, ByVal myText As String) As Decimal
           Dim tempRichTextBox As RichTextBox = Nothing
           Try
               tempRichTextBox = New RichTextBox
               tempRichTextBox.CreateControl() ' Mono lays text out only in a box with a handle, at the width it has then

               'Add an event handler to fire when done resizing.
               AddHandler tempRichTextBox.ContentsResized, AddressOf Me.MyRichTextBox_ContentsResized
               ' No scroll bars and no selection margin, so the whole box width is available to
               ' the text when it wraps.
               tempRichTextBox.ScrollBars = RichTextBoxScrollBars.None
               tempRichTextBox.ShowSelectionMargin = False
               tempRichTextBox.WordWrap = True

               'Get the height of the text.
               'Set it to a small width, assign the strings, and get the height.
               tempRichTextBox.Width = 10 'Very small initially.
               tempRichTextBox.Font = myFont
               tempRichTextBox.Text = myText
               MonoRichTextBox.SetRtf(tempRichTextBox, tempRichTextBox.Rtf) ' Mono reads the final \par back as one more line

               'Now set the proper width and get the height.
               tempRichTextBox.Width = CInt(width * MyGlobalVariables.CurrentDrawingPersistedScaleFactor) - ScalingUtilities.ScaleDrawingValue(2)
               MonoRichTextBox.RaiseContentsResized(tempRichTextBox) ' Mono's box raises no ContentsResized itself

               ' This value was written by the handler during RaiseContentsResized.
               Return m_myRichTextBoxHeight
           Finally
               ' Runs even when measuring throws, so the handler is always detached and the box
               ' disposed.
               If Not tempRichTextBox Is Nothing Then
                   If Not tempRichTextBox.IsDisposed Then
                       'Remove and event handler.
                       RemoveHandler tempRichTextBox.ContentsResized, AddressOf Me.MyRichTextBox_ContentsResized
                       tempRichTextBox.Rtf = String.Empty
                       tempRichTextBox.Dispose()
                       tempRichTextBox = Nothing
                   End If
               End If
           End Try
       End Function

	'This is for finding the height of text in the drawing.
	Private Sub MyRichTextBox_ContentsResized(ByVal sender As Object, ByVal e As ContentsResizedEventArgs)
		'If the text box is resized, then get the height and save it temporarily in a private instance variable.
		m_myRichTextBoxHeight = ScalingUtilities.CounterScaleDrawingValue(e.NewRectangle.Height)
	End Sub

	''' <summary>
	''' Paints nothing unless Visible. Lines go first, then labels over them, then the picture, and
	''' the answer-key icon last and only when key is True. Every part receives the same zoom and
	''' offsets.
	''' </summary>
	Public Sub Draw(ByVal myGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal myStringFormat As StringFormat, ByVal key As Boolean)
		If Me.Visible Then
			For Each line As MyLine In m_lines
                   line.Draw(myGraphics, zoom, leftOffset, topOffset)
               Next

			For Each label As MyLabel In m_labels
				' Multi-line labels, which are the instructions, paint their prepared lines
				' instead of one text rectangle.
				If label.IsMultiTextLine Then
					label.DrawMultiTextLines(myGraphics, zoom, leftOffset, topOffset, myStringFormat)
				Else
					label.Draw(myGraphics, zoom, leftOffset, topOffset, myStringFormat)
				End If
			Next

               'Now do the image.
               Me.Picture.Draw(myGraphics, zoom, leftOffset, topOffset)
               If key Then
                   AnswerKeyImage.Draw(myGraphics, zoom, leftOffset, topOffset)
			End If
		End If
	End Sub

	Private disposedValue As Boolean

	''' <summary>
	''' Later calls do nothing once disposedValue is set; when disposing is False, no owned objects
	''' are released, but the flag is still set.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		If Not Me.disposedValue Then
			If disposing Then
				If Not m_labels Is Nothing Then m_labels.Dispose()
				If Not m_lines Is Nothing Then m_lines.Dispose()
                   ' _picture and _answerKeyImage are the backing fields Visual Basic creates for
                   ' the Picture and AnswerKeyImage auto-properties.
                   If Not _picture Is Nothing Then _picture.Dispose()
                   If Not _answerKeyImage Is Nothing Then _answerKeyImage.Dispose()
               End If
		End If
		Me.disposedValue = True
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
		Dispose(True)
		GC.SuppressFinalize(Me)
       End Sub

       ''' <summary>
       ''' MemberwiseClone copies Height, Top, Visible, the stored width and left, and every
       ''' reference. The four object references are then replaced with the results of their own
       ''' Clone calls, so the copy does not hold the original's collections or pictures.
       ''' </summary>
       Public Function Clone() As Object Implements ICloneable.Clone
           Dim result As TitleGroup = CType(MemberwiseClone(), TitleGroup)

           'Now fix the properties that do not copy.
           result.m_labels = CType(m_labels.Clone(), LabelCollection)
           result.m_lines = CType(m_lines.Clone(), LineCollection)
           result.Picture = CType(Me.Picture.Clone(), Picture)
           result.AnswerKeyImage = CType(AnswerKeyImage.Clone(), Picture)

           Return result
       End Function
   End Class
