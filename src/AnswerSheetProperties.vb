' Holds every answer-sheet setting as seven grouped sub-objects (layout, question items, design
' items, page settings, header, footer and title group). The constructor swaps the header, footer
' and title group for clones of the application defaults, and UpdateFromDocument later copies
' numbering and lettering choices from a DocumentProperties. WriteProperties and ReadProperties
' move the settings through XML: this object's own values first, then each group in a fixed order,
' with header, footer and title group only when extended is True. Reading a document whose version
' is not 5 goes through a temporary LegacyAnswerSheetPropertiesV4 and a field-by-field transfer.
' Dispose releases the sub-objects.
Imports System.Drawing
Public Class AnswerSheetProperties
   Implements IDisposable

#Region "Properties and Variables"
   ''' <summary>
   ''' Each backing field starts with a fresh instance, so the getters return a usable object unless
   ''' a setter has stored Nothing.
   ''' </summary>
   Private _answerSheetLayout As New AnswerSheetLayoutProperties
   Private _questionItems As New AnswerSheetQuestionItemProperties
   Private _designItems As New AnswerSheetDesignItemProperties
   Private _pageSettings As New MyPageSettings
   Private _myTitleGroupProperties As New TitleGroupProperties
   Private _myHeaderProperties As New HeaderProperties
   Private _myFooterProperties As New FooterProperties
   ''' <summary>
   ''' Becomes True on the first Dispose call, so later calls skip the disposal of the sub-objects.
   ''' </summary>
   Private disposedValue As Boolean ' To detect redundant calls

   ''' <summary>
   ''' Setters only swap the reference and dispose nothing. Dispose later releases whichever
   ''' instance the field holds at that time.
   ''' </summary>
   Public Property AnswerSheetLayout As AnswerSheetLayoutProperties
      Get
         Return _answerSheetLayout
      End Get
      Set(value As AnswerSheetLayoutProperties)
         _answerSheetLayout = value
      End Set
   End Property
   Public Property QuestionItems As AnswerSheetQuestionItemProperties
      Get
         Return _questionItems
      End Get
      Set(value As AnswerSheetQuestionItemProperties)
         _questionItems = value
      End Set
   End Property
   Public Property DesignItems As AnswerSheetDesignItemProperties
      Get
         Return _designItems
      End Get
      Set(value As AnswerSheetDesignItemProperties)
         _designItems = value
      End Set
   End Property

   ''' <summary>
   ''' Browsable(False) hides PageSettings from a PropertyGrid, while the property stays readable
   ''' and writable in code.
   ''' </summary>
   <ComponentModel.Browsable(False)>
   Public Property PageSettings As MyPageSettings
      Get
         Return _pageSettings
      End Get
      Set(value As MyPageSettings)
         _pageSettings = value
      End Set
   End Property
   Public Property MyTitleGroupProperties As TitleGroupProperties
      Get
         Return _myTitleGroupProperties
      End Get
      Set(value As TitleGroupProperties)
         _myTitleGroupProperties = value
      End Set
   End Property
   Public Property MyHeaderProperties As HeaderProperties
      Get
         Return _myHeaderProperties
      End Get
      Set(value As HeaderProperties)
         _myHeaderProperties = value
      End Set
   End Property

   Public Property MyFooterProperties As FooterProperties
      Get
         Return _myFooterProperties
      End Get
      Set(value As FooterProperties)
         _myFooterProperties = value
      End Set
   End Property


#End Region

#Region "New"
   ''' <summary>
   ''' Field initializers have already built default header, footer and title group instances. Each
   ''' one is disposed before the field is replaced, so no placeholder is left holding resources.
   ''' Each replacement is the result of Clone on the application-wide default, not the default
   ''' object itself.
   ''' </summary>
   Public Sub New()
      _myHeaderProperties.Dispose()
      MyHeaderProperties = CType(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultAnswerSheetHeaderProperties.Clone, HeaderProperties)
      _myFooterProperties.Dispose()
      MyFooterProperties = CType(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultAnswerSheetFooterProperties.Clone, FooterProperties)
      _myTitleGroupProperties.Dispose()
      MyTitleGroupProperties = CType(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultAnswerSheetTitleGroupProperties.Clone, TitleGroupProperties)
   End Sub
   ''' <summary>
   ''' Copies the multiple-choice numbering, lettering and matching secondary numbering style
   ''' across. The two statement headers are cut down to one upper-case letter, falling back to T
   ''' and F when the document value is blank.
   ''' </summary>
   Friend Sub UpdateFromDocument(docproperties As DocumentProperties)
      QuestionItems.MultipleChoice.AlternateNumbering = docproperties.MyQuestionItems.MCAlternateNumbering
      QuestionItems.MultipleChoice.Lettering = docproperties.MyQuestionItems.MCLettering
      QuestionItems.Matching.SecondaryElementNumberingStyle = docproperties.MyQuestionItems.MASecondaryNumberingStyleDMA
      Dim st1key As String = docproperties.MyQuestionItems.STHeader1
      Dim st2key As String = docproperties.MyQuestionItems.STHeader2
      ' Example: a document header of "true" gives "T", and "vrai" gives "V". An empty or
      ' whitespace-only value uses the "T" fallback.
      If st1key.Trim <> String.Empty Then
         QuestionItems.Statements.Header1 = st1key.Substring(0, 1).ToUpper
      Else
         QuestionItems.Statements.Header1 = "T"
      End If
      ' Same rule as Header1. "false" becomes "F", and an empty or whitespace-only value falls
      ' back to "F".
      If st2key.Trim <> String.Empty Then
         QuestionItems.Statements.Header2 = st2key.Substring(0, 1).ToUpper
      Else
         QuestionItems.Statements.Header2 = "F"
      End If

   End Sub
