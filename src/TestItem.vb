' Holds the data model shared by every test item and the ordered list that holds those items.
' TestItem stores the common state: reference fields such as level and tags, status, text and RTF,
' fonts, pictures, numbering and indexes. It also supplies do-nothing defaults for search, XML,
' cloning and legacy loading, which subclasses override. Update and ApplyCurrentReferences fill
' the reference fields, either from an editor panel or from plain values, and both map a status
' index to one of three status strings. TestItemCollection keeps each item's Index and ItemIndex
' matched to its position, copies itself by cloning every item, and disposes its items, which
' frees their images.
Option Strict Off
Option Explicit On
Imports Telerik.WinControls.UI
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Xml
Imports System.ComponentModel
Imports System.Text
Imports ZallaLor.RalleFen.MyCollections


''' <summary>
''' Base class of every test item. Its Dispose releases both picture images, so an item owns the
''' Image objects assigned to it.
''' </summary>
<Serializable()> _
Public Class TestItem
	Implements ICloneable
    Implements IDisposable
#Region " Properties "
	Private _isQuestion As Boolean
	Property IsQuestion() As Boolean
		Get
            Return _isQuestion
		End Get
		Set(ByVal value As Boolean)
            _isQuestion = value
		End Set
	End Property

    Private _isSample As Boolean
	Property IsSample() As Boolean
		Get
            Return _isSample
		End Get
		Set(ByVal value As Boolean)
            _isSample = value
		End Set
	End Property

    Private _isNumberingRestart As Boolean
	Property IsNumberingRestart() As Boolean
		Get
            Return _isNumberingRestart
		End Get
		Set(ByVal value As Boolean)
            _isNumberingRestart = value
		End Set
	End Property

    Private _numberingRestartNumber As Int32 = 1
	Property NumberingRestartNumber() As Int32
		Get
            Return _numberingRestartNumber
		End Get
		Set(ByVal value As Int32)
            _numberingRestartNumber = value
		End Set
	End Property

    Private _myInternalName As String = String.Empty
    Property MyInternalName() As String
        Get
            Return _myInternalName
        End Get
        Set(ByVal value As String)
            _myInternalName = value
        End Set
    End Property

    Private _myTypeCount As Int32
	Property MyTypeCount() As Int32
		Get
            Return _myTypeCount
		End Get
		Set(ByVal value As Int32)
            _myTypeCount = value
		End Set
	End Property

    Private _myTypeCountOfTotal As String
	Property MyTypeCountOfTotal() As String
		Get
            Return _myTypeCountOfTotal
		End Get
		Set(ByVal value As String)
            _myTypeCountOfTotal = value
		End Set
	End Property


    Private _myTypeAndCount As String = String.Empty
	Property MyTypeAndCount() As String
		Get
            Return _myTypeAndCount
		End Get
		Set(ByVal value As String)
            _myTypeAndCount = value
		End Set
	End Property

    ''' <summary>
    ''' Starts True, like IsFiltered below, while the other Boolean flags here start False.
    ''' </summary>
    Private _isActive As Boolean = True
	Property IsActive() As Boolean
		Get
            Return _isActive
		End Get
		Set(ByVal value As Boolean)
            _isActive = value
		End Set
	End Property

    Private _isEvaluationItem As Boolean
	''' <summary>
	''' XmlIgnore keeps this out of XmlSerializer output. The design item subclasses compute it in
	''' their constructors from their internal name.
	''' </summary>
	<Xml.Serialization.XmlIgnore()> _
	Property IsEvaluationItem() As Boolean
		Get
            Return _isEvaluationItem
		End Get
		Set(ByVal value As Boolean)
            _isEvaluationItem = value
		End Set
	End Property

    Private _isFiltered As Boolean = True
	Property IsFiltered() As Boolean
		Get
            Return _isFiltered
		End Get
		Set(ByVal value As Boolean)
            _isFiltered = value
		End Set
	End Property

    Private _isGroupingItem As Boolean
	Property IsGroupingItem() As Boolean
		Get
            Return _isGroupingItem
		End Get
		Set(ByVal value As Boolean)
            _isGroupingItem = value
		End Set
	End Property

    Private _filterShow As Boolean
	Property FilterShow() As Boolean
		Get
            Return _filterShow
		End Get
		Set(ByVal value As Boolean)
            _filterShow = value
		End Set
	End Property

    ''' <summary>
    ''' Index is zero-based and ItemIndex is one-based. TestItemCollection.ResetIndexing keeps both
    ''' matched to the item's position in the list.
    ''' </summary>
    Private _index As Int32
	Property Index() As Int32
		Get
            Return _index
		End Get
		Set(ByVal value As Int32)
            _index = value
		End Set
	End Property

    Private _itemIndex As Int32
	Property ItemIndex() As Int32
		Get
            Return _itemIndex
		End Get
		Set(ByVal value As Int32)
            _itemIndex = value
		End Set
	End Property

    Private _originalIndex As Int32
	Property OriginalIndex() As Int32
		Get
            Return _originalIndex
		End Get
		Set(ByVal value As Int32)
            _originalIndex = value
		End Set
	End Property

    Private _key As String = String.Empty
	Property Key() As String
		Get
            Return _key
		End Get
		Set(ByVal value As String)
            _key = value
		End Set
	End Property

    Private _hasText As Boolean
	Property HasText() As Boolean
		Get
            Return _hasText
		End Get
		Set(ByVal value As Boolean)
            _hasText = value
		End Set
	End Property

    ''' <summary>
    ''' Stored as the text "No" rather than as a Boolean, matching the string that ItemHasPicture
    ''' returns.
    ''' </summary>
    Private _hasPicture As String = "No"
	Property HasPicture() As String
		Get
            Return _hasPicture
		End Get
		Set(ByVal value As String)
            _hasPicture = value
		End Set
	End Property


    Private _marksValue As Decimal = 1
    Property MarksValue() As Decimal
        Get
            Return _marksValue
        End Get
        Set(ByVal value As Decimal)
            _marksValue = value
        End Set
    End Property

    Private _questionNumber As String = String.Empty
	Property QuestionNumber() As String
		Get
            Return _questionNumber
		End Get
		Set(ByVal value As String)
            _questionNumber = value
		End Set
	End Property


    'Font and color information
    Private _textFont As Font
	Property TextFont() As Font
		Get
            Return _textFont
		End Get
		Set(ByVal value As Font)
            _textFont = value
		End Set
	End Property

    Private _textColor As Color
	Property TextColor() As Color
		Get
            Return _textColor
		End Get
		Set(ByVal value As Color)
            _textColor = value
		End Set
	End Property

    Private _elementFont As Font
	Property ElementFont() As Font
		Get
            Return _elementFont
		End Get
		Set(ByVal value As Font)
            _elementFont = value
		End Set
	End Property

    Private _elementColor As Color
	Property ElementColor() As Color
		Get
            Return _elementColor
		End Get
		Set(ByVal value As Color)
            _elementColor = value
		End Set
	End Property

    ' Text Properties
    Private _textString1 As String = String.Empty
	Property TextString1() As String
		Get
            Return _textString1
		End Get
		Set(ByVal value As String)
            _textString1 = value
		End Set
	End Property

    Private _textRtf1 As String = String.Empty
	Property TextRtf1() As String
		Get
            Return _textRtf1
		End Get
		Set(ByVal value As String)
            _textRtf1 = value
		End Set
	End Property

    Private _textString2 As String = String.Empty
	Property TextString2() As String
		Get
            Return _textString2
		End Get
		Set(ByVal value As String)
            _textString2 = value
		End Set
	End Property

    Private _textRtf2 As String = String.Empty
	Property TextRtf2() As String
		Get
            Return _textRtf2
		End Get
		Set(ByVal value As String)
            _textRtf2 = value
		End Set
	End Property

    ' Picture Properties
    Private _keepTogether As Boolean = True
	Property KeepTogether() As Boolean
		Get
            Return _keepTogether
		End Get
		Set(ByVal value As Boolean)
            _keepTogether = value
		End Set
	End Property

    ''' <summary>
    ''' Starts True; page breaks and dividers set it to False in their constructors.
    ''' </summary>
    Private _hasKeepTogether As Boolean = True
	Property HasKeepTogether() As Boolean
		Get
            Return _hasKeepTogether
		End Get
		Set(ByVal value As Boolean)
            _hasKeepTogether = value
		End Set
	End Property

    ''' <summary>
    ''' The constructor replaces the "Top Center" initializer with the application default, and a
    ''' nonzero PictureAlign value can replace it again later.
    ''' </summary>
    Private _pictureAlignment As String = "Top Center"
	Property PictureAlignment() As String
		Get
            Return _pictureAlignment
		End Get
		Set(ByVal value As String)
            _pictureAlignment = value
		End Set
	End Property

    ' NumberFormatting Properties
    Private _replacementLineLength As String = "Standard"
	Property ReplacementLineLength() As String
		Get
            Return _replacementLineLength
		End Get
		Set(ByVal value As String)
            _replacementLineLength = value
		End Set
	End Property

    Private _numberingStyle As Int32
	Property NumberingStyle() As Int32
		Get
            Return _numberingStyle
		End Get
		Set(ByVal value As Int32)
            _numberingStyle = value
		End Set
	End Property


    ''' <summary>
    ''' Numeric form of PictureAlignment, translated into text by
    ''' ConvertAlignValueToPictureAlignment.
    ''' </summary>
    Private _pictureAlign As Int32
	Property PictureAlign() As Int32
		Get
            Return _pictureAlign
		End Get
		Set(ByVal value As Int32)
            _pictureAlign = value
            ' Zero stores the number but leaves PictureAlignment as it was. A value from 1 to 7
            ' also rewrites the text; for example, 3 gives "Left of Text".
            If value <> 0 Then ConvertAlignValueToPictureAlignment(value)
		End Set
	End Property

    Private _status As String = "Complete"
	Property Status() As String
		Get
            Return _status
		End Get
		Set(ByVal value As String)
            _status = value
		End Set
	End Property

    Private _level As String = String.Empty
	Property Level() As String
		Get
            Return _level
		End Get
		Set(ByVal value As String)
            _level = value
		End Set
	End Property

    Private _category As String = String.Empty
	Property Category() As String
		Get
            Return _category
		End Get
		Set(ByVal value As String)
            _category = value
		End Set
	End Property

    Private _group As String = String.Empty
	Property Group() As String
		Get
            Return _group
		End Get
		Set(ByVal value As String)
            _group = value
		End Set
	End Property

    Private _objective As String = String.Empty
	Property Objective() As String
		Get
            Return _objective
		End Get
		Set(ByVal value As String)
            _objective = value
		End Set
	End Property

    Private _standard As String = String.Empty
	Property Standard() As String
		Get
            Return _standard
		End Get
		Set(ByVal value As String)
            _standard = value
		End Set
	End Property

    Private _tag As String = String.Empty
	Property Tag() As String
		Get
            Return _tag
		End Get
		Set(ByVal value As String)
            _tag = value
		End Set
	End Property

    Private _tag2 As String = String.Empty
	Property Tag2() As String
		Get
            Return _tag2
		End Get
		Set(ByVal value As String)
            _tag2 = value
		End Set
	End Property

    Private _tag3 As String = String.Empty
	Property Tag3() As String
		Get
            Return _tag3
		End Get
		Set(ByVal value As String)
            _tag3 = value
		End Set
	End Property

    Private _notes As String = String.Empty
	Property Notes() As String
		Get
            Return _notes
		End Get
		Set(ByVal value As String)
            _notes = value
		End Set
	End Property

    Private _numberOfActiveItems As Int32  = 4
	Property NumberOfActiveItems() As Int32
		Get
            Return _numberOfActiveItems
		End Get
		Set(ByVal value As Int32)
            _numberOfActiveItems = value
		End Set
	End Property

    Private _pictureImage As Image
	Property PictureImage() As Image
		Get
            Return _pictureImage
		End Get
		Set(ByVal value As Image)
            _pictureImage = value
		End Set
	End Property

    Private _originalPictureImage As Image
	''' <summary>
	''' XmlSerializer skips this property, but Dispose still frees it together with PictureImage.
	''' </summary>
	<Xml.Serialization.XmlIgnore()> _
	Property OriginalPictureImage() As Image
		Get
            Return _originalPictureImage
		End Get
		Set(ByVal value As Image)
            _originalPictureImage = value
		End Set
	End Property
    Private _itemGuid As String
    Property ItemGuid() As String
        Get
            Return _itemGuid
        End Get
        Set(ByVal value As String)
            _itemGuid = value
        End Set
    End Property
    Private _isInGroup As Boolean
    ''' <summary>
    ''' This property and DoNotRandomizeQuestionElements below are also XmlIgnore, so XmlSerializer
    ''' never writes them.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()>
    Property IsInGroup() As Boolean
        Get
            Return _isInGroup
        End Get
        Set(ByVal value As Boolean)
            _isInGroup = value
        End Set
    End Property

    Private _doNotRandomizeQuestionElements As Boolean
    <Xml.Serialization.XmlIgnore()>
    Property DoNotRandomizeQuestionElements() As Boolean
        Get
            Return _doNotRandomizeQuestionElements
        End Get
        Set(ByVal value As Boolean)
            _doNotRandomizeQuestionElements = value
        End Set
    End Property
