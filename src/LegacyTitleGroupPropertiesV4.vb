Imports System.Drawing
Imports System.Xml.XPath

''' <summary>
''' Includes Title Group property subclasses as they were originally implemented. Used in ReadProperties to upgrade legacy title groups.
''' </summary>
Public Class LegacyTitleGroupPropertiesV4
    Implements IDisposable

    ''' <summary>
    ''' The total marks text
    ''' </summary>
    Private _totalMarks As String = String.Empty
    ''' <summary>
    ''' Gets or sets the total marks text.
    ''' </summary>
    ''' <value>The total marks.</value>
    Public Property TotalMarks() As String
        Get
            Return Me._totalMarks
        End Get
        Set(ByVal value As String)
            Me._totalMarks = value
        End Set
    End Property

    ''' <summary>
    ''' The this test group is visible
    ''' </summary>
    Private _visible As Boolean = True
    ''' <summary>
    ''' Gets or sets a value indicating whether [this title group is visible].
    ''' </summary>
    ''' <value><c>true</c> if [this title group is visible]; otherwise, <c>false</c>.</value>
    Public Property Visible() As Boolean
        Get
            Return Me._visible
        End Get
        Set(ByVal value As Boolean)
            Me._visible = value
        End Set
    End Property

    ''' <summary>
    ''' The answer key image
    ''' </summary>
    Private _answerKeyImage As Boolean
    ''' <summary>
    ''' Gets or sets a value indicating whether [answer key image].
    ''' </summary>
    ''' <value><c>true</c> if [answer key image]; otherwise, <c>false</c>.</value>
    Public Property AnswerKeyImage() As Boolean
        Get
            Return Me._answerKeyImage
        End Get
        Set(ByVal value As Boolean)
            Me._answerKeyImage = value
        End Set
    End Property

    ''' <summary>
    ''' The bottom padding
    ''' </summary>
    Private _bottomPadding As Integer = 5
    ''' <summary>
    ''' Gets or sets the bottom padding.
    ''' </summary>
    ''' <value>The bottom padding.</value>
    Public Property BottomPadding() As Integer
        Get
            Return Me._bottomPadding
        End Get
        Set(ByVal value As Integer)
            Me._bottomPadding = value
        End Set
    End Property


    ''' <summary>
    ''' The fields
    ''' </summary>
    Private _fields As New TitleGroupFields
    ''' <summary>
    ''' Gets or sets the fields.
    ''' </summary>
    ''' <value>The fields.</value>
    Public Property Fields() As TitleGroupFields
        Get
            Return Me._fields
        End Get
        Set(ByVal value As TitleGroupFields)
            ' Replacing Fields does not dispose the previous instance; Dispose below reaches only
            ' the instance held at that time. The same holds for Title, Instructions, Picture and
            ' Lines.
            Me._fields = value
        End Set
    End Property

    ''' <summary>
    ''' Class TitleGroupFields
    ''' </summary>
    Public Class TitleGroupFields

        Implements IDisposable

        ''' <summary>
        ''' The field1
        ''' </summary>
        Private _field1 As String = String.Empty
        ''' <summary>
        ''' Gets or sets the field1.
        ''' </summary>
        ''' <value>The field1.</value>
        Public Property Field1() As String
            Get
                Return Me._field1
            End Get
            Set(ByVal value As String)
                Me._field1 = value
            End Set
        End Property

        ''' <summary>
        ''' The field2
        ''' </summary>
        Private _field2 As String = "- <p> -"
        ''' <summary>
        ''' Gets or sets the field2.
        ''' </summary>
        ''' <value>The field2.</value>
        Public Property Field2() As String
            Get
                Return Me._field2
            End Get
            Set(ByVal value As String)
                Me._field2 = value
            End Set
        End Property

        ''' <summary>
        ''' The field3
        ''' </summary>
        Private _field3 As String = "<d>"
        ''' <summary>
        ''' Gets or sets the field3.
        ''' </summary>
        ''' <value>The field3.</value>
        Public Property Field3() As String
            Get
                Return Me._field3
            End Get
            Set(ByVal value As String)
                Me._field3 = value
            End Set
        End Property

        ''' <summary>
        ''' The field4
        ''' </summary>
        Private _field4 As String = String.Empty
        ''' <summary>
        ''' Gets or sets the field4.
        ''' </summary>
        ''' <value>The field4.</value>
        Public Property Field4() As String
            Get
                Return Me._field4
            End Get
            Set(ByVal value As String)
                Me._field4 = value
            End Set
        End Property

        ''' <summary>
        ''' The field5
        ''' </summary>
        Private _field5 As String = String.Empty
        ''' <summary>
        ''' Gets or sets the field5.
        ''' </summary>
        ''' <value>The field5.</value>
        Public Property Field5() As String
            Get
                Return Me._field5
            End Get
            Set(ByVal value As String)
                Me._field5 = value
            End Set
        End Property

        ''' <summary>
        ''' The field6
        ''' </summary>
        Private _field6 As String = String.Empty
        ''' <summary>
        ''' Gets or sets the field6.
        ''' </summary>
        ''' <value>The field6.</value>
        Public Property Field6() As String
            Get
                Return Me._field6
            End Get
            Set(ByVal value As String)
                Me._field6 = value
            End Set
        End Property

        ''' <summary>
        ''' The fields font
        ''' </summary>
        Private _fieldsFont As Font
        ''' <summary>
        ''' Gets or sets the fields font.
        ''' </summary>
        ''' <value>The fields font.</value>
        Public Property FieldsFont() As Font
            Get
                Return Me._fieldsFont
            End Get
            Set(ByVal value As Font)
                Me._fieldsFont = value
            End Set
        End Property

        ''' <summary>
        ''' The fields color
        ''' </summary>
        Private _fieldsColor As Color = Color.Black
        ''' <summary>
        ''' Gets or sets the color of the fields.
        ''' </summary>
        ''' <value>The color of the fields.</value>
        Public Property FieldsColor() As Color
            Get
                Return Me._fieldsColor
            End Get
            Set(ByVal value As Color)
                Me._fieldsColor = value
            End Set
        End Property

        ''' <summary>
        ''' Initializes a new instance of the <see cref="TitleGroupFields" /> class.
        ''' </summary>
        Public Sub New()
            ' The fields font is created here and released in Dispose(disposing) below, so each
            ' TitleGroupFields holds one font made with the argument 12 until it is disposed.
            Me.FieldsFont = FontUtilities.GetInitialDefaultFont(12)
        End Sub


        ''' <summary>
        ''' Reads the properties.
        ''' </summary>
        ''' <param name="iterator">The iterator.</param>
        ''' <returns>Always <c>true</c>.</returns>
        Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean
            ' All six fields are cleared before reading, so any field missing from the saved file
            ' comes out empty instead of keeping the field defaults of Field2 and Field3. The
            ' other title-group parts do not clear first and keep their defaults for missing
            ' values.
            Me.Field1 = String.Empty
            Me.Field2 = String.Empty
            Me.Field3 = String.Empty
            Me.Field4 = String.Empty
            Me.Field5 = String.Empty
            Me.Field6 = String.Empty

            ' The "Fields" prefix picks out the saved values that belong to this part; the parent
            ' passes the same iterator to all five parts.
            XmlUtilities.ReadProperties(iterator, Me, "Fields")
            ' Always True; a read that finds nothing still leaves the six fields empty from the
            ' clearing above.
            Return True
        End Function

#Region "IDisposable Support"
        Private disposedValue As Boolean ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(disposing As Boolean)
            ' The disposed flag makes a second Dispose call do nothing.
            If Not Me.disposedValue Then
                If disposing Then
                    ' dispose managed state (managed objects).
                    If Not Me.FieldsFont Is Nothing Then
                        ' Only the font currently held is released. A font assigned through
                        ' FieldsFont is disposed with this object, so it must not be shared with
                        ' anything that outlives it.
                        Me.FieldsFont.Dispose()
                    End If
                End If
            End If
            ' The flag is set even when disposing is False, so a later call with True will not
            ' release the font.
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
            Dispose(True)
        End Sub
#End Region
    End Class


    ''' <summary>
    ''' Class TitleGroupTitle
    ''' </summary>
    Public Class TitleGroupTitle

        Implements IDisposable

        ''' <summary>
        ''' The title text
        ''' </summary>
        Private _titleText As String = "Test"
        ''' <summary>
        ''' Gets or sets the title text.
        ''' </summary>
        ''' <value>The title text.</value>
        Public Property TitleText() As String
            Get
                Return Me._titleText
            End Get
            Set(ByVal value As String)
                Me._titleText = value
            End Set
        End Property

        ''' <summary>
        ''' The title font
        ''' </summary>
        Private _titleFont As Font
        ''' <summary>
        ''' Gets or sets the title font.
        ''' </summary>
        ''' <value>The title font.</value>
        Public Property TitleFont() As Font
            Get
                Return Me._titleFont
            End Get
            Set(ByVal value As Font)
                Me._titleFont = value
            End Set
        End Property

        ''' <summary>
        ''' The title color
        ''' </summary>
        Private _titleColor As Color = Color.Black
        ''' <summary>
        ''' Gets or sets the color of the title.
        ''' </summary>
        ''' <value>The color of the title.</value>
        Public Property TitleColor() As Color
            Get
                Return Me._titleColor
            End Get
            Set(ByVal value As Color)
                Me._titleColor = value
            End Set
        End Property

        ''' <summary>
        ''' Initializes a new instance of the <see cref="TitleGroupTitle" /> class.
        ''' </summary>
        Public Sub New()
            ' The title font is made with the argument 24, where the fields and instructions fonts
            ' use 12.
            Me.TitleFont = FontUtilities.GetInitialDefaultFont(24)
        End Sub


        ''' <summary>
        ''' Reads the properties.
        ''' </summary>
        ''' <param name="iterator">The iterator.</param>
        ''' <returns>Always <c>true</c>.</returns>
        Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean
            ' Nothing is cleared before reading, so a title text missing from the file keeps the
            ' default "Test".
            XmlUtilities.ReadProperties(iterator, Me, "Title")
            Return True
        End Function

#Region "IDisposable Support"
        Private disposedValue As Boolean ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    ' dispose managed state (managed objects).
                    If Not Me.TitleFont Is Nothing Then
                        Me.TitleFont.Dispose()
                    End If
                End If
            End If
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
            Dispose(True)
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' The Title
    ''' </summary>
    Private _title As New TitleGroupTitle
    ''' <summary>
    ''' Gets or sets the title.
    ''' </summary>
    ''' <value>The title.</value>
    Public Property Title() As TitleGroupTitle
        Get
            Return Me._title
        End Get
        Set(ByVal value As TitleGroupTitle)
            Me._title = value
        End Set
    End Property

    ''' <summary>
    ''' The Instructions
    ''' </summary>
    Private _instructions As New TitleGroupInstructions
    ''' <summary>
    ''' Gets or sets the instructions.
    ''' </summary>
    ''' <value>The instructions.</value>
    Public Property Instructions() As TitleGroupInstructions
        Get
            Return Me._instructions
        End Get
        Set(ByVal value As TitleGroupInstructions)
            Me._instructions = value
        End Set
    End Property


    ''' <summary>
    ''' Class TitleGroupInstructions
    ''' </summary>
    Public Class TitleGroupInstructions
        Implements IDisposable

        ''' <summary>
        ''' The instructions visible initialized
        ''' </summary>
        Private _instructionsVisible As Boolean = True
        ''' <summary>
        ''' Gets or sets a value indicating whether [instructions visible].
        ''' </summary>
        ''' <value><c>true</c> if [instructions visible]; otherwise, <c>false</c>.</value>
        Public Property InstructionsVisible() As Boolean
            Get
                Return Me._instructionsVisible
            End Get
            Set(ByVal value As Boolean)
                Me._instructionsVisible = value
            End Set
        End Property

        ''' <summary>
        ''' The instructions text initialized 
        ''' </summary>
        Private _instructionsText As String = "Please use a pencil to complete the test. Print your name on the Name line above. Read the instructions for each section carefully. When you have completed the test, place your test face down on your desk and raise your hand."
        ''' <summary>
        ''' Gets or sets the instructions text.
        ''' </summary>
        ''' <value>The instructions text.</value>
        Public Property InstructionsText() As String
            Get
                Return Me._instructionsText
            End Get
            Set(ByVal value As String)
                ' A Nothing value is ignored and the previous text is kept.
                If value IsNot Nothing Then
                    ' Text longer than 1000 characters is cut to its first 1000 without notice: a
                    ' 1200-character string keeps characters 0 to 999.
                    If value.Length > 1000 Then
                        Me._instructionsText = value.Substring(0, 1000)
                    Else
                        Me._instructionsText = value
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' The instructions edit font  
        ''' </summary>
        Private _editInstructionsFont As String = String.Empty
        ''' <summary>
        ''' Gets or sets the edit instructions font.
        ''' </summary>
        ''' <value>The edit instructions font.</value>
        Public Property EditInstructionsFont() As String
            Get
                Return Me._editInstructionsFont
            End Get
            Set(ByVal value As String)
                Me._editInstructionsFont = value
            End Set
        End Property

        ''' <summary>
        ''' The instructions font
        ''' </summary>
        Private _instructionsFont As Font
        ''' <summary>
        ''' Gets or sets the instructions font.
        ''' </summary>
        ''' <value>The instructions font.</value>
        Public Property InstructionsFont() As Font
            Get
                Return Me._instructionsFont
            End Get
            Set(ByVal value As Font)
                Me._instructionsFont = value
            End Set
        End Property

        ''' <summary>
        ''' The instructions color initialized
        ''' </summary>
        Private _instructionsColor As Color = Color.Black
        ''' <summary>
        ''' Gets or sets the color of the instructions.
        ''' </summary>
        ''' <value>The color of the instructions.</value>
        Public Property InstructionsColor() As Color
            Get
                Return Me._instructionsColor
            End Get
            Set(ByVal value As Color)
                Me._instructionsColor = value
            End Set
        End Property

        ''' <summary>
        ''' Initializes a new instance of the <see cref="TitleGroupInstructions" /> class.
        ''' </summary>
        Public Sub New()
            ' Made with the argument 12, the same as the fields font.
            Me.InstructionsFont = FontUtilities.GetInitialDefaultFont(12)
        End Sub

        ''' <summary>
        ''' Reads the properties.
        ''' </summary>
        ''' <param name="iterator">The iterator.</param>
        ''' <returns>Always <c>true</c>.</returns>
        Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean

            XmlUtilities.ReadProperties(iterator, Me, "Instructions")
            Return True
        End Function

#Region "IDisposable Support"
        Private disposedValue As Boolean ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    ' dispose managed state (managed objects).
                    If Not Me.InstructionsFont Is Nothing Then
                        Me.InstructionsFont.Dispose()
                    End If
                End If
            End If
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
            Dispose(True)
        End Sub
#End Region

    End Class


    ''' <summary>
    ''' The Lines Property Value
    ''' </summary>
    Private _lines As New TitleGroupLines
    ''' <summary>
    ''' Gets or sets the lines.
    ''' </summary>
    ''' <value>The lines.</value>
    Public Property Lines() As TitleGroupLines
        Get
            Return Me._lines
        End Get
        Set(ByVal value As TitleGroupLines)
            Me._lines = value
        End Set
    End Property

    ''' <summary>
    ''' Class TitleGroupLines
    ''' </summary>
    Public Class TitleGroupLines
        Implements IDisposable

        ''' <summary>
        ''' The line1 visible
        ''' </summary>
        Private _lineVisible As Boolean = True
        ''' <summary>
        ''' Gets or sets a value indicating whether [line visible].
        ''' </summary>
        ''' <value><c>true</c> if [line visible]; otherwise, <c>false</c>.</value>
        Public Property LineVisible() As Boolean
            Get
                Return Me._lineVisible
            End Get
            Set(ByVal value As Boolean)
                Me._lineVisible = value
            End Set
        End Property

        ''' <summary>
        ''' The line1 color initialized
        ''' </summary>
        Private _lineColor As Color = Color.DimGray
        ''' <summary>
        ''' Gets or sets the color of the line.
        ''' </summary>
        ''' <value>The color of the line1.</value>
        Public Property LineColor() As Color
            Get
                Return Me._lineColor
            End Get
            Set(ByVal value As Color)
                Me._lineColor = value
            End Set
        End Property

        ''' <summary>
        ''' The line1 width initialized
        ''' </summary>
        Private _lineWidth As Integer = 1
        ''' <summary>
        ''' Gets or sets the width of the line.
        ''' </summary>
        ''' <value>The width of the line1.</value>
        Public Property LineWidth() As Integer
            Get
                Return Me._lineWidth
            End Get
            Set(ByVal value As Integer)
                Me._lineWidth = value
            End Set
        End Property

        ''' <summary>
        ''' Reads the properties.
        ''' </summary>
        ''' <param name="iterator">The iterator.</param>
        ''' <returns>Always <c>true</c>.</returns>
        Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean

            ' Line values missing from the file keep their defaults: visible, DimGray, width 1.
            XmlUtilities.ReadProperties(iterator, Me, "Lines")
            Return True
        End Function

#Region "IDisposable Support"
        Private disposedValue As Boolean ' To detect redundant calls

        ''' <summary>
        ''' The empty constructor leaves every value at its field initializer.
        ''' </summary>
        Sub New()

        End Sub

        ' IDisposable
        Protected Overridable Sub Dispose(disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    ' dispose managed state (managed objects).

                End If
            End If
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
            Dispose(True)
        End Sub
#End Region

    End Class


    ''' <summary>
    ''' The Picture
    ''' </summary>
    Private _picture As New TitleGroupPicture
    ''' <summary>
    ''' Gets or sets the picture.
    ''' </summary>
    ''' <value>The picture.</value>
    Public Property Picture() As TitleGroupPicture
        Get
            Return Me._picture
        End Get
        Set(ByVal value As TitleGroupPicture)
            Me._picture = value
        End Set
    End Property


    ''' <summary>
    ''' Class TitleGroupPicture
    ''' </summary>
    Public Class TitleGroupPicture

        Implements IDisposable

        ''' <summary>
        ''' The picture visible
        ''' </summary>
        Private _pictureVisible As Boolean = True
        ''' <summary>
        ''' Gets or sets a value indicating whether [picture visible].
        ''' </summary>
        ''' <value><c>true</c> if [picture visible]; otherwise, <c>false</c>.</value>
        Public Property PictureVisible() As Boolean
            Get
                Return Me._pictureVisible
            End Get
            Set(ByVal value As Boolean)
                Me._pictureVisible = value
            End Set
        End Property

        ''' <summary>
        ''' The picture alignment initialized
        ''' </summary>
        Private _alignment As Enumerations.AlignmentEnumeration = Enumerations.AlignmentEnumeration.Right
        ''' <summary>
        ''' Gets or sets the picture align.
        ''' </summary>
        ''' <value>The picture align.</value>
        Public Property PictureAlign() As Enumerations.AlignmentEnumeration
            Get
                Return Me._alignment
            End Get
            Set(ByVal value As Enumerations.AlignmentEnumeration)
                Me._alignment = value
            End Set
        End Property

        ''' <summary>
        ''' The Image
        ''' </summary>
        Private _image As Image
        ''' <summary>
        ''' Gets or sets the image.
        ''' </summary>
        ''' <value>The image.</value>
        Public Property Image() As Image
            Get
                Return Me._image
            End Get
            Set(ByVal value As Image)
                ' The image is stored by reference and Dispose in this class does not touch it, so
                ' whoever assigns it keeps ownership of the Image.
                Me._image = value
            End Set
        End Property

        ''' <summary>
        ''' The picture file name
        ''' </summary>
        Private _myPicture As String = String.Empty
        ''' <summary>
        ''' Gets or sets my picture.
        ''' </summary>
        ''' <value>My picture.</value>
        Public Property MyPicture() As String
            Get
                Return Me._myPicture
            End Get
            Set(ByVal value As String)
                Me._myPicture = value
            End Set
        End Property

        ''' <summary>
        ''' The picture height initialized
        ''' </summary>
        Private _frameHeight As Integer = 160
        ''' <summary>
        ''' Gets or sets the height of the frame.
        ''' </summary>
        ''' <value>The height of the frame.</value>
        Public Property FrameHeight() As Integer
            Get
                Return Me._frameHeight
            End Get
            Set(ByVal value As Integer)
                Me._frameHeight = value
            End Set
        End Property

        ''' <summary>
        ''' Reads the properties.
        ''' </summary>
        ''' <param name="iterator">The iterator.</param>
        ''' <returns>Always <c>true</c>.</returns>
        Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean

            ' Picture values missing from the file keep their defaults: visible, right-aligned,
            ' frame height 160.
            XmlUtilities.ReadProperties(iterator, Me, "Picture")
            Return True
        End Function

#Region "IDisposable Support"
        Private disposedValue As Boolean ' To detect redundant calls

        Sub New()

        End Sub

        ' IDisposable
        Protected Overridable Sub Dispose(disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    ' dispose managed state (managed objects).

                End If
            End If
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
            Dispose(True)
        End Sub
#End Region

    End Class

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' Each part is created by its field initializer, so none starts as Nothing; the constructor
    ''' body adds nothing.
    ''' </summary>
    Sub New()

    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' dispose managed state (managed objects).
                If Not Me.Fields Is Nothing Then
                    Me.Fields.Dispose()
                End If
                If Not Me.Title Is Nothing Then
                    Me.Title.Dispose()
                End If
                If Not Me.Instructions Is Nothing Then
                    Me.Instructions.Dispose()
                End If
                If Not Me.Picture Is Nothing Then
                    Me.Picture.Dispose()
                End If
                If Not Me.Lines Is Nothing Then
                    Me.Lines.Dispose()
                End If
            End If
        End If
        ' Set even when disposing is False, so a later call with True skips the parts.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
    End Sub
#End Region

    ''' <summary>
    ''' Reads the properties.
    ''' </summary>
    ''' <param name="iterator">The iterator.</param>
    ''' <param name="prefix">The prefix.</param>
    ''' <returns>Always <c>true</c>.</returns>
    Friend Function ReadProperties(ByVal iterator As XPathNodeIterator, _
                                            ByVal prefix As String) As Boolean


        ' A clone of the iterator is read, so the top-level properties under the given prefix are
        ' read without moving the caller's iterator; iterator.Current below still points at the
        ' same node.
        XmlUtilities.ReadProperties(iterator.Clone, Me, prefix)

        ' The nested parts live under child elements whose local name equals the prefix, in the
        ' program's XML namespace. Only the first such child is used.
        Dim childIterator As XPathNodeIterator = iterator.Current.SelectChildren(prefix, "http://www.zallalor.com")
        ' The result of MoveNext is not checked; the five readers below all run against whatever
        ' node this leaves current.
        childIterator.MoveNext()
        ' All five parts receive the same iterator instance, each selecting its own prefix
        ' (Fields, Title, Instructions, Picture, Lines). Any movement one reader makes is seen by
        ' the next, so keep this order.
        Me.Fields.ReadProperties(childIterator)
        Me.Title.ReadProperties(childIterator)
        Me.Instructions.ReadProperties(childIterator)
        Me.Picture.ReadProperties(childIterator)
        Me.Lines.ReadProperties(childIterator)
        ' Always True, whatever was found.
        Return True
    End Function


End Class