#End Region
#Region "Read/Write Properties"

   ''' <summary>
   ''' Given a Nothing writer, nothing is written and Nothing is returned. Otherwise everything goes
   ''' inside one AnswerSheetOptions element, and each group's WriteProperties returns the writer
   ''' that the next step continues with. The order here matches the order ReadProperties reads in,
   ''' so both must change together.
   ''' </summary>
   Public Function WriteProperties(writer As System.Xml.XmlWriter, extended As Boolean) As System.Xml.XmlWriter
      If writer IsNot Nothing Then
         writer.WriteStartElement("AnswerSheetOptions")
         writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)

         ' The four groups below are always written, whatever the value of extended.
         writer = AnswerSheetLayout.WriteProperties(writer)
         writer = QuestionItems.WriteProperties(writer)
         writer = DesignItems.WriteProperties(writer)
         writer = PageSettings.WriteProperties(writer)
         ' Header, footer and title group are written only in extended mode. Their element names
         ' are the same strings ReadProperties passes, and a rename on one side alone would stop
         ' them being found.
         If extended Then
            writer = MyHeaderProperties.WriteProperties(writer, "AnswerSheetHeader")
            writer = MyFooterProperties.WriteProperties(writer, "AnswerSheetFooter")
            writer = MyTitleGroupProperties.WriteProperties(writer, "AnswerSheetTitleGroup")
         End If

         ' Closes AnswerSheetOptions. Every group write above has to happen before this call so it
         ' stays nested inside the element.
         writer.WriteEndElement() 'EndSheetAnswerOptions
      End If
      Return writer
   End Function

   ''' <summary>
   ''' The format is chosen from the global DocumentVersion, which must be set before this call. Any
   ''' value other than 5 takes the version 4 conversion path. The same iterator is passed to every
   ''' reader, and the method returns True on both paths.
   ''' </summary>
   Public Function ReadProperties(myIterator As System.Xml.XPath.XPathNodeIterator, extended As Boolean) As Boolean
      If MyGlobalVariables.DocumentVersion = 5 Then
         XmlUtilities.ReadProperties(myIterator, Me)

         ' Reads the groups in the same order WriteProperties writes them. The extended groups
         ' below are read only when extended is True, mirroring the writer.
         AnswerSheetLayout.ReadProperties(myIterator)
         QuestionItems.ReadProperties(myIterator)
         DesignItems.ReadProperties(myIterator)
         PageSettings.ReadProperties(myIterator)
         If extended Then
            MyHeaderProperties.ReadProperties(myIterator, "AnswerSheetHeader")
            MyFooterProperties.ReadProperties(myIterator, "AnswerSheetFooter")
            MyTitleGroupProperties.ReadProperties(myIterator, "AnswerSheetTitleGroup")
         End If
      Else ' version 4 conversion
         ' Starts as Nothing so the Finally block can tell whether construction succeeded before
         ' it disposes anything.
         Dim legacyPaperProperties As LegacyAnswerSheetPropertiesV4 = Nothing
         Try
            legacyPaperProperties = New LegacyAnswerSheetPropertiesV4
            ' Header and footer line visibility are set to False before the legacy read, so that
            ' is the starting value the read may overwrite. TransferLegacyProperties later copies
            ' the result into LineVisible.
            legacyPaperProperties.MyHeaderProperties.Line.Visible = False
            legacyPaperProperties.MyFooterProperties.Line.Visible = False
            legacyPaperProperties.ReadProperties(myIterator, extended)
            ' The transfer must finish before Finally disposes the legacy object, because it reads
            ' from that object's groups.
            TransferLegacyProperties(legacyPaperProperties)
         Finally
            ' Runs even when reading or transferring throws, so the temporary legacy object is
            ' always released.
            If Not legacyPaperProperties Is Nothing Then legacyPaperProperties.Dispose()
         End Try
      End If

      Return True
   End Function

   ''' <summary>
   ''' Maps the nested version 4 layout onto the flatter current properties: Marks, Divider,
   ''' SectionTitle, Fields, Line and Picture sub-groups become prefixed properties on this object's
   ''' groups. Most values are assigned directly, but every Font is cloned so this object owns its
   ''' own fonts.
   ''' </summary>
   Private Sub TransferLegacyProperties(legacyProperties As LegacyAnswerSheetPropertiesV4)
      ' Page settings carry over one to one: orientation, the four margins, paper size, paper name
      ' and paper source.
      PageSettings.Landscape = legacyProperties.PageSettings.Landscape
      PageSettings.MarginBottom = legacyProperties.PageSettings.MarginBottom
      PageSettings.MarginLeft = legacyProperties.PageSettings.MarginLeft
      PageSettings.MarginRight = legacyProperties.PageSettings.MarginRight
      PageSettings.MarginTop = legacyProperties.PageSettings.MarginTop
      PageSettings.PaperHeight = legacyProperties.PageSettings.PaperHeight
      PageSettings.PaperName = legacyProperties.PageSettings.PaperName
      PageSettings.PaperSource = legacyProperties.PageSettings.PaperSource
      PageSettings.PaperWidth = legacyProperties.PageSettings.PaperWidth

      AnswerSheetLayout.KeyTextColor = legacyProperties.AnswerSheetLayout.KeyTextColor
      AnswerSheetLayout.HiddenTextColor = legacyProperties.AnswerSheetLayout.HiddenTextColor
      AnswerSheetLayout.AnswerLineColor = legacyProperties.AnswerSheetLayout.AnswerLineColor
      AnswerSheetLayout.AnswerLinesVisible = legacyProperties.AnswerSheetLayout.AnswerLinesVisible
      AnswerSheetLayout.Columns = legacyProperties.AnswerSheetLayout.Columns
      AnswerSheetLayout.ColumnLineColor = legacyProperties.AnswerSheetLayout.ColumnLineColor
      ' Font.Clone makes a separate Font. When ReadProperties disposes the legacy object right
      ' after the transfer, this object does not keep a font belonging to it.
      AnswerSheetLayout.QuestionNumberingFont = CType(legacyProperties.AnswerSheetLayout.QuestionNumberingFont.Clone, Font)
      AnswerSheetLayout.QuestionNumberingColor = legacyProperties.AnswerSheetLayout.QuestionNumberingColor
      AnswerSheetLayout.ElementNumberingFont = CType(legacyProperties.AnswerSheetLayout.ElementNumberingFont.Clone, Font)
      AnswerSheetLayout.ElementNumberingColor = legacyProperties.AnswerSheetLayout.ElementNumberingColor
      AnswerSheetLayout.ElementNumberingStyle = legacyProperties.AnswerSheetLayout.ElementNumberingStyle
      AnswerSheetLayout.ElementNumberingFormat = legacyProperties.AnswerSheetLayout.ElementNumberingFormat
      AnswerSheetLayout.BubblesVisible = legacyProperties.AnswerSheetLayout.BubblesVisible
      AnswerSheetLayout.BubbleSize = legacyProperties.AnswerSheetLayout.BubbleSize
      AnswerSheetLayout.BubbleSpacing = legacyProperties.AnswerSheetLayout.BubbleSpacing
      AnswerSheetLayout.BubbleLabelFont = CType(legacyProperties.AnswerSheetLayout.BubbleLabelFont.Clone, Font)
      AnswerSheetLayout.BubbleLabelColor = legacyProperties.AnswerSheetLayout.BubbleLabelColor
      AnswerSheetLayout.BubbleColor = legacyProperties.AnswerSheetLayout.BubbleColor
      AnswerSheetLayout.KeyBubbleColor = legacyProperties.AnswerSheetLayout.KeyBubbleColor
      AnswerSheetLayout.BubbleNumberingFormat = legacyProperties.AnswerSheetLayout.BubbleNumberingFormat
      AnswerSheetLayout.LabelsInBubbles = legacyProperties.AnswerSheetLayout.LabelsInBubbles
      AnswerSheetLayout.ItemSpacing = legacyProperties.AnswerSheetLayout.ItemSpacing
      AnswerSheetLayout.Indent = legacyProperties.AnswerSheetLayout.Indent
      AnswerSheetLayout.SubIndent = legacyProperties.AnswerSheetLayout.SubIndent
      AnswerSheetLayout.VerticalElementSpacing = legacyProperties.AnswerSheetLayout.VerticalElementSpacing
      AnswerSheetLayout.LineSpacing = legacyProperties.AnswerSheetLayout.LineSpacing
      ' The legacy Marks sub-group is flattened into MarksFont, MarksColor and MarksIndent on the
      ' layout.
      AnswerSheetLayout.MarksFont = CType(legacyProperties.AnswerSheetLayout.Marks.MarksFont.Clone, Font)
      AnswerSheetLayout.MarksColor = legacyProperties.AnswerSheetLayout.Marks.MarksColor
      AnswerSheetLayout.MarksIndent = legacyProperties.AnswerSheetLayout.Marks.Indent

      ' Only these five question-item settings are carried over from the legacy question items.
      ' They are the same ones UpdateFromDocument sets from a document.
      QuestionItems.Matching.SecondaryElementNumberingStyle = legacyProperties.QuestionItems.Matching.SecondaryElementNumberingStyle
      QuestionItems.MultipleChoice.AlternateNumbering = legacyProperties.QuestionItems.MultipleChoice.AlternateNumbering
      QuestionItems.MultipleChoice.Lettering = legacyProperties.QuestionItems.MultipleChoice.Lettering
      QuestionItems.Statements.Header1 = legacyProperties.QuestionItems.Statements.Header1
      QuestionItems.Statements.Header2 = legacyProperties.QuestionItems.Statements.Header2

      ' Divider values become Divider-prefixed properties. The section-title padding and border
      ' map onto STPadding and STBorder, with the four border flags going into MyBorderSides.
      DesignItems.DividerColor = legacyProperties.DesignItems.Divider.Color
      DesignItems.DividerLineWidth = legacyProperties.DesignItems.Divider.LineWidth
      DesignItems.DividerBottomPadding = legacyProperties.DesignItems.Divider.BottomPadding
      DesignItems.DividerTopPadding = legacyProperties.DesignItems.Divider.TopPadding
      DesignItems.STPadding.PaddingBottom = legacyProperties.DesignItems.SectionTitle.Padding.PaddingBottom
      DesignItems.STPadding.PaddingLeft = legacyProperties.DesignItems.SectionTitle.Padding.PaddingLeft
      DesignItems.STPadding.PaddingRight = legacyProperties.DesignItems.SectionTitle.Padding.PaddingRight
      DesignItems.STPadding.PaddingTop = legacyProperties.DesignItems.SectionTitle.Padding.PaddingTop
      DesignItems.STBorder.Color = legacyProperties.DesignItems.SectionTitle.Border.Color
      DesignItems.STBorder.LineWidth = legacyProperties.DesignItems.SectionTitle.Border.LineWidth
      DesignItems.STBorder.Rounded = legacyProperties.DesignItems.SectionTitle.Border.Rounded
      DesignItems.STBorder.MyBorderSides.Bottom = legacyProperties.DesignItems.SectionTitle.Border.Bottom
      DesignItems.STBorder.MyBorderSides.Left = legacyProperties.DesignItems.SectionTitle.Border.Left
      DesignItems.STBorder.MyBorderSides.Right = legacyProperties.DesignItems.SectionTitle.Border.Right
      DesignItems.STBorder.MyBorderSides.Top = legacyProperties.DesignItems.SectionTitle.Border.Top
      ' The header's legacy Fields, Line and Picture sub-groups are flattened into properties on
      ' MyHeaderProperties. Only the field font is cloned.
      MyHeaderProperties.StartPage = legacyProperties.MyHeaderProperties.StartPage
      MyHeaderProperties.Field1 = legacyProperties.MyHeaderProperties.Fields.Field1
      MyHeaderProperties.Field2 = legacyProperties.MyHeaderProperties.Fields.Field2
      MyHeaderProperties.Field3 = legacyProperties.MyHeaderProperties.Fields.Field3
      MyHeaderProperties.Field4 = legacyProperties.MyHeaderProperties.Fields.Field4
      MyHeaderProperties.Field5 = legacyProperties.MyHeaderProperties.Fields.Field5
      MyHeaderProperties.Field6 = legacyProperties.MyHeaderProperties.Fields.Field6
      MyHeaderProperties.FieldColor = legacyProperties.MyHeaderProperties.Fields.FieldColor
      MyHeaderProperties.FieldFont = CType(legacyProperties.MyHeaderProperties.Fields.FieldFont.Clone, Font)
      MyHeaderProperties.LineColor = legacyProperties.MyHeaderProperties.Line.LineColor
      MyHeaderProperties.LinePadding = legacyProperties.MyHeaderProperties.Line.LinePadding
      MyHeaderProperties.LineVisible = legacyProperties.MyHeaderProperties.Line.Visible
      MyHeaderProperties.LineWidth = legacyProperties.MyHeaderProperties.Line.LineWidth
      ' Image and MyPicture are assigned directly, without Clone, unlike the fonts.
      MyHeaderProperties.MyImage = legacyProperties.MyHeaderProperties.Picture.Image
      MyHeaderProperties.MyPicture = legacyProperties.MyHeaderProperties.Picture.MyPicture
      MyHeaderProperties.FrameHeight = legacyProperties.MyHeaderProperties.Picture.FrameHeight
      MyHeaderProperties.PictureAlign = legacyProperties.MyHeaderProperties.Picture.PictureAlign
      MyHeaderProperties.PictureVisible = legacyProperties.MyHeaderProperties.Picture.PictureVisible

      ' Footer transfer follows exactly the same mapping as the header above, so a change to one
      ' usually needs the same change to the other.
      MyFooterProperties.StartPage = legacyProperties.MyFooterProperties.StartPage
      MyFooterProperties.Field1 = legacyProperties.MyFooterProperties.Fields.Field1
      MyFooterProperties.Field2 = legacyProperties.MyFooterProperties.Fields.Field2
      MyFooterProperties.Field3 = legacyProperties.MyFooterProperties.Fields.Field3
      MyFooterProperties.Field4 = legacyProperties.MyFooterProperties.Fields.Field4
      MyFooterProperties.Field5 = legacyProperties.MyFooterProperties.Fields.Field5
      MyFooterProperties.Field6 = legacyProperties.MyFooterProperties.Fields.Field6
      MyFooterProperties.FieldColor = legacyProperties.MyFooterProperties.Fields.FieldColor
      MyFooterProperties.FieldFont = CType(legacyProperties.MyFooterProperties.Fields.FieldFont.Clone, Font)
      MyFooterProperties.LineColor = legacyProperties.MyFooterProperties.Line.LineColor
      MyFooterProperties.LinePadding = legacyProperties.MyFooterProperties.Line.LinePadding
      MyFooterProperties.LineVisible = legacyProperties.MyFooterProperties.Line.Visible
      MyFooterProperties.LineWidth = legacyProperties.MyFooterProperties.Line.LineWidth
      MyFooterProperties.MyImage = legacyProperties.MyFooterProperties.Picture.Image
      MyFooterProperties.MyPicture = legacyProperties.MyFooterProperties.Picture.MyPicture
      MyFooterProperties.FrameHeight = legacyProperties.MyFooterProperties.Picture.FrameHeight
      MyFooterProperties.PictureAlign = legacyProperties.MyFooterProperties.Picture.PictureAlign
      MyFooterProperties.PictureVisible = legacyProperties.MyFooterProperties.Picture.PictureVisible

      ' The legacy BottomPadding maps to Padding. Only four title fields come from the legacy
      ' Fields group.
      MyTitleGroupProperties.Visible = legacyProperties.MyTitleGroupProperties.Visible
      MyTitleGroupProperties.AnswerKeyImage = legacyProperties.MyTitleGroupProperties.AnswerKeyImage
      MyTitleGroupProperties.Padding = legacyProperties.MyTitleGroupProperties.BottomPadding
      MyTitleGroupProperties.TotalMarks = legacyProperties.MyTitleGroupProperties.TotalMarks
      MyTitleGroupProperties.TotalMarks = legacyProperties.MyTitleGroupProperties.TotalMarks
      MyTitleGroupProperties.Field1 = legacyProperties.MyTitleGroupProperties.Fields.Field1
      MyTitleGroupProperties.Field2 = legacyProperties.MyTitleGroupProperties.Fields.Field2
      MyTitleGroupProperties.Field3 = legacyProperties.MyTitleGroupProperties.Fields.Field3
      MyTitleGroupProperties.Field4 = legacyProperties.MyTitleGroupProperties.Fields.Field4
      ' Field5 and Field6 have no legacy source here, so they are set to empty strings instead of
      ' keeping the default values cloned in the constructor.
      MyTitleGroupProperties.Field5 = String.Empty
      MyTitleGroupProperties.Field6 = String.Empty

      ' The legacy Fields group uses plural names (FieldsFont, FieldsColor), unlike the header and
      ' footer.
      MyTitleGroupProperties.FieldFont = CType(legacyProperties.MyTitleGroupProperties.Fields.FieldsFont.Clone, Font)
      MyTitleGroupProperties.FieldColor = legacyProperties.MyTitleGroupProperties.Fields.FieldsColor
      MyTitleGroupProperties.TitleText = legacyProperties.MyTitleGroupProperties.Title.TitleText
      MyTitleGroupProperties.TitleFont = CType(legacyProperties.MyTitleGroupProperties.Title.TitleFont.Clone, Font)
      MyTitleGroupProperties.TitleColor = legacyProperties.MyTitleGroupProperties.Title.TitleColor
      MyTitleGroupProperties.InstructionsText = legacyProperties.MyTitleGroupProperties.Instructions.InstructionsText
      MyTitleGroupProperties.InstructionsFont = CType(legacyProperties.MyTitleGroupProperties.Instructions.InstructionsFont.Clone, Font)
      MyTitleGroupProperties.InstructionsColor = legacyProperties.MyTitleGroupProperties.Instructions.InstructionsColor
      MyTitleGroupProperties.FrameHeight = legacyProperties.MyTitleGroupProperties.Picture.FrameHeight
      MyTitleGroupProperties.MyImage = legacyProperties.MyTitleGroupProperties.Picture.Image
      MyTitleGroupProperties.MyPicture = legacyProperties.MyTitleGroupProperties.Picture.MyPicture
      MyTitleGroupProperties.PictureAlign = legacyProperties.MyTitleGroupProperties.Picture.PictureAlign
      MyTitleGroupProperties.PictureVisible = legacyProperties.MyTitleGroupProperties.Picture.PictureVisible
      ' Title-group lines come from the legacy Lines group, which already has a LineVisible
      ' property, unlike the header and footer Line.Visible.
      MyTitleGroupProperties.LineColor = legacyProperties.MyTitleGroupProperties.Lines.LineColor
      MyTitleGroupProperties.LineVisible = legacyProperties.MyTitleGroupProperties.Lines.LineVisible
      MyTitleGroupProperties.LineWidth = legacyProperties.MyTitleGroupProperties.Lines.LineWidth
   End Sub
#End Region

#Region "IDisposable Support"
   ' This code added by Visual Basic to correctly implement the disposable pattern.
   Protected Overridable Sub Dispose(disposing As Boolean)
      ' Sub-objects are disposed only on the first call and only when disposing is True. Each is
      ' checked for Nothing because a setter may have stored Nothing.
      If Not Me.disposedValue Then
         If disposing Then
            ' _pageSettings is not among the fields disposed here.
            If Not _answerSheetLayout Is Nothing Then _answerSheetLayout.Dispose()
            If Not _questionItems Is Nothing Then _questionItems.Dispose()
            If Not _designItems Is Nothing Then _designItems.Dispose()
            If Not _myHeaderProperties Is Nothing Then _myHeaderProperties.Dispose()
            If Not _myFooterProperties Is Nothing Then _myFooterProperties.Dispose()
            If Not _myTitleGroupProperties Is Nothing Then _myTitleGroupProperties.Dispose()
         End If
      End If
      ' Set outside both If blocks, so a call with disposing False also marks the instance
      ' disposed. Any later call then does nothing.
      Me.disposedValue = True
   End Sub

   ' This code added by Visual Basic to correctly implement the disposable pattern.
   Public Sub Dispose() Implements IDisposable.Dispose
      ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
      Dispose(True)
      ' Tells the runtime not to run a finalizer for this instance, since cleanup has already
      ' happened.
      GC.SuppressFinalize(Me)
   End Sub
#End Region

End Class