#End Region


	''' <summary>
	''' Runs before any subclass constructor, so a subclass can still override PictureAlignment and
	''' the other defaults.
	''' </summary>
	Sub New()
        PictureAlignment = RadFormWorkspace.AppSettings.MyDesignProperties.DefaultControlProperties.QuestionPictureAlignment
    End Sub

    ''' <summary>
    ''' Values outside 1 to 7, including negative values, match no case and leave PictureAlignment
    ''' unchanged.
    ''' </summary>
    Private Sub ConvertAlignValueToPictureAlignment(ByVal value As Int32)
        Select Case value
            Case 1
                PictureAlignment = "Top Center"
            Case 2
                PictureAlignment = "Top Right"
            Case 3
                PictureAlignment = "Left of Text"
            Case 4
                PictureAlignment = "Right of Text"
            Case 5
                PictureAlignment = "Bottom Left"
            Case 6
                PictureAlignment = "Bottom Center"
            Case 7
                PictureAlignment = "Bottom Right"
        End Select
    End Sub


#Region " FileIO "
    ''' <summary>
    ''' The base FileIO members do nothing. WriteProperties returns the writer untouched, and the
    ''' read and legacy-open methods leave the item as it is, so a type that does not override them
    ''' is neither written nor read.
    ''' </summary>
    Friend Overridable Function WriteProperties(ByVal writer As XmlWriter) As XmlWriter
        Return writer
    End Function
    Friend Overridable Sub ReadProperties(ByVal iterator As XPath.XPathNodeIterator)

    End Sub
    Friend Overridable Sub ReadPropertiesV3(ByVal iterator As XPath.XPathNodeIterator)

    End Sub
    Friend Overridable Sub ReadPropertiesV4(ByVal iterator As XPath.XPathNodeIterator)

    End Sub
    Friend Overridable Sub AdjustPropertiesV3()

    End Sub
    Friend Overridable Sub OpenLegacyV1(ByVal iterator As XPath.XPathNodeIterator, ByVal textFont As Font, ByVal textColor As Color)
    End Sub
    Friend Overridable Sub OpenLegacyV2(ByVal iterator As XPath.XPathNodeIterator, ByVal textFont As Font, ByVal textColor As Color)
    End Sub

#End Region


#Region "  Update"
    ''' <summary>
    ''' A Nothing panel leaves the item unchanged. Dropdown texts are trimmed, while Notes is kept
    ''' exactly as typed.
    ''' </summary>
    Friend Overridable Sub Update(ByVal objUTestItem As UTestItem)
        If objUTestItem Is Nothing Then Exit Sub
        Level = objUTestItem.RadDropDownListLevel.Text.Trim
        Category = objUTestItem.RadDropDownListCategory.Text.Trim
        Group = objUTestItem.RadDropDownListGroup.Text.Trim
        Objective = objUTestItem.RadDropDownListObjective.Text.Trim
        Standard = objUTestItem.RadDropDownListStandard.Text.Trim
        Tag = objUTestItem.RadDropDownListTag1.Text.Trim
        Tag2 = objUTestItem.RadDropDownListTag2.Text.Trim
        Tag3 = objUTestItem.RadDropDownListTag3.Text.Trim
        Notes = objUTestItem.RadTextBoxNotes.Text

        ' A SelectedIndex of -1 (nothing selected), or any index above 2, falls to Case Else and
        ' gives "Complete". ApplyCurrentReferences uses the same mapping.
        Select Case objUTestItem.RadDropDownListStatus.SelectedIndex
            Case 0
                Status = "Complete"
            Case 1
                Status = "Needs Review"
            Case 2
                Status = "Under Construction"
            Case Else
                Status = "Complete"
        End Select
    End Sub
    ''' <summary>
    ''' Sets the same fields as Update but from plain values, with no panel involved. The strings
    ''' are stored as given and are not trimmed.
    ''' </summary>
    Public Sub ApplyCurrentReferences(ByVal myStatus As Integer, ByVal myLevel As String, ByVal myCategory As String, ByVal mygroup As String, ByVal myObjective As String, ByVal myStandard As String, ByVal myTag1 As String, ByVal myTag2 As String, ByVal myTag3 As String)
        Select Case myStatus
            Case 0
                Status = "Complete"
            Case 1
                Status = "Needs Review"
            Case 2
                Status = "Under Construction"
            Case Else
                Status = "Complete"
        End Select
        Level = myLevel
        Category = myCategory
        Group = mygroup
        Objective = myObjective
        Standard = myStandard
        Tag = myTag1
        Tag2 = myTag2
        Tag3 = myTag3
    End Sub

    ''' <summary>
    ''' Loads the RTF into a temporary RichTextBox, selects all of it and sets left alignment, then
    ''' returns the RTF the control regenerates. Using disposes the control afterwards.
    ''' </summary>
    Friend Function RemoveAlignmentFormatting(ByVal rtf As String) As String
        Using rtb As New RichTextBox
            rtb.Rtf = rtf
            rtb.SelectAll()
            rtb.SelectionAlignment = HorizontalAlignment.Left
            Return rtb.Rtf
        End Using
    End Function
#End Region


    Friend Overridable Sub UpdateNumberingStyle()

    End Sub

    ''' <summary>
    ''' The base returns Nothing rather than an empty collection, so callers must check for Nothing.
    ''' </summary>
    Friend Overridable Function GetAllTextStrings() As TCollection(Of String)
        Return Nothing
    End Function
    Friend Overridable Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)

    End Sub
    ''' <summary>
    ''' These are the defaults for items without searchable text: no match and zero replacements.
    ''' </summary>
    Friend Overridable Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        Return False
    End Function
    Friend Overridable Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Int32
        Return 0
    End Function
    Friend Overridable Sub Randomize()

    End Sub
    Friend Overridable Sub Reorder()

    End Sub

#Region " Imports and Pastes"
    ''' <summary>
    ''' text must not be Nothing, because its Length is read first.
    ''' </summary>
    Friend Sub ImportText(ByVal text As String)
        ' A string of exactly "<p>" becomes empty. A longer string loses one leading "<p>" in any
        ' letter case, so a marker at the start does not become leading blank lines.
        If text.Length = 3 Then
            If text.Substring(0, 3).ToLower = "<p>" Then
                text = String.Empty
            End If
        End If
        If text.Length > 3 Then
            If text.Substring(0, 3).ToLower = "<p>" Then
                text = text.Substring(3)
            End If
        End If
        ' Every remaining <p>, in any case, becomes two line breaks. For example, "<P>One<p>Two"
        ' loses its leading marker and becomes "One" & CrLf & CrLf & "Two".
        text = System.Text.RegularExpressions.Regex.Replace(text, "<p>", vbCrLf & vbCrLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Me.TextString1 = text
        ' Both the plain text and its RTF form are set, so TextString1 and TextRtf1 stay in step.
        Me.TextRtf1 = RichTextUtilities.TextToRtf(text)
    End Sub

    Friend Sub ChangeTextFontAndColor(ByVal newFont As Font, ByVal newColor As Color)
        ' Font.Clone makes a separate Font object, so the item's font stays usable even if the
        ' caller disposes the one it passed in.
        Me.TextFont = DirectCast(newFont.Clone, Font)
        Me.TextColor = newColor
    End Sub
    Friend Sub ChangeElementFontAndColor(ByVal newFont As Font, ByVal newColor As Color)
        Me.ElementFont = DirectCast(newFont.Clone, Font)
        Me.ElementColor = newColor
    End Sub


    ''' <summary> RichTextBox documents have some font propety (RichText.SelectionFont for example)
    ''' but have no way to remember the font of a RichText.Text property that is not rtf formatted
    ''' This information is the current font so that font can be applied in the even it is needed.
    ''' </summary>
    ''' <param name="myFontInfo"></param>
    ''' <remarks></remarks>
    Friend Overridable Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        ' Only TextRtf1 is rewritten; TextString1 and the second text pair are left as they are.
        TextRtf1 = RichTextUtilities.ApplyFontChange(myFontInfo, TextRtf1, TextString1)
    End Sub

#End Region

    Friend Overridable Function ItemHasPicture() As String
        Return "No"
    End Function

    ''' <summary>
    ''' The base returns Nothing, and subclasses override it with a MemberwiseClone copy.
    ''' TestItemCollection.Clone relies on this override.
    ''' </summary>
    Friend Overridable Function Clone() As Object Implements ICloneable.Clone
        Return Nothing
    End Function
    Friend Overridable Function Clone(ByVal clonedObject As Object) As Object
        Return Nothing
    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean
    ' To detect redundant calls
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Only the first call with disposing True frees the images. Each one is then set to
        ' Nothing, so later reads see no image rather than a disposed one.
        If Not Me.disposedValue Then
            If disposing Then
                If PictureImage IsNot Nothing Then
                    PictureImage.Dispose()
                    PictureImage = Nothing
                End If
                If OriginalPictureImage IsNot Nothing Then
                    OriginalPictureImage.Dispose()
                    OriginalPictureImage = Nothing
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        ' Tells the garbage collector that no finalizer call is needed for this object.
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region


End Class

''' <summary>
''' Ordered list of TestItem objects, built on Collection(Of TestItem).
''' </summary>
<Serializable()> _
Public Class TestItemCollection
    Inherits System.Collections.ObjectModel.Collection(Of TestItem)
    Implements ICloneable
    Implements IDisposable


    ''' <summary>
    ''' Only stored here and copied by Clone; Remove does not adjust it.
    ''' </summary>
    Private _currentItemIndex As Int32
    Property CurrentItemIndex() As Int32
        Get
            Return _currentItemIndex
        End Get
        Set(ByVal value As Int32)
            _currentItemIndex = value
        End Set
    End Property

    Public Sub New()
        
    End Sub
   
    ''' <summary>
    ''' Out-of-range indexes are ignored, including any index on an empty list. After a removal the
    ''' later items shift down by one, so ResetIndexing renumbers them.
    ''' </summary>
    Public Overloads Sub Remove(ByVal index As Int32)
        If index > Count - 1 Or index < 0 Then
            Exit Sub
        End If
        RemoveAt(index)
        ResetIndexing()
    End Sub

    ''' <summary>
    ''' Walks the list once, giving Index the zero-based position and ItemIndex the one-based
    ''' position, and writes a value only when it differs. For three items the results are Index 0,
    ''' 1, 2 and ItemIndex 1, 2, 3. An empty list is left as it is.
    ''' </summary>
    Public Sub ResetIndexing()
        Dim index, itemIndex As Int32
        index = 0 : itemIndex = 0
        If Count > 0 Then
            For Each item As TestItem In Me
                If item.Index <> index Then
                    item.Index = index
                End If
                index += 1


                ' itemIndex is increased before use, which keeps it one ahead of index.
                itemIndex += 1
                If item.ItemIndex <> itemIndex Then item.ItemIndex = itemIndex

            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds a new list and adds each item's own Clone, so the copy holds new item objects, each
    ''' only as deep as its type's Clone.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim clonedCollection As TestItemCollection = New TestItemCollection
        clonedCollection.CurrentItemIndex = Me.CurrentItemIndex
        For Each item As Object In Me
            ' Add keeps the original order, and the copied Index values stay as they were cloned
            ' without being reset.
            clonedCollection.Add(DirectCast(DirectCast(item, TestItem).Clone(), TestItem))
        Next
        Return clonedCollection
    End Function


#Region " IDisposable Support "
    Private disposedValue As Boolean
    ' To detect redundant calls
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Disposes every item, which frees their images, then empties the list so no
                ' disposed item can still be reached through it.
                For Each item As TestItem In Me
                    If item IsNot Nothing Then item.Dispose()
                Next
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region


End Class
